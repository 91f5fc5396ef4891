''' <summary>
''' The main window's other jobs, the activation dialogs, the debug window and the error window.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, and Dispose runs after every test.
    ''' </summary>
    Private ReadOnly Folder As String = NewFolder()

    ''' <summary>
    ''' Pictures, Documents and Desktop, the list the main window starts with.
    ''' </summary>
    Private ReadOnly DefaultFolders As String() = {Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), Environment.GetFolderPath(Environment.SpecialFolder.Personal), Environment.GetFolderPath(Environment.SpecialFolder.Desktop)}

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub TheMainWindowOpensThemedWithItsLabelsTheDefaultFoldersAndItsState()
        ' Clearing the saved history and current folder makes the window fall back to the default
        ' folders.
        AppSettings.AppInfo.Save_LocationHistory = Nothing
        AppSettings.AppInfo.Save_LocationCurrent = ""
        Dim Main As New ScreenCaptureForm()
        Main.Show()
        ' The title differs from "CaptureScreen" only after the load has set it, so the assertions
        ' below run on a loaded window.
        WaitFor(Function() Main.Text <> "CaptureScreen")

        ' The title joins App_Activated_Title with NotActivated in parentheses.
        Assert.Equal("Screen Capture (Not activated)", Main.Text)
        Assert.Equal(ThemeApplier.PanelBackColor, Main.BackColor)
        Assert.Equal(ThemeApplier.ButtonBackColor, Main.ScreenButton.BackColor)
        Assert.Equal("Define a custom area", Main.AreaButton.Text)
        Assert.Equal(DefaultFolders, Main.LocationComboBox.Items.Cast(Of String)())
        Assert.Equal(0, Main.LocationComboBox.SelectedIndex)
        Assert.Equal("PNG (.png)", Main.FormatComboBox.Text)
    End Sub

    <Fact>
    Public Sub StartedWithTheDebugSwitchTheTitleSaysDebug()
        ' DebugMode is read from the command line when Dialogs is first used, so the switch is
        ' tested in a separate process. The quotes keep a path that contains spaces as one
        ' argument.
        Using App As Process = Process.Start("mono", """" & GetType(ScreenCaptureForm).Assembly.Location & """ /debug")
            Try
                ' The pattern is a regular expression, so the parentheses and brackets are
                ' escaped. Kill in the Finally stops the process even when the wait fails.
                WaitFor(Function() WindowsNamed("Screen Capture \(Not activated\) \[Debug\]") <> "")
            Finally
                App.Kill()
            End Try
        End Using
    End Sub

    Private Shared Function WindowsNamed(ByVal pattern As String) As String
        ' UseShellExecute must be False for standard output to be redirected; an empty output
        ' means that no window matched.
        Using Search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --name """ & pattern & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return Search.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub InDebugModeF12ShowsTheReportWithTheLog()
        ' DebugMode is a public field, so it can be set here without the switch. It must be set
        ' before the main window opens, because the title suffix is checked at once.
        Dialogs.DebugMode = True
        Try
            Dim Main As ScreenCaptureForm = OpenMain(Folder)
            Assert.EndsWith(" [Debug]", Main.Text)
            Dialogs.WriteLog("written by the debug test")
            Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.F12))

            Dim Report As String = Application.OpenForms.OfType(Of DebugForm)().Single().TextBox_ErrorMsg.Text
            ' The expected "Screen DPI: 96" assumes that the tests run at 96 DPI.
            Assert.StartsWith("Language: " & Dialogs.LanguageCode & " (" & Dialogs.LanguageName & ")" & vbCrLf & "Screen DPI: 96" & vbCrLf & "Log:", Report)
            ' WriteLog puts a timestamp and a space before the message and a line break after it,
            ' so the line matches with both around it.
            Assert.Contains(" written by the debug test" & Environment.NewLine, Report)
        Finally
            Dialogs.DebugMode = False
        End Try
    End Sub

    <Fact>
    Public Sub ShowErrorOpensTheErrorWindowWithTheMessage()
        Dialogs.ShowError("the message")
        ' DebugForm inherits ErrorMessageForm, so OfType would count a debug window too; Single
        ' depends on the earlier tests' windows having been closed.
        Assert.Equal("the message", Application.OpenForms.OfType(Of ErrorMessageForm)().Single().TextBox_ErrorMsg.Text)
    End Sub

    <Fact>
    Public Sub WithSendReportOnClosingTheMainWindowPostsTheReport()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        ' Set after opening, since only closing reads it.
        AppSettings.AppInfo.SendReport = True
        ' The folder's unique name marks this run's line, so older content in the report file
        ' cannot satisfy the check.
        Dialogs.WriteLog("before the report " & Folder)
        Try
            Main.Close()
        Finally
            AppSettings.AppInfo.SendReport = False
        End Try
        ' REPORT_FILE names the file that the report receiver appends each posted report to.
        Assert.Contains("before the report " & Folder, File.ReadAllText(Environment.GetEnvironmentVariable("REPORT_FILE")))
    End Sub

    <Fact>
    Public Sub TheReminderCarriesTheTrialBandAndItsRegisterButtonOpensTheCodeEntry()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Dim TrialMiddle, ActivatedMiddle As Color
        Dim CodeEntryOpened As Boolean = False
        ' The code-entry steps are set up before Activate is clicked, because that click opens
        ' ActivationForm2.
        OnOpen(Of ActivationForm)(Sub(reminder)
                                      Dim Trial As Bitmap = CType(reminder.TrialPicture.Image, Bitmap)
                                      TrialMiddle = Trial.GetPixel(0, Trial.Height \ 2)
                                      ' Both images are read at the same row, the middle of the
                                      ' trial image.
                                      ActivatedMiddle = CType(reminder.ActivatedPicture.Image, Bitmap).GetPixel(0, Trial.Height \ 2)
                                      OnOpen(Of ActivationForm2)(Sub(codeEntry)
                                                                     CodeEntryOpened = True
                                                                     codeEntry.CancelButton.PerformClick()
                                                                 End Sub)
                                      reminder.ActivateButton.PerformClick()
                                  End Sub)
        ' A capture in trial mode brings up the reminder, and the wait ends once the main window
        ' shows again.
        Main.ScreenButton.PerformClick()
        WaitFor(Function() Main.Visible)

        Assert.True(CodeEntryOpened)
        Assert.NotEqual(ActivatedMiddle.ToArgb(), TrialMiddle.ToArgb())
        ' 0 is transparent black, the colour of a new, untouched bitmap, so the activated image
        ' carries no band there.
        Assert.Equal(0, ActivatedMiddle.ToArgb())
    End Sub

    <Fact>
    Public Sub EachReminderButtonKeepsItsResultAndClosingCancels()
        ' Each lambda is a separate delegate object, so the three keys never collide: Activate
        ' gives OK, Continue gives Retry, and closing gives Cancel.
        Dim Answers As New Dictionary(Of Action(Of ActivationForm), DialogResult) From {
            {Sub(reminder) reminder.ActivateButton.PerformClick(), DialogResult.OK},
            {Sub(reminder) reminder.ContinueButton.PerformClick(), DialogResult.Retry},
            {Sub(reminder) reminder.Close(), DialogResult.Cancel}}
        For Each Answer As KeyValuePair(Of Action(Of ActivationForm), DialogResult) In Answers
            ' Set up before ShowDialog, which does not return until the form closes.
            OnOpen(Answer.Key)
            Assert.Equal(Answer.Value, New ActivationForm().ShowDialog())
        Next
    End Sub

    <Fact>
    Public Sub TheLicenceServerRefusesATypedCodeAndTheInputsComeBack()
        Dim CodeEntry As New ActivationForm2()
        CodeEntry.Show()
        ' The focus must be in the code box, or SendKeys would type elsewhere.
        WaitFor(Function() Form.ActiveForm Is CodeEntry AndAlso CodeEntry.CodeTextBox.Focused)
        ' The keys type a, b, a space and c, then press Enter.
        SendKeys.SendWait("ab c{ENTER}")

        ' The box must drop the space and upper-case the letters.
        Assert.Equal("ABC", CodeEntry.CodeTextBox.Text)
        ' After the refusal every input is enabled again.
        Assert.True(CodeEntry.CodeTextBox.Enabled And CodeEntry.ActivateButton.Enabled And CodeEntry.CancelButton.Enabled And CodeEntry.BuyNowButton.Enabled)
        Assert.False(CodeEntry.ActivationCompletedLabel.Visible)
        Assert.Equal(AppState.States.NotActivated, AppState.State)
        ' GetValue returns Nothing when the key itself is missing, so If turns that into "" as
        ' well.
        Assert.Equal("", If(Registry.GetValue(AppSettings.AppInfo.RegistryPath, "ActivationCode", ""), ""))
    End Sub

    <Fact>
    Public Sub WithoutAnAnswerTheCodeIsRefusedToo()
        ' Nothing listens on this port, so the request fails and must count as a refusal. The
        ' Finally's Reload drops the in-memory override.
        AppSettings.AppInfo("URL_Licence") = "http://127.0.0.1:9/licence"
        Try
            Dim CodeEntry As New ActivationForm2()
            CodeEntry.Show()
            CodeEntry.CodeTextBox.Text = "ABC"
            CodeEntry.ActivateButton.PerformClick()
            Assert.True(CodeEntry.CodeTextBox.Enabled And CodeEntry.ActivateButton.Enabled)
            Assert.Equal(AppState.States.NotActivated, AppState.State)
        Finally
            AppSettings.AppInfo.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub AStoredCodeCountsOnlyWhenTheLicenceServerConfirmsIt()
        ' The server refuses any code, so even a stored code gives NotActivated.
        Registry.SetValue(AppSettings.AppInfo.RegistryPath, "ActivationCode", "STORED")
        Try
            Assert.Equal(AppState.States.NotActivated, AppState.GetState())
        Finally
            Registry.SetValue(AppSettings.AppInfo.RegistryPath, "ActivationCode", "")
        End Try
    End Sub

    <Fact>
    Public Sub BrowseAddsAndSelectsAFolderAndTheListIsRememberedAcrossRuns()
        Dim Chosen As String = Path.Combine(Folder, "chosen")
        Directory.CreateDirectory(Chosen)
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        ' The folder dialog shows up as a plain Form, so any form that opens is caught here.
        OnOpen(Of Form)(Sub(dialog)
                            ' The dialog form of Mono's FolderBrowserDialog holds the dialog as owner.
                            Dim Browser As FolderBrowserDialog = CType(dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog), FolderBrowserDialog)
                            Browser.SelectedPath = Chosen
                            ' Clicking OK ends the dialog with the path set above.
                            dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                        End Sub)
        Main.BrowseButton.PerformClick()
        Assert.Equal(Chosen, Main.LocationComboBox.Text)

        ' Reload drops in-memory values and reads the saved ones, so the next window sees only
        ' what Browse saved.
        AppSettings.AppInfo.Reload()
        Dim NextRun As New ScreenCaptureForm()
        NextRun.Show()
        ' The history holds the first run's folder and the chosen one; the defaults are gone.
        Assert.Equal({Folder, Chosen}, NextRun.LocationComboBox.Items.Cast(Of String)())
        Assert.Equal(Chosen, NextRun.LocationComboBox.Text)

        ' Once none of them is left, the list starts again from the defaults. An error box from
        ' the load is closed, so that the check fails instead of waiting on it.
        Directory.Delete(Folder, True)
        ' The WinForms Timer ticks on the UI thread while the load runs, closing every window that
        ' is not a main window.
        Dim ErrorBoxCloser As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler ErrorBoxCloser.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is ScreenCaptureForm).ToList().ForEach(Sub(f) f.Close())
        Dim LastRun As New ScreenCaptureForm()
        LastRun.Show()
        ErrorBoxCloser.Dispose()
        ' Deleting Folder also removed the chosen folder inside it, so the list starts again from
        ' the defaults, with the first one selected.
        Assert.Equal(DefaultFolders, LastRun.LocationComboBox.Items.Cast(Of String)())
        Assert.Equal(0, LastRun.LocationComboBox.SelectedIndex)
    End Sub

    <Fact>
    Public Sub TheOpenImageChoiceIsRememberedAcrossRuns()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        ' The browse dialog is closed at once. Because Reload discards anything unsaved, the check
        ' passes only if the choice was saved by then.
        Main.OpenImageCheckBox.Checked = True
        OnOpen(Of Form)(Sub(dialog) dialog.Close())
        Main.BrowseButton.PerformClick()

        AppSettings.AppInfo.Reload()
        Try
            Dim NextRun As New ScreenCaptureForm()
            NextRun.Show()
            Assert.True(NextRun.OpenImageCheckBox.Checked)
        Finally
            AppSettings.AppInfo.OpenSavedImage = False
            ' Saving the reset keeps later runs from starting with the box checked.
            AppSettings.AppInfo.Save()
        End Try
    End Sub

    <Fact>
    Public Sub OpenOutputFolderShowsTheChosenFolder()
        Dim Listing As String = Path.Combine(Folder, "listing.txt")
        ' The subfolder must exist once the window has opened, because the next line writes into
        ' it directly.
        Dim Main As ScreenCaptureForm = OpenMain(Path.Combine(Folder, "shown"))
        File.WriteAllText(Path.Combine(Folder, "shown", "inside.png"), "")
        Environment.SetEnvironmentVariable("EXPLORER_LOG", Listing)
        Main.OpenOutputButton.PerformClick()
        ' The test waits until the file named by EXPLORER_LOG lists inside.png.
        WaitFor(Function() File.Exists(Listing) AndAlso File.ReadAllText(Listing).Contains("inside.png"))
    End Sub

    <Fact>
    Public Sub EachCaptureButtonSwapsToItsHoverImageAndBack()
        Dim Main As ScreenCaptureForm = OpenMain(Folder)
        Dim Buttons As Button() = {Main.ScreenButton, Main.AreaButton, Main.WindowButton}
        For Each Hovered As Button In Buttons
            Dim Before As Image() = Buttons.Select(Function(b) b.Image).ToArray()
            Raise(Hovered, "OnMouseEnter", EventArgs.Empty)
            Dim During As Image() = Buttons.Select(Function(b) b.Image).ToArray()
            Raise(Hovered, "OnMouseLeave", EventArgs.Empty)
            For Index As Integer = 0 To 2
                ' On entering, only the hovered button's image changes; the others keep the same
                ' object.
                Assert.Equal(Buttons(Index) IsNot Hovered, Before(Index) Is During(Index))
            Next
            ' Leaving sets an image other than the hover image.
            Assert.NotSame(During(Array.IndexOf(Buttons, Hovered)), Hovered.Image)
        Next
    End Sub

    <Fact>
    Public Sub ALongFileNameIsShortenedBeforeItIsNumbered()
        Dim Main As New ScreenCaptureForm()
        Directory.CreateDirectory(Folder)
        ' With Folder 40 characters long, the name has 205 a's, and the full path, separator and
        ' ".png" included, is exactly 250 characters.
        Dim Long250 As String = Path.Combine(Folder, New String("a"c, 250 - Folder.Length - 5) & ".png")
        ' A name that is free and short comes back unchanged.
        Assert.Equal(Path.Combine(Folder, "free.png"), Main.MakeUniqueFileName(Path.Combine(Folder, "free.png")))
        Dim Shortened As String = Main.MakeUniqueFileName(Long250)
        ' The shortened path keeps the first 240 characters and then adds ".png", 244 characters
        ' in all.
        Assert.Equal(Long250.Substring(0, 240) & ".png", Shortened)
        File.WriteAllText(Shortened, "")
        ' Once that name is taken, "_1" goes after the shortened stem, not after the full
        ' 250-character one.
        Assert.Equal(Long250.Substring(0, 240) & "_1.png", Main.MakeUniqueFileName(Long250))
    End Sub

End Class
