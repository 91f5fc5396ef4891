' Takes a screenshot of the whole primary screen, the active window or an area the user marks,
' then copies it to the clipboard or saves it in a chosen folder and image format. Form_Load sets
' the thread culture from a registry language value, applies theme and labels, and rebuilds the
' list of save folders from stored history. A capture button records the mode in CaptureMode,
' hides the form and enables StartTimer, so the grab runs on a later tick once the form is off the
' screen. StartTimer_Tick captures, watermarks the image when the product is not activated, copies
' or saves it, and shows the form again on each path it leaves by. The folder list and the current
' folder are written back to the settings after every button click.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Globalization
Imports System.IO
Imports System.Threading

Public Class ScreenCaptureForm

#Region "Variables"

    ''' <summary>
    ''' Activated fires each time the form regains focus, including when it is shown again after a
    ''' capture, so this flag limits the title and default-format setup to the first activation.
    ''' </summary>
    Private IsFirstActivationDone As Boolean = False

    ''' <summary>
    ''' 0 is the whole primary screen, 1 the active window and 2 a user-marked area; Button_Click
    ''' sets it and StartTimer_Tick reads it.
    ''' </summary>
    Private CaptureMode As Short = 0

    ''' <summary>
    ''' These four fields hold the last marked area in pixels and seed the next CaptureOverlay so it
    ''' reopens where the user left it; they start at 200,200 with a 500 by 400 size and are kept
    ''' only in these fields.
    ''' </summary>
    Private LastCapture_Left As Integer = 200

    Private LastCapture_Top As Integer = 200

    Private LastCapture_Width As Integer = 500

    Private LastCapture_Height As Integer = 400
#End Region

#Region "Form methods"

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim CultureName As String = Nothing
        Dim Language As String = Nothing
        Dim LocationIndex As Integer
        Try
            ' Read from the application culture before the thread culture is changed below; spaces
            ' are stripped from the English name, so "English (United States)" becomes
            ' "English(UnitedStates)".
            Dialogs.LanguageCode = My.Application.Culture.TwoLetterISOLanguageName
            Dialogs.LanguageName = Replace(My.Application.Culture.EnglishName, " ", "")

            'Set preferred language from the registry
            CultureName = "en"
            ' A missing registry value gives the empty default, and any value not listed leaves
            ' "en"; two cases match a culture code ("pt-BR", "zh-CN") rather than a language name.
            Language = Trim(CStr(My.Computer.Registry.GetValue(AppSettings.AppInfo.RegistryPath, "Language", "")))
            Select Case Language
                Case "German"
                    CultureName = "de-DE"
                Case "French"
                    CultureName = "fr-FR"
                Case "Spanish"
                    CultureName = "es-ES"
                Case "Italian"
                    CultureName = "it-IT"
                Case "Dutch"
                    CultureName = "nl-NL"
                Case "Portuguese"
                    CultureName = "pt-PT"
                Case "pt-BR"
                    CultureName = "pt-BR"
                Case "Polish"
                    CultureName = "pl-PL"
                Case "Russian"
                    CultureName = "ru-RU"
                Case "Swedish"
                    CultureName = "sv-SE"
                Case "Czech"
                    CultureName = "cs-CZ"
                Case "Turkish"
                    CultureName = "tr-TR"
                Case "zh-CN"
                    CultureName = "zh-CN"
            End Select
            ' The UI culture picks localized resources, while CurrentCulture also shapes the short
            ' date used in screenshot file names in StartTimer_Tick.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(CultureName)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(CultureName)

            Using FormGraphics As Graphics = Me.CreateGraphics()
                ' The graphics object is only needed for the DPI reading, so it is released at
                ' once.
                Dialogs.ScreenDpi = CInt(FormGraphics.DpiX)
            End Using

            ThemeApplier.ApplyTheme(Me)
            ControlHelper.ApplyControlStyle(Me)

            ' The two buttons sit beside the location combo box and are sized two pixels taller
            ' than it.
            BrowseButton.Height = LocationComboBox.Height + 2
            OpenOutputButton.Height = LocationComboBox.Height + 2
            OpenImageCheckBox.Checked = AppSettings.AppInfo.OpenSavedImage
            ScreenButton.Text = AppLabels.ScreenButtonText
            AreaButton.Text = AppLabels.AreaButtonText
            WindowButton.Text = AppLabels.WindowButtonText
            FormatLabel.Text = AppLabels.FormatLabelText
            OutputLabel.Text = AppLabels.OutputLabelText
            OpenImageCheckBox.Text = AppLabels.OpenImageText
            CopyToClipboardCheckBox.Text = AppLabels.CopyToClipboardText

            'Fill the list of save locations
            LocationComboBox.Items.Clear()
            ' Stored folders that no longer exist are dropped. Without any stored history, or with
            ' none of its folders left, the list starts with Pictures, Documents and Desktop.
            If AppSettings.AppInfo.Save_LocationHistory IsNot Nothing Then
                For Each Location As String In AppSettings.AppInfo.Save_LocationHistory
                    If My.Computer.FileSystem.DirectoryExists(Location) Then
                        LocationComboBox.Items.Add(Location)
                    End If
                Next
            End If
            If LocationComboBox.Items.Count = 0 Then
                LocationComboBox.Items.Add(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures))
                LocationComboBox.Items.Add(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
                LocationComboBox.Items.Add(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            End If

            ' The stored current folder is reselected when it is still in the list; when it is
            ' empty or its folder was dropped above, the first entry is used.
            If AppSettings.AppInfo.Save_LocationCurrent = "" Then
                LocationComboBox.SelectedIndex = 0
            Else
                LocationIndex = LocationComboBox.FindStringExact(AppSettings.AppInfo.Save_LocationCurrent)
                If LocationIndex = -1 Then
                    LocationComboBox.SelectedIndex = 0
                Else
                    LocationComboBox.SelectedIndex = LocationIndex
                End If
            End If
        Catch ex As Exception
            ' Any failure skips the rest of the setup, is shown to the user and is written to the
            ' log.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dialogs.WriteLog(ex.Message & " (Form_Load)")
        End Try
    End Sub

    Private Sub Form_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Not IsFirstActivationDone Then
                'Get the activation state
                AppState.State = AppState.GetState()

                If AppState.State <> AppState.States.Activated Then
                    Me.Text = AppSettings.AppInfo.App_Activated_Title & " (" & AppLabels.NotActivated & ")"
                Else
                    Me.Text = AppSettings.AppInfo.App_Activated_Title
                End If

                If Dialogs.DebugMode Then
                    Me.Text = Me.Text & " [Debug]"
                End If

                IsFirstActivationDone = True
                ' When this changes the index, FormatComboBox_SelectedIndexChanged stores the
                ' first format's text in Output_Format, so each session starts on the first
                ' format.
                FormatComboBox.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dialogs.WriteLog(ex.Message & " (Form_Activated)")
            ' A failure during the first activation is logged and the form is disposed.
            MyBase.Dispose()
        End Try
    End Sub

    Private Sub KeyboardShortcut(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' F12 opens the debug form only while Dialogs.DebugMode is set.
        If e.KeyCode = Keys.F12 And Dialogs.DebugMode Then
            My.Forms.DebugForm.Show()
            My.Forms.DebugForm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The handler routes by the sender's Name. The capture cases only hide the form and start the
    ''' timer, leaving the grab to StartTimer_Tick so the form is no longer on the screen when it is
    ''' taken.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AreaButton.Click, ScreenButton.Click, WindowButton.Click, OpenOutputButton.Click, BrowseButton.Click
        Dim Locations() As String
        Dim LocationIndex As Integer
        Try
            Select Case sender.Name
                Case "Button_Screen"
                    CaptureMode = 0
                    Me.Hide()
                    StartTimer.Enabled = True
                Case "Button_Window"
                    CaptureMode = 1
                    Me.Hide()
                    StartTimer.Enabled = True
                Case "Button_Area"
                    CaptureMode = 2
                    Me.Hide()
                    StartTimer.Enabled = True
                Case "Button_OpenOutput"
                    ' The folder path is wrapped in quotes so a path with spaces reaches Explorer
                    ' as one argument.
                    Process.Start("explorer.exe", """" & LocationComboBox.Text & """")
                Case "Button_Browse"
                    Dim FolderDialog As New FolderBrowserDialog With {.ShowNewFolderButton = True, .SelectedPath = LocationComboBox.Text, .Description = AppLabels.BrowseFolderDescription}
                    Try
                        If FolderDialog.ShowDialog() = DialogResult.OK Then
                            LocationIndex = LocationComboBox.FindStringExact(FolderDialog.SelectedPath)
                            ' A folder not yet listed is appended and selected; one already listed
                            ' is reselected, so the list gets no duplicates.
                            If LocationIndex = -1 Then
                                LocationComboBox.Items.Add(FolderDialog.SelectedPath)
                                LocationComboBox.SelectedIndex = LocationComboBox.Items.Count - 1
                            Else
                                LocationComboBox.SelectedIndex = LocationIndex
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Dialogs.WriteLog(ex.Message & " (Browse)")
                    End Try
                    ' Disposal sits after the inner Try, so it runs even when the dialog throws.
                    FolderDialog.Dispose()
            End Select

            'Remember the save locations
            Try
                ' Copies the combo items, in their list order, into an array sized to the item
                ' count.
                ReDim Locations(LocationComboBox.Items.Count - 1)
                LocationComboBox.Items.CopyTo(Locations, 0)
                ' The history is replaced by a new collection that mirrors the list; errors while
                ' storing or saving settings are ignored so they do not interrupt the click.
                AppSettings.AppInfo.Save_LocationHistory = New StringCollection()
                AppSettings.AppInfo.Save_LocationHistory.Clear()
                AppSettings.AppInfo.Save_LocationHistory.AddRange(Locations)
                AppSettings.AppInfo.Save_LocationCurrent = LocationComboBox.Text
                AppSettings.AppInfo.Save()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dialogs.WriteLog(ex.Message & " (Button_Click) " & sender.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the capture chosen by CaptureMode after the form has been hidden, then watermarks,
    ''' copies or saves the image and shows the form again.
    ''' </summary>
    Private Sub StartTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles StartTimer.Tick
        Dim Overlay As CaptureOverlay = Nothing
        Dim ActivationResult As DialogResult
        Dim WatermarkText As String = Nothing
        Dim WatermarkFont As String = Nothing
        Dim FontSize As Integer
        Dim TextTop As Integer
        Dim TextLeft As Integer
        Dim TextSize As SizeF
        Dim TestFontSize As Integer
        Dim TestSize As SizeF
        Dim OutputFormat As String = Nothing
        Dim Filename As String
        Dim Grabber As ScreenGrabber
        Dim CapturedImage As Bitmap = Nothing
        Try
            ' The timer is switched off first, so each button click leads to exactly one capture.
            StartTimer.Enabled = False
            ' Slashes in the short date become dashes so the date can sit in a file name; the
            ' extension is added when saving, and MakeUniqueFileName adds _1, _2 and so on for
            ' further captures on the same day.
            Filename = Path.Combine(LocationComboBox.Text, "Screenshot_" & DateTime.Now.ToShortDateString().Replace("/", "-"))

            'Create the output folder if needed
            If Not My.Computer.FileSystem.DirectoryExists(LocationComboBox.Text) Then
                Try
                    ' When the folder cannot be created, the error is shown and the form returns
                    ' without capturing.
                    My.Computer.FileSystem.CreateDirectory(LocationComboBox.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MyBase.Show()
                    Exit Sub
                End Try
            End If

            Grabber = New ScreenGrabber()
            CapturedImage = Nothing

            If CaptureMode = 0 Then
                ' The whole-screen case takes a rectangle the size of the primary screen starting
                ' at point 0,0.
                CapturedImage = Grabber.CaptureArea(False, New Size(10, 10), New Point(10, 10), New Point(0, 0), New Rectangle(0, 0, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height))
                ' A Nothing result means no image was taken, so the form is shown again and the
                ' tick ends.
                If IsNothing(CapturedImage) Then
                    MyBase.Show()
                    Exit Sub
                End If
            ElseIf CaptureMode = 1 Then
                CapturedImage = Grabber.CaptureActiveWindow()
                If IsNothing(CapturedImage) Then
                    MyBase.Show()
                    Exit Sub
                End If
            ElseIf CaptureMode = 2 Then
                ' The overlay opens at the last marked position and size, passed both through its
                ' fields and its Size.
                Overlay = New CaptureOverlay With {._restoredLeft = LastCapture_Left, ._restoredTop = LastCapture_Top, ._restoredWidth = LastCapture_Width, ._restoredHeight = LastCapture_Height, .Size = New Size(LastCapture_Width, LastCapture_Height)}
                If Overlay.ShowDialog(Me) = DialogResult.OK Then
                    ' The overlay leaves the screen before the area beneath it is copied, as the
                    ' main window does before the other captures: its removal goes out, and after
                    ' the same wait the windows it covered have drawn themselves again.
                    Overlay.Dispose()
                    My.Application.DoEvents()
                    Thread.Sleep(StartTimer.Interval)
                    My.Application.DoEvents()
                    ' The area's origin and size come from the overlay's fields after the user
                    ' confirms.
                    CapturedImage = Grabber.CaptureArea(False, New Size(10, 10), New Point(10, 10), New Point(Overlay._restoredLeft, Overlay._restoredTop), New Rectangle(0, 0, Overlay._restoredWidth, Overlay._restoredHeight))
                    ' Kept so the next area capture reopens the overlay on the same rectangle.
                    LastCapture_Left = Overlay._restoredLeft
                    LastCapture_Top = Overlay._restoredTop
                    LastCapture_Width = Overlay._restoredWidth
                    LastCapture_Height = Overlay._restoredHeight
                Else
                    ' Cancelling the overlay ends the capture without an image and brings the form
                    ' back.
                    Overlay.Dispose()
                    MyBase.Show()
                    Exit Sub
                End If
            End If

            ' While the product is not activated, ActivationForm is offered after each capture;
            ' only an OK result opens ActivationForm2.
            If AppState.State <> AppState.States.Activated Then
                Dim Activation As New ActivationForm()
                ActivationResult = Activation.ShowDialog(Me)
                If ActivationResult = DialogResult.OK Then
                    My.Forms.ActivationForm2.ShowDialog(Me)
                End If
            End If

            'Mark the image while the product is not activated
            If AppState.State <> AppState.States.Activated Then
                ' The state is checked again here, after the activation forms have been shown.
                WatermarkText = AppLabels.WatermarkText
                WatermarkFont = "Tahoma"
                FontSize = 0
                TextTop = 0
                TextLeft = 0
                ' The watermark is drawn straight onto the captured bitmap, so both the clipboard
                ' copy and the saved file carry it.
                Using ImageGraphics As Graphics = Graphics.FromImage(CapturedImage)
                    ImageGraphics.TextRenderingHint = TextRenderingHint.AntiAlias

                    'Find the largest font size that fits the image width
                    For TestFontSize = 6 To 48
                        Using TestFont As New Font(WatermarkFont, TestFontSize, FontStyle.Regular)
                            TestSize = ImageGraphics.MeasureString(WatermarkText, TestFont)
                        End Using
                        ' The first size whose measured width reaches the image width is too big,
                        ' so one point less is used: if 20 is the first to reach it, 19 is chosen.
                        ' When no size up to 48 reaches it, FontSize stays 0 and is set to 48
                        ' below.
                        If TestSize.Width >= CapturedImage.Width Then
                            FontSize = TestFontSize - 1
                            Exit For
                        End If
                    Next
                    If FontSize = 0 Then
                        FontSize = 48
                    End If

                    ' A semi-transparent dark band (alpha 120) sits behind semi-transparent white
                    ' text (alpha 150).
                    Using TextFont As New Font(WatermarkFont, FontSize, FontStyle.Regular), BandBrush As New SolidBrush(Color.FromArgb(120, 40, 40, 40)), TextBrush As New SolidBrush(Color.FromArgb(150, 255, 255, 255))
                        TextSize = ImageGraphics.MeasureString(WatermarkText, TextFont)
                        ' The text is centred, and the band is twice the text height, centred too:
                        ' for a 600-pixel-high image and 30-pixel-high text, the text starts at
                        ' 285 and the band spans 270 to 330.
                        TextTop = CapturedImage.Height \ 2 - TextSize.Height \ 2
                        TextLeft = CapturedImage.Width \ 2 - TextSize.Width \ 2
                        ImageGraphics.FillRectangle(BandBrush, New Rectangle(0, CapturedImage.Height \ 2 - TextSize.Height, CapturedImage.Width, TextSize.Height * 2))
                        ImageGraphics.DrawString(WatermarkText, TextFont, TextBrush, New RectangleF(TextLeft, TextTop, CapturedImage.Width, TextSize.Height))
                    End Using
                End Using
            End If

            If CopyToClipboardCheckBox.Checked Then
                ' The clipboard gets its own copy because CapturedImage is disposed below; none of
                ' the save options apply on this path.
                Clipboard.SetImage(New Bitmap(CapturedImage))
            Else
                ' Output_Format holds the combo text stored by
                ' FormatComboBox_SelectedIndexChanged; each branch adds its extension and lets
                ' MakeUniqueFileName pick a free name before saving.
                OutputFormat = AppSettings.AppInfo.Output_Format
                If OutputFormat = "PNG (.png)" Then
                    Filename = MakeUniqueFileName(Filename & ".png")
                    CapturedImage.Save(Filename, ImageFormat.Png)
                ElseIf OutputFormat = "JPEG (.jpg)" Then
                    Filename = MakeUniqueFileName(Filename & ".jpg")
                    CapturedImage.Save(Filename, ImageFormat.Jpeg)
                ElseIf OutputFormat = "BMP (.bmp)" Then
                    Filename = MakeUniqueFileName(Filename & ".bmp")
                    CapturedImage.Save(Filename, ImageFormat.Bmp)
                ElseIf OutputFormat = "GIF (.gif)" Then
                    Filename = MakeUniqueFileName(Filename & ".gif")
                    CapturedImage.Save(Filename, ImageFormat.Gif)
                ElseIf OutputFormat = "TIFF (.tif)" Then
                    Filename = MakeUniqueFileName(Filename & ".tif")
                    CapturedImage.Save(Filename, ImageFormat.Tiff)
                End If

                ' The saved file is opened with its associated program, only when that option is
                ' on and the file exists.
                If AppSettings.AppInfo.OpenSavedImage And My.Computer.FileSystem.FileExists(Filename) Then
                    Process.Start(Filename)
                End If
            End If

            ' The bitmap is released before the form comes back.
            CapturedImage.Dispose()
            MyBase.Show()
        Catch ex As Exception
            ' On any error the image is released if one was taken, and the form is shown again so
            ' the user is not left with a hidden window.
            If CapturedImage IsNot Nothing Then CapturedImage.Dispose()
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MyBase.Show()
        End Try
    End Sub

    Private Sub FormatComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FormatComboBox.SelectedIndexChanged
        ' Stores the visible item text, which StartTimer_Tick compares against the five format
        ' names.
        AppSettings.AppInfo.Output_Format = CStr(sender.Text)
    End Sub

    Private Sub CopyToClipboardCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToClipboardCheckBox.CheckedChanged
        Dim Setting As Boolean = False

        'Saving options are not used when copying to the clipboard
        If CopyToClipboardCheckBox.Checked Then
            Setting = False
        Else
            Setting = True
        End If

        FormatComboBox.Enabled = Setting
        LocationComboBox.Enabled = Setting
        BrowseButton.Enabled = Setting
        OpenOutputButton.Enabled = Setting
        FormatLabel.Enabled = Setting
        OutputLabel.Enabled = Setting
        OpenImageCheckBox.Enabled = Setting
    End Sub

    Private Sub Button_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles AreaButton.MouseEnter, ScreenButton.MouseEnter, WindowButton.MouseEnter
        ' The Else branch covers the window button; ApplyButtonStyle is then applied to whichever
        ' button raised the event.
        If sender.Name = "Button_Screen" Then
            ScreenButton.Image = ImageResources.ScreenHoverImage
        ElseIf sender.Name = "Button_Area" Then
            AreaButton.Image = ImageResources.AreaHoverImage
        Else
            WindowButton.Image = ImageResources.WindowHoverImage
        End If
        ControlHelper.ApplyButtonStyle(CType(sender, ButtonBase))
    End Sub

    Private Sub Button_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles AreaButton.MouseLeave, ScreenButton.MouseLeave, WindowButton.MouseLeave
        If sender.Name = "Button_Screen" Then
            ' Restores the normal image that Button_MouseEnter replaced with the hover image.
            ScreenButton.Image = ImageResources.ScreenImage
        ElseIf sender.Name = "Button_Area" Then
            AreaButton.Image = ImageResources.AreaImage
        Else
            WindowButton.Image = ImageResources.WindowImage
        End If
        ControlHelper.ApplyButtonStyle(CType(sender, ButtonBase))
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' A debug report is sent on close only when the setting asks for it; failures are
            ' logged and never stop the form from closing.
            If AppSettings.AppInfo.SendReport Then
                Dialogs.SendDebugReport()
            End If
        Catch ex As Exception
            Dialogs.WriteLog(ex.Message & " (Form_Closing)")
        End Try
    End Sub

    Private Sub OpenImageCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OpenImageCheckBox.CheckedChanged
        ' Writes straight to the setting that StartTimer_Tick checks after saving.
        AppSettings.AppInfo.OpenSavedImage = OpenImageCheckBox.Checked
    End Sub

#End Region

#Region "Custom functions"

    ''' <summary>
    ''' Returns a path that does not yet exist by appending _1, _2 and so on before the extension.
    ''' If Screenshot_x.png and Screenshot_x_1.png both exist, the result is Screenshot_x_2.png. On
    ''' an error the message is logged and the possibly shortened name is returned unchanged.
    ''' </summary>
    Public Function MakeUniqueFileName(ByVal filename As String) As String
        'If file exists, create a unique filename
        Dim UniqueFilename As String
        Dim FolderName As String
        Dim Counter As Long
        Dim TestFilename As String = filename

        'If the filename is too long, shorten it
        If TestFilename.Length >= 250 Then
            ' Cutting the full path to 240 characters also cuts off the extension, so it is
            ' appended again: a 260-character path ending in ".png" becomes 244 characters.
            TestFilename = Microsoft.VisualBasic.Left(TestFilename, 240) & Path.GetExtension(TestFilename)
        End If

        Try
            UniqueFilename = TestFilename
            FolderName = Path.GetDirectoryName(TestFilename)

            'Create a new filename
            If My.Computer.FileSystem.FileExists(TestFilename) Then
                Counter = 1
                Do
                    ' Each candidate is built from the shortened name, with the counter placed
                    ' between the base name and the extension.
                    UniqueFilename = Path.Combine(FolderName, Path.GetFileNameWithoutExtension(TestFilename) & "_" & Counter.ToString() & Path.GetExtension(TestFilename))
                    Counter = Counter + 1
                Loop While My.Computer.FileSystem.FileExists(UniqueFilename)
            End If

            MakeUniqueFileName = UniqueFilename
        Catch ex As Exception
            Dialogs.WriteLog(ex.Message & " --> " & filename & " (MakeUniqueFileName)")
            MakeUniqueFileName = TestFilename
        End Try

    End Function

#End Region

End Class
