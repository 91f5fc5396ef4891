''' <summary>
''' The product's activation state. Only the licence server at URL_Licence can confirm a code: it
''' answers an HTTP POST of the form fields user and code with the body OK, or refuses.
''' </summary>
Friend Module AppState

    Public Enum States
        NotActivated
        Activated
    End Enum

    Public State As States = States.NotActivated

    ''' <summary>
    ''' Activated only when the licence server confirms the code stored under RegistryPath.
    ''' </summary>
    Public Function GetState() As States
        Dim Code As String = CStr(My.Computer.Registry.GetValue(AppSettings.AppInfo.RegistryPath, "ActivationCode", ""))
        If Code <> "" AndAlso AskLicenceServer("", Code) Then
            Return States.Activated
        End If
        Return States.NotActivated
    End Function

    ''' <summary>
    ''' Stores the code and sets State only when the licence server accepts it.
    ''' </summary>
    Public Function ActivateProduct(ByVal user As String, ByVal code As String) As Boolean
        If Not AskLicenceServer(user, code) Then
            Return False
        End If
        My.Computer.Registry.SetValue(AppSettings.AppInfo.RegistryPath, "ActivationCode", code)
        State = States.Activated
        Return True
    End Function

    ''' <summary>
    ''' No answer counts as a refusal.
    ''' </summary>
    Private Function AskLicenceServer(ByVal user As String, ByVal code As String) As Boolean
        Try
            Using Client As New WebClient()
                Dim Fields As New NameValueCollection From {{"user", user}, {"code", code}}
                Return Encoding.UTF8.GetString(Client.UploadValues(AppSettings.AppInfo.URL_Licence, Fields)) = "OK"
            End Using
        Catch ex As WebException
            Return False
        End Try
    End Function

End Module
