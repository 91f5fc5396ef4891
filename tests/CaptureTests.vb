''' <summary>
''' The three captures, from the main window's buttons to the saved file.
''' </summary>
Public Class CaptureTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own folder,
    ''' and Dispose runs after every test.
    ''' </summary>
    Private ReadOnly Folder As String = NewFolder()

    ''' <summary>
    ''' Sorted so that the assertions on exact name arrays do not depend on the order in which the
    ''' file system lists the files.
    ''' </summary>
    Private Function SavedNames() As String()
        Return Directory.GetFiles(Folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>
    ''' Shows a Lime window at 100, 100, as another program's, and waits until it is active.
    ''' </summary>
    Private Function ShowLimeWindow() As Form
        ' With the Manual start position the Location is honoured, so the window's screen position
        ' is known.
        Dim Window As New Form With {.BackColor = Color.Lime, .StartPosition = FormStartPosition.Manual, .Location = New Point(100, 100), .Size = New Size(300, 200)}
        Window.Show()
        Window.Activate()
        ' The window capture takes the foreground window, so the test must not continue until this
        ' window is the active one.
        WaitFor(Function() Form.ActiveForm Is Window)
        Return Window
    End Function

    ''' <summary>
    ''' The one saved file has this size, and Lime corners away from the watermark's band.
    ''' </summary>
    Private Sub AssertSavedIsLime(ByVal size As Size)
        ' Single fails when zero files or several files were saved, so each caller also proves
        ' that exactly one capture was written.
        Using Saved As New Bitmap(Path.Combine(Folder, SavedNames().Single()))
            Assert.Equal(size, Saved.Size)
            ' The pixels one in from the top-left and bottom-right corners lie outside the
            ' watermark's band, which lightens the middle of the image.
            Assert.Equal(Color.Lime.ToArgb(), Saved.GetPixel(1, 1).ToArgb())
            Assert.Equal(Color.Lime.ToArgb(), Saved.GetPixel(Saved.Width - 2, Saved.Height - 2).ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' Closes the forms that a test opened, so the next test finds no leftover windows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub FullScreenIsSavedWatermarkedUnderAFreeNameInAFolderCreatedIfNeeded()
        ' The folder is deleted after the main window has opened with it, so the first capture
        ' must create it again.
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Directory.Delete(Folder)
        Capture(Main, Main.ScreenButton)
        ' Both captures get the same date-based name, so the second one must be numbered "_1".
        Capture(Main, Main.ScreenButton)

        ' Slashes in the short date become dashes, so the date can form part of a file name.
        Dim Name As String = "Screenshot_" & DateTime.Now.ToShortDateString().Replace("/", "-")
        Assert.Equal({Name & ".png", Name & "_1.png"}, SavedNames())
        Using Saved As New Bitmap(Path.Combine(Folder, Name & ".png"))
            ' A full-screen capture has the primary screen's full bounds, not its working area.
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, Saved.Size)
            ' The screen is black once the window hides; the watermark's band lightens its middle.
            Assert.NotEqual(Saved.GetPixel(0, 0).ToArgb(), Saved.GetPixel(0, Saved.Height \ 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TheCustomAreaCoversTheWorkingAreaAndItsCaptureButtonSavesTheScreenBeneathIt()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Dim Beneath As Form = ShowLimeWindow()
        ' Inflate with -20 moves the origin 20 pixels right and down and takes 40 from each side.
        ' A 280 by 160 client area gives a 240 by 120 area that lies wholly on the Lime window.
        Dim Area As Rectangle = Rectangle.Inflate(Beneath.RectangleToScreen(Beneath.ClientRectangle), -20, -20)
        Dim Shown As Rectangle
        Dim Label As String = Nothing
        ' These steps run against the overlay that the area button opens, so they are set up
        ' before Capture clicks that button.
        OnOpen(Of CaptureOverlay)(Sub(overlay)
                                      overlay.Refresh()
                                      Shown = overlay.Bounds
                                      Label = overlay.SizeLabel.Text
                                      ' The overlay is moved and redrawn before its capture button
                                      ' is clicked, so the capture takes the new bounds.
                                      overlay.Bounds = Area
                                      overlay.Refresh()
                                      overlay.CaptureButton.PerformClick()
                                  End Sub)
        Capture(Main, Main.AreaButton)

        Dim Working As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The overlay first covers the working area's size, and its origin is expected at 0, 0.
        Assert.Equal(New Rectangle(0, 0, Working.Width, Working.Height), Shown)
        Assert.Equal("Size: " & Working.Width & " x " & Working.Height, Label)
        ' The window beneath the area, not the overlay.
        AssertSavedIsLime(Area.Size)
    End Sub

    <Fact>
    Public Sub EscapeCancelsTheCustomAreaAndNothingIsSaved()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Dim Reminded As Boolean = False
        OnOpen(Of ActivationForm)(Sub(reminder) Reminded = True)
        ' OnKeyDown is protected, so it is raised from outside; Escape must close the overlay
        ' without saving anything.
        OnOpen(Of CaptureOverlay)(Sub(overlay) Raise(overlay, "OnKeyDown", New KeyEventArgs(Keys.Escape)))
        Main.AreaButton.PerformClick()
        ' Waiting for the main window to show again marks the end of the cancelled capture.
        WaitFor(Function() Main.Visible)

        ' No reminder opens, because no capture was made.
        Assert.False(Reminded)
        Assert.Empty(SavedNames())
    End Sub

    <Fact>
    Public Sub PartlyOffTheLeftEdgeTheAreaMovesByItsCentreAndResizesByItsCorner()
        Dim Overlay As New CaptureOverlay()
        Overlay.Show()
        ' The left 100 pixels of the window lie off the screen.
        Overlay.Bounds = New Rectangle(-100, 40, 400, 300)
        ' Client point 100, -40 at the screen origin confirms that the window now starts at -100,
        ' 40 and has no frame.
        WaitFor(Function() Overlay.PointToClient(Point.Empty) = New Point(100, -40))
        ' Asks where a screen point falls, as the window system does with WM_NCHITTEST.
        Dim HitTest = Function(x As Integer, y As Integer)
                          ' Message 132 carries the screen point in lParam, with y in the high 16
                          ' bits and x in the low 16 bits. The And 65535 keeps a negative x from
                          ' spilling into y; for 100, 190 this gives (190 << 16) Or 100.
                          Dim Args() As Object = {Message.Create(Overlay.Handle, 132, IntPtr.Zero, New IntPtr((y << 16) Or (x And 65535)))}
                          ' WndProc is protected, so it is invoked by reflection. Message is a
                          ' structure passed ByRef, so reflection writes the changed copy back
                          ' into Args, where its Result is read.
                          GetType(CaptureOverlay).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Overlay, Args)
                          Return CType(Args(0), Message).Result.ToInt32()
                      End Function

        ' The centre handle moves it (HTCAPTION), and the bottom-right one resizes it from that
        ' corner (HTBOTTOMRIGHT), not from the left.
        Assert.Equal(2, HitTest(100, 190))
        ' The window spans x from -100 to 300 and y from 40 to 340. So 100, 190 is its centre, and
        ' 290, 335 lies 10 and 5 pixels inside the bottom-right corner.
        Assert.Equal(17, HitTest(290, 335))
    End Sub

    <Fact>
    Public Sub TheActiveWindowSavesExactlyTheFocusedWindow()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Dim Target As Form = ShowLimeWindow()
        Capture(Main, Main.WindowButton)

        ' Compared with ClientSize rather than Size, so the expected image leaves out any window
        ' frame.
        AssertSavedIsLime(Target.ClientSize)
    End Sub

    <Fact>
    Public Sub ThePickedFormatIsTheSavedFilesRealFormat()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        ' The item is chosen by its exact text in the list.
        Main.FormatComboBox.SelectedItem = "JPEG (.jpg)"
        Capture(Main, Main.ScreenButton)

        Dim Name As String = SavedNames().Single()
        Assert.EndsWith(".jpg", Name)
        Using Saved As Image = Image.FromFile(Path.Combine(Folder, Name))
            ' The format is checked from the file's contents, so a PNG that is merely named .jpg
            ' would fail.
            Assert.Equal(ImageFormat.Jpeg.Guid, Saved.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboardDisablesTheSaveOptionsAndWritesNoFile()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        ' Cleared first, so ContainsImage can only be true if this capture put an image there.
        Clipboard.Clear()
        Main.CopyToClipboardCheckBox.Checked = True
        ' Or on Booleans evaluates every operand, so all five controls must be disabled.
        Assert.False(Main.FormatComboBox.Enabled Or Main.LocationComboBox.Enabled Or Main.BrowseButton.Enabled Or Main.OpenOutputButton.Enabled Or Main.OpenImageCheckBox.Enabled)
        Capture(Main, Main.ScreenButton)

        Assert.True(Clipboard.ContainsImage())
        Assert.Empty(SavedNames())
        Main.CopyToClipboardCheckBox.Checked = False
        ' Unchecking must enable the format list, the location list and the open-image box again.
        Assert.True(Main.FormatComboBox.Enabled And Main.LocationComboBox.Enabled And Main.OpenImageCheckBox.Enabled)
    End Sub

    <Fact>
    Public Sub TheLanguageInTheRegistrySetsTheCultureOfTheFileNamesDate()
        ' The Finally puts back the empty language, so later tests keep the default culture.
        Registry.SetValue(AppSettings.AppInfo.RegistryPath, "Language", "German")
        Try
            Dim Main As ScreenCaptureForm = OpenMain(Folder)
            Capture(Main, Main.ScreenButton)
        Finally
            Registry.SetValue(AppSettings.AppInfo.RegistryPath, "Language", "")
        End Try

        ' With German the date in the file name takes the day.month.year form.
        Assert.Equal({"Screenshot_" & DateTime.Now.ToString("dd.MM.yyyy") & ".png"}, SavedNames())
    End Sub

End Class
