Partial Public Class ErrorMessageForm

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so add setup after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
End Class
