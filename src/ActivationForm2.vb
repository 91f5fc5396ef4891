' Lets the user activate the product with an access code and switches the form to a completed
' state on success. The three buttons share one click handler, and pressing Enter in the code box
' starts the same activation routine.
Partial Class ActivationForm2
    Inherits System.Windows.Forms.Form

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ActivationForm2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only a user-initiated close disposes the form here; other close reasons leave disposal
        ' to their caller.
        If e.CloseReason = CloseReason.UserClosing Then Me.Dispose()
    End Sub

    Private Sub ActivationForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ThemeApplier.ApplyTheme(Me)
        Me.Text = AppLabels.Activate_Title
        ActivateButton.Text = AppLabels.Activate_Button_Activate
        BuyNowButton.Text = AppLabels.Activate_Button_BuyNow
        CancelButton.Text = AppLabels.Activate_Button_Cancel
        ActivationCompletedLabel.Text = AppLabels.Activate_ActivationCompleted
        ThankYouLabel.Text = AppLabels.Activate_Thankyou
        ActivateLabel.Text = AppLabels.Activate_JustGetIt

        ControlHelper.ScaleImage(LogoPictureBox)
    End Sub

    Private Sub ActivateButton_Click(sender As Object, e As EventArgs) Handles ActivateButton.Click, CancelButton.Click, BuyNowButton.Click
        ' Dispatch compares control names late-bound, so a button renamed without updating these
        ' cases does nothing when clicked.
        Select Case sender.Name 'All the controls that have events to ActivateButton_Click
            Case ActivateButton.Name : Activate_Product()
            Case CancelButton.Name : Me.Close()
            Case BuyNowButton.Name : Process.Start(AppSettings.AppInfo.URL_Buy_App)
        End Select
    End Sub

    Private Sub Activate_Product()
        CodeTextBox.Enabled = False
        ActivateButton.Enabled = False
        CancelButton.Enabled = False
        BuyNowButton.Enabled = False
        ' Pumps pending messages so the disabled controls repaint before the activation call runs
        ' on this thread.
        My.Application.DoEvents()

        'Try to activate access code
        If AppState.ActivateProduct("", Trim(CodeTextBox.Text)) Then
            ' On success the entry controls are hidden and Cancel becomes a Close button, the only
            ' enabled action left.
            ActivateLabel.Visible = False
            CodeTextBox.Visible = False
            ActivationCompletedLabel.Visible = True
            ThankYouLabel.Visible = True
            CancelButton.Text = AppLabels.Activate_Button_Close
            CancelButton.Enabled = True
            ActivateButton.Visible = False
            BuyNowButton.Visible = False

            LogoPictureBox.Image = ImageResources.ActivationCompleted
            ControlHelper.ScaleImage(LogoPictureBox)

            My.Forms.ScreenCaptureForm.Text = AppSettings.AppInfo.App_Activated_Title

            Beep()
            CancelButton.Focus()
            ' Returning here skips re-enabling BuyNow below, which is hidden on this path anyway.
            Return
        Else
            CodeTextBox.Enabled = True
            ActivateButton.Enabled = True
            CancelButton.Enabled = True
        End If

        BuyNowButton.Enabled = True
    End Sub

    Private Sub CodeTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then Activate_Product()
    End Sub

    Private Sub CodeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodeTextBox.KeyPress
        ' Typed spaces are dropped, but pasted text can still contain inner spaces because Trim
        ' removes only leading and trailing ones.
        If e.KeyChar = " "c Then e.Handled = True
    End Sub

End Class
