''' <summary>
''' Error display, the program's log file and the debug report.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Set by ScreenCaptureForm at load, and read by the debug report.
    ''' </summary>
    Public LanguageCode As String = ""

    Public LanguageName As String = ""

    Public ScreenDpi As Integer = 0

    ''' <summary>
    ''' On when the program is started with /debug.
    ''' </summary>
    Public DebugMode As Boolean = Environment.GetCommandLineArgs().Contains("/debug", StringComparer.OrdinalIgnoreCase)

    Private ReadOnly LogFile As String = Path.Combine(Application.LocalUserAppDataPath, "debug.log")

    Public Sub ShowError(ByVal message As String)
        Dim ErrorForm As New ErrorMessageForm()
        ErrorForm.TextBox_ErrorMsg.Text = message
        ErrorForm.Show()
    End Sub

    Public Sub aay(ByVal message As String)
        ShowError(message)
    End Sub

    Public Sub WriteLog(ByVal message As String)
        My.Computer.FileSystem.WriteAllText(LogFile, DateTime.Now.ToString() & " " & message & Environment.NewLine, True)
    End Sub

    ''' <summary>
    ''' The report that the debug window shows and SendDebugReport posts.
    ''' </summary>
    Public Function DebugReport() As String
        Dim Log As String = ""
        If My.Computer.FileSystem.FileExists(LogFile) Then
            Log = My.Computer.FileSystem.ReadAllText(LogFile)
        End If
        Return "Language: " & LanguageCode & " (" & LanguageName & ")" & vbCrLf & "Screen DPI: " & ScreenDpi.ToString() & vbCrLf & "Log:" & vbCrLf & Log
    End Function

    Public Sub SendDebugReport()
        Using Client As New WebClient()
            Client.UploadString(AppSettings.AppInfo.URL_Report, DebugReport())
        End Using
    End Sub

End Module
