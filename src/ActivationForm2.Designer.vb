<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ActivateButton = New System.Windows.Forms.Button()
        Me.ActivatePanel = New System.Windows.Forms.Panel()
        Me.ThankYouLabel = New System.Windows.Forms.Label()
        Me.ActivationCompletedLabel = New System.Windows.Forms.Label()
        Me.ActivateLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.BuyNowButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ActivatePanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActivateButton
        '
        Me.ActivateButton.Location = New System.Drawing.Point(341, 85)
        Me.ActivateButton.Name = "Button_Activate"
        Me.ActivateButton.Size = New System.Drawing.Size(116, 31)
        Me.ActivateButton.TabIndex = 2
        Me.ActivateButton.Text = "Activate"
        Me.ActivateButton.UseVisualStyleBackColor = True
        '
        'ActivatePanel
        '
        Me.ActivatePanel.Controls.Add(Me.ActivationCompletedLabel)
        Me.ActivatePanel.Controls.Add(Me.BuyNowButton)
        Me.ActivatePanel.Controls.Add(Me.ThankYouLabel)
        Me.ActivatePanel.Controls.Add(Me.ActivateLabel)
        Me.ActivatePanel.Controls.Add(Me.ActivateButton)
        Me.ActivatePanel.Controls.Add(Me.CancelButton)
        Me.ActivatePanel.Controls.Add(Me.LogoPictureBox)
        Me.ActivatePanel.Controls.Add(Me.CodeTextBox)
        Me.ActivatePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ActivatePanel.Location = New System.Drawing.Point(0, 0)
        Me.ActivatePanel.Name = "Panel_Activate"
        Me.ActivatePanel.Size = New System.Drawing.Size(594, 127)
        Me.ActivatePanel.TabIndex = 11
        '
        'ActivationCompletedLabel
        '
        Me.ActivationCompletedLabel.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ActivationCompletedLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ActivationCompletedLabel.Location = New System.Drawing.Point(120, 19)
        Me.ActivationCompletedLabel.Name = "Label_ActivationCompleted"
        Me.ActivationCompletedLabel.Size = New System.Drawing.Size(459, 30)
        Me.ActivationCompletedLabel.TabIndex = 5
        Me.ActivationCompletedLabel.Text = "Activation Completed"
        Me.ActivationCompletedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActivationCompletedLabel.Visible = False
        '
        'ThankYouLabel
        '
        Me.ThankYouLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ThankYouLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ThankYouLabel.Location = New System.Drawing.Point(121, 49)
        Me.ThankYouLabel.Name = "Label_Thankyou"
        Me.ThankYouLabel.Size = New System.Drawing.Size(459, 21)
        Me.ThankYouLabel.TabIndex = 19
        Me.ThankYouLabel.Text = "Thank you"
        Me.ThankYouLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ThankYouLabel.Visible = False
        '
        'ActivateLabel
        '
        Me.ActivateLabel.AutoSize = True
        Me.ActivateLabel.Location = New System.Drawing.Point(118, 16)
        Me.ActivateLabel.Name = "Label_Activate"
        Me.ActivateLabel.Size = New System.Drawing.Size(184, 15)
        Me.ActivateLabel.TabIndex = 14
        Me.ActivateLabel.Text = "Please enter Activation Code"
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.LogoPictureBox.Image = ImageResources.Logo2
        Me.LogoPictureBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = "PictureBox_Logo"
        Me.LogoPictureBox.Size = New System.Drawing.Size(112, 127)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.LogoPictureBox.TabIndex = 17
        Me.LogoPictureBox.TabStop = False
        '
        'CodeTextBox
        '
        Me.CodeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CodeTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CodeTextBox.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.CodeTextBox.Location = New System.Drawing.Point(121, 36)
        Me.CodeTextBox.Name = "TextBox_Code"
        Me.CodeTextBox.Size = New System.Drawing.Size(459, 35)
        Me.CodeTextBox.TabIndex = 1
        '
        'BuyNowButton
        '
        Me.BuyNowButton.Location = New System.Drawing.Point(121, 85)
        Me.BuyNowButton.Name = "Button_BuyNow"
        Me.BuyNowButton.Size = New System.Drawing.Size(116, 31)
        Me.BuyNowButton.TabIndex = 18
        Me.BuyNowButton.Text = "Buy Now"
        Me.BuyNowButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(464, 85)
        Me.CancelButton.Name = "Button_Cancel"
        Me.CancelButton.Size = New System.Drawing.Size(116, 31)
        Me.CancelButton.TabIndex = 13
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ActivationForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(594, 129)
        Me.Controls.Add(Me.ActivatePanel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PV_Activate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activate"
        Me.ActivatePanel.ResumeLayout(False)
        Me.ActivatePanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActivateButton As System.Windows.Forms.Button
    Friend WithEvents ActivatePanel As System.Windows.Forms.Panel
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ActivateLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BuyNowButton As System.Windows.Forms.Button
    Friend WithEvents ThankYouLabel As System.Windows.Forms.Label
    Friend WithEvents ActivationCompletedLabel As System.Windows.Forms.Label
End Class
