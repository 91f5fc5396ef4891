''' <summary>
''' Shows a dialog offering to activate, buy or continue, and hands the caller a DialogResult. On
''' load it applies the theme and labels, then stamps the trial preview text across the middle of
''' the trial picture on a translucent band. Activate returns OK and Continue returns Retry. Buy Now
''' opens the purchase URL without setting a result. A user close with no result set becomes Cancel.
''' </summary>
Public Class ActivationForm

    Private Sub Screen_Activated_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only a user close maps to Cancel, so the button clicks keep their own results. Mono
        ' reports UserClosing for those too, so a result already set marks a button click.
        If e.CloseReason = CloseReason.UserClosing And Me.DialogResult = DialogResult.None Then
            Me.DialogResult = DialogResult.Cancel
            Me.Dispose()
        End If
    End Sub

    Private Sub Button_state_Click(sender As Object, e As EventArgs) Handles BuyNowButton.Click, ActivateButton.Click, ContinueButton.Click
        ' Matches on the control's Name string, not on the field that raised the event, so
        ' renaming a button's Name breaks its case here.
        Select Case sender.Name
            Case "Button_Activate" : Me.DialogResult = DialogResult.OK : Me.Dispose()
            Case "Button_Continue" : Me.DialogResult = DialogResult.Retry : Me.Dispose()
            ' No DialogResult is set here, unlike the other two buttons.
            Case "Button_BuyNow" : Process.Start(AppSettings.AppInfo.URL_Buy_App) : Me.Dispose()
        End Select
    End Sub

    Private Sub Screen_Activated_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ThemeApplier.ApplyTheme(Me)
            Me.Text = AppLabels.ActivationFormTitle

            Me.ActivateButton.Text = AppLabels.ActivateButtonText
            Me.BuyNowButton.Text = AppLabels.BuyNowButtonText
            Me.ContinueButton.Text = AppLabels.ContinueButtonText
            Me.MessageLabel.Text = AppLabels.ActivationMessage
            Me.TrialLabel.Text = AppLabels.TrialEditionText
            Me.ActivatedLabel.Text = AppLabels.ActivatedEditionText

            Me.ActivateButton.BackColor = Color.RoyalBlue
            Me.BuyNowButton.BackColor = Color.ForestGreen
            Me.ContinueButton.BackColor = Color.RoyalBlue
            ControlHelper.ScaleImage(Me.Logo)

            'Add image
            Dim newImage = CType(Me.TrialPicture.Image, Bitmap)
            Dim msg As String = AppLabels.TrialPreviewText
            Dim FontName As String = "Arial"
            Dim fontSize As Integer = 0
            Dim yoffset As Integer = 0
            Dim xoffset As Integer = 0
            Dim rectf As SizeF
            Dim g As Graphics = Graphics.FromImage(newImage)
            Try
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                ' Finds the largest whole size that stays narrower than the image. If 20 is the
                ' first size as wide as the image, 19 is used. If even 6 is too wide, 5 is used.
                For iFontSize As Integer = 6 To 48
                    Dim meas As SizeF
                    Using measFont As New Font(FontName, iFontSize, FontStyle.Regular)
                        meas = g.MeasureString(msg, measFont)
                    End Using
                    If meas.Width >= newImage.Width Then
                        fontSize = iFontSize - 1
                        Exit For
                    End If
                Next
                ' Zero remains only when no size up to 48 reached the image width.
                If fontSize = 0 Then fontSize = 48

                Using msgFont As New Font(FontName, fontSize, FontStyle.Regular), bandBrush As New SolidBrush(Color.FromArgb(120, 40, 40, 40)), textBrush As New SolidBrush(System.Drawing.Color.FromArgb(alpha:=150, red:=255, green:=255, blue:=255))
                    rectf = g.MeasureString(msg, msgFont)
                    yoffset = newImage.Height \ 2 - rectf.Height \ 2
                    xoffset = newImage.Width \ 2 - rectf.Width \ 2
                    ' The band starts one text height above the middle and is two text heights
                    ' tall. With an image 100 high and text 21 high, it covers rows 29 through 70,
                    ' around text drawn from row 40.
                    g.FillRectangle(bandBrush, New Rectangle(0, newImage.Height \ 2 - rectf.Height, newImage.Width, rectf.Height * 2))
                    g.DrawString(msg, msgFont, textBrush, New RectangleF(xoffset, yoffset, newImage.Width, rectf.Height))
                End Using
            Finally
                If g IsNot Nothing Then g.Dispose()
            End Try

            Me.TrialPicture.Image = newImage
        Catch ex As Exception
            ' Any failure only shows the message, so the form still opens with whatever setup was
            ' already done.
            Dialogs.ShowError(ex.Message)
        End Try
    End Sub

End Class
