<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ActivationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.BuyNowButton = New System.Windows.Forms.Button()
        Me.ActivateButton = New System.Windows.Forms.Button()
        Me.ContinueButton = New System.Windows.Forms.Button()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ActivatedLabel = New System.Windows.Forms.Label()
        Me.TrialPicture = New System.Windows.Forms.PictureBox()
        Me.ActivatedPicture = New System.Windows.Forms.PictureBox()
        Me.TrialLabel = New System.Windows.Forms.Label()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.TrialPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivatedPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BuyNowButton
        '
        Me.BuyNowButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuyNowButton.BackColor = System.Drawing.Color.ForestGreen
        Me.BuyNowButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BuyNowButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BuyNowButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.BuyNowButton.ForeColor = System.Drawing.Color.White
        Me.BuyNowButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BuyNowButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BuyNowButton.Location = New System.Drawing.Point(372, 397)
        Me.BuyNowButton.Name = "Button_BuyNow"
        Me.BuyNowButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.BuyNowButton.Size = New System.Drawing.Size(160, 35)
        Me.BuyNowButton.TabIndex = 1
        Me.BuyNowButton.Text = "Buy Now (Recommanded)"
        Me.BuyNowButton.UseVisualStyleBackColor = False
        '
        'ActivateButton
        '
        Me.ActivateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActivateButton.BackColor = System.Drawing.Color.RoyalBlue
        Me.ActivateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActivateButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.ActivateButton.ForeColor = System.Drawing.Color.White
        Me.ActivateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActivateButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ActivateButton.Location = New System.Drawing.Point(539, 397)
        Me.ActivateButton.Name = "Button_Activate"
        Me.ActivateButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ActivateButton.Size = New System.Drawing.Size(160, 35)
        Me.ActivateButton.TabIndex = 0
        Me.ActivateButton.Text = "Register"
        Me.ActivateButton.UseVisualStyleBackColor = False
        '
        'ContinueButton
        '
        Me.ContinueButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ContinueButton.BackColor = System.Drawing.Color.RoyalBlue
        Me.ContinueButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ContinueButton.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.ContinueButton.ForeColor = System.Drawing.Color.White
        Me.ContinueButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ContinueButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ContinueButton.Location = New System.Drawing.Point(14, 397)
        Me.ContinueButton.Name = "Button_Continue"
        Me.ContinueButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ContinueButton.Size = New System.Drawing.Size(160, 35)
        Me.ContinueButton.TabIndex = 2
        Me.ContinueButton.Text = "Continue"
        Me.ContinueButton.UseVisualStyleBackColor = False
        '
        'MessageLabel
        '
        Me.MessageLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.MessageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MessageLabel.Location = New System.Drawing.Point(0, 53)
        Me.MessageLabel.Name = "Label_msg"
        Me.MessageLabel.Size = New System.Drawing.Size(714, 61)
        Me.MessageLabel.TabIndex = 3
        Me.MessageLabel.Text = "This is Registered!"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LayoutPanel
        '
        Me.LayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutPanel.ColumnCount = 2
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Controls.Add(Me.ActivatedLabel, 1, 0)
        Me.LayoutPanel.Controls.Add(Me.TrialPicture, 0, 1)
        Me.LayoutPanel.Controls.Add(Me.ActivatedPicture, 1, 1)
        Me.LayoutPanel.Controls.Add(Me.TrialLabel, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(0, 132)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.Padding = New System.Windows.Forms.Padding(8)
        Me.LayoutPanel.RowCount = 2
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.88889!))
        Me.LayoutPanel.Size = New System.Drawing.Size(714, 262)
        Me.LayoutPanel.TabIndex = 4
        '
        'ActivatedLabel
        '
        Me.ActivatedLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActivatedLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ActivatedLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ActivatedLabel.Location = New System.Drawing.Point(360, 8)
        Me.ActivatedLabel.Name = "Label_Activated"
        Me.ActivatedLabel.Size = New System.Drawing.Size(343, 27)
        Me.ActivatedLabel.TabIndex = 3
        Me.ActivatedLabel.Text = "Normal Edition"
        Me.ActivatedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrialPicture
        '
        Me.TrialPicture.BackColor = System.Drawing.Color.Black
        Me.TrialPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrialPicture.Image = ImageResources.activate_screenshot
        Me.TrialPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrialPicture.Location = New System.Drawing.Point(11, 38)
        Me.TrialPicture.Name = "PictureBox_Trial"
        Me.TrialPicture.Size = New System.Drawing.Size(343, 213)
        Me.TrialPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TrialPicture.TabIndex = 0
        Me.TrialPicture.TabStop = False
        '
        'ActivatedPicture
        '
        Me.ActivatedPicture.BackColor = System.Drawing.Color.Black
        Me.ActivatedPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActivatedPicture.Image = ImageResources.activate_screenshot
        Me.ActivatedPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ActivatedPicture.Location = New System.Drawing.Point(360, 38)
        Me.ActivatedPicture.Name = "PictureBox_Activated"
        Me.ActivatedPicture.Size = New System.Drawing.Size(343, 213)
        Me.ActivatedPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ActivatedPicture.TabIndex = 1
        Me.ActivatedPicture.TabStop = False
        '
        'TrialLabel
        '
        Me.TrialLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrialLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TrialLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrialLabel.Location = New System.Drawing.Point(11, 8)
        Me.TrialLabel.Name = "Label_Trial"
        Me.TrialLabel.Size = New System.Drawing.Size(343, 27)
        Me.TrialLabel.TabIndex = 2
        Me.TrialLabel.Text = "Past Edition"
        Me.TrialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Logo
        '
        Me.Logo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Logo.Image = ImageResources.ActivationScreen_Header
        Me.Logo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Logo.Location = New System.Drawing.Point(0, 5)
        Me.Logo.Name = "PictureBox_Logo"
        Me.Logo.Size = New System.Drawing.Size(714, 48)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Logo.TabIndex = 0
        Me.Logo.TabStop = False
        '
        'Screen_Activated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(714, 446)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.ActivateButton)
        Me.Controls.Add(Me.BuyNowButton)
        Me.Controls.Add(Me.Logo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Screen_Activated"
        Me.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registration Screen (Recommend to Register)"
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.TrialPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivatedPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Logo As PictureBox
    Friend WithEvents BuyNowButton As Button
    Friend WithEvents ActivateButton As Button
    Friend WithEvents ContinueButton As Button
    Friend WithEvents MessageLabel As Label
    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents TrialPicture As PictureBox
    Friend WithEvents ActivatedPicture As PictureBox
    Friend WithEvents ActivatedLabel As Label
    Friend WithEvents TrialLabel As Label
End Class
