''' <summary>
''' Drives the program's forms as a user would: pumps their messages, answers their dialogs and
''' raises the window system's events.
''' </summary>
Module Ui

    ''' <summary>
    ''' Pumps messages until the condition holds, for ten seconds at most.
    ''' </summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do Until condition()
            If DateTime.Now > Deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Hands the next form of type T that opens to answer, from the message loop of whatever dialog
    ''' is showing.
    ''' </summary>
    Sub OnOpen(Of T As Form)(ByVal answer As Action(Of T))
        Dim Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   Dim Found As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso Not Before.Contains(f))
                                   If Found IsNot Nothing Then
                                       Watch.Dispose()
                                       Try
                                           answer(Found)
                                       Catch ex As Exception
                                           ' Closing the dialog lets the test go on to fail.
                                           Console.WriteLine(ex)
                                           Found.Close()
                                       End Try
                                   End If
                               End Sub
        Watch.Start()
    End Sub

    ''' <summary>
    ''' Raises an event as the window system does, through the control's protected OnXxx method.
    ''' </summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Shows the main window, saving into folder, and waits for its first activation.
    ''' </summary>
    Function OpenMain(ByVal folder As String) As ScreenCaptureForm
        Directory.CreateDirectory(folder)
        AppSettings.AppInfo.Save_LocationHistory = New Specialized.StringCollection From {folder}
        AppSettings.AppInfo.Save_LocationCurrent = folder
        Dim Main As New ScreenCaptureForm()
        Main.Show()
        WaitFor(Function() Main.Text.StartsWith(AppSettings.AppInfo.App_Activated_Title))
        Return Main
    End Function

    ''' <summary>
    ''' Clicks a capture button, answers the activation reminder with Continue and waits until the
    ''' main window is back.
    ''' </summary>
    Sub Capture(ByVal main As ScreenCaptureForm, ByVal button As Button)
        OnOpen(Of ActivationForm)(Sub(reminder) reminder.ContinueButton.PerformClick())
        button.PerformClick()
        WaitFor(Function() main.Visible)
    End Sub

    ''' <summary>
    ''' Disposes every form a test left open.
    ''' </summary>
    Sub CloseAll()
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Open.Dispose()
        Next
    End Sub

    Function NewFolder() As String
        Return Path.Combine(Path.GetTempPath(), "capture-tests", Guid.NewGuid().ToString("N"))
    End Function

End Module
