''' <summary>
''' Stand-in for the licence server and the report receiver, on 127.0.0.1.
''' Usage: mono LicenceServer.exe PORT REPORT_FILE
''' It refuses every activation and every check, and appends each report posted to /report to
''' REPORT_FILE.
''' </summary>
Module LicenceServer

    Sub Main(ByVal args As String())
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Answer As String = "REFUSED"
            If Context.Request.Url.AbsolutePath = "/report" Then
                Using Reader As New StreamReader(Context.Request.InputStream)
                    File.AppendAllText(args(1), Reader.ReadToEnd() & Environment.NewLine)
                End Using
                Answer = "RECEIVED"
            End If
            Using Writer As New StreamWriter(Context.Response.OutputStream)
                Writer.Write(Answer)
            End Using
        Loop
    End Sub

End Module
