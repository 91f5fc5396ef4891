<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ScreenCaptureForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenCaptureForm))
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OutputPanel = New System.Windows.Forms.Panel()
        Me.LocationComboBox = New System.Windows.Forms.ComboBox()
        Me.OpenImageCheckBox = New System.Windows.Forms.CheckBox()
        Me.FormatComboBox = New System.Windows.Forms.ComboBox()
        Me.FormatLabel = New System.Windows.Forms.Label()
        Me.CopyToClipboardCheckBox = New System.Windows.Forms.CheckBox()
        Me.OutputLabel = New System.Windows.Forms.Label()
        Me.OpenOutputButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.WindowButton = New System.Windows.Forms.Button()
        Me.AreaButton = New System.Windows.Forms.Button()
        Me.ScreenButton = New System.Windows.Forms.Button()
        Me.OutputPanel.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimer
        '
        Me.StartTimer.Interval = 250
        '
        'MainLayout
        '
        Me.MainLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainLayout.ColumnCount = 3
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.MainLayout.Controls.Add(Me.AreaButton, 1, 0)
        Me.MainLayout.Controls.Add(Me.WindowButton, 2, 0)
        Me.MainLayout.Controls.Add(Me.ScreenButton, 0, 0)
        Me.MainLayout.Location = New System.Drawing.Point(10, 10)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Size = New System.Drawing.Size(420, 126)
        Me.MainLayout.TabIndex = 61
        '
        'ScreenButton
        '
        Me.ScreenButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScreenButton.Image = ImageResources.ScreenImage
        Me.ScreenButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ScreenButton.Location = New System.Drawing.Point(3, 3)
        Me.ScreenButton.Name = "Button_Screen"
        Me.ScreenButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.ScreenButton.Size = New System.Drawing.Size(132, 120)
        Me.ScreenButton.TabIndex = 0
        Me.ScreenButton.Text = "Capture full screen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "images from all screens"
        Me.ScreenButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ScreenButton.UseVisualStyleBackColor = True
        '
        'WindowButton
        '
        Me.WindowButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowButton.Image = ImageResources.WindowImage
        Me.WindowButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.WindowButton.Location = New System.Drawing.Point(283, 3)
        Me.WindowButton.Name = "Button_Window"
        Me.WindowButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.WindowButton.Size = New System.Drawing.Size(134, 120)
        Me.WindowButton.TabIndex = 2
        Me.WindowButton.Text = "Capture active window"
        Me.WindowButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.WindowButton.UseVisualStyleBackColor = True
        '
        'AreaButton
        '
        Me.AreaButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AreaButton.Image = ImageResources.AreaImage
        Me.AreaButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AreaButton.Location = New System.Drawing.Point(141, 3)
        Me.AreaButton.Name = "Button_Area"
        Me.AreaButton.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.AreaButton.Size = New System.Drawing.Size(136, 120)
        Me.AreaButton.TabIndex = 1
        Me.AreaButton.Text = "Define a custom area"
        Me.AreaButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AreaButton.UseVisualStyleBackColor = True
        '
        'OutputPanel
        '
        Me.OutputPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutputPanel.Controls.Add(Me.BrowseButton)
        Me.OutputPanel.Controls.Add(Me.LocationComboBox)
        Me.OutputPanel.Controls.Add(Me.OpenOutputButton)
        Me.OutputPanel.Controls.Add(Me.OpenImageCheckBox)
        Me.OutputPanel.Controls.Add(Me.FormatComboBox)
        Me.OutputPanel.Controls.Add(Me.FormatLabel)
        Me.OutputPanel.Controls.Add(Me.CopyToClipboardCheckBox)
        Me.OutputPanel.Controls.Add(Me.OutputLabel)
        Me.OutputPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.OutputPanel.Location = New System.Drawing.Point(14, 144)
        Me.OutputPanel.Name = "Panel_Output"
        Me.OutputPanel.Size = New System.Drawing.Size(413, 137)
        Me.OutputPanel.TabIndex = 60
        '
        'OpenOutputButton
        '
        Me.OpenOutputButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OpenOutputButton.BackColor = System.Drawing.SystemColors.Control
        Me.OpenOutputButton.FlatAppearance.BorderSize = 0
        Me.OpenOutputButton.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.OpenOutputButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenOutputButton.Image = ImageResources.FolderImage
        Me.OpenOutputButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OpenOutputButton.Location = New System.Drawing.Point(369, 78)
        Me.OpenOutputButton.Name = "Button_OpenOutput"
        Me.OpenOutputButton.Size = New System.Drawing.Size(29, 25)
        Me.OpenOutputButton.TabIndex = 7
        Me.OpenOutputButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.OpenOutputButton.UseVisualStyleBackColor = True
        '
        'CopyToClipboardCheckBox
        '
        Me.CopyToClipboardCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CopyToClipboardCheckBox.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CopyToClipboardCheckBox.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CopyToClipboardCheckBox.Location = New System.Drawing.Point(271, 10)
        Me.CopyToClipboardCheckBox.Name = "CheckBox_CopyToClipboard"
        Me.CopyToClipboardCheckBox.Size = New System.Drawing.Size(137, 40)
        Me.CopyToClipboardCheckBox.TabIndex = 3
        Me.CopyToClipboardCheckBox.Text = "Copy to clipboard"
        Me.CopyToClipboardCheckBox.UseVisualStyleBackColor = True
        '
        'FormatComboBox
        '
        Me.FormatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatComboBox.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormatComboBox.FormattingEnabled = True
        Me.FormatComboBox.Items.AddRange(New Object() {"PNG (.png)", "JPEG (.jpg)", "BMP (.bmp)", "GIF (.gif)", "TIFF (.tif)"})
        Me.FormatComboBox.Location = New System.Drawing.Point(16, 29)
        Me.FormatComboBox.Name = "ComboBox_Format"
        Me.FormatComboBox.Size = New System.Drawing.Size(73, 23)
        Me.FormatComboBox.TabIndex = 4
        '
        'OpenImageCheckBox
        '
        Me.OpenImageCheckBox.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.OpenImageCheckBox.Location = New System.Drawing.Point(16, 108)
        Me.OpenImageCheckBox.Name = "CheckBox_OpenImage"
        Me.OpenImageCheckBox.Size = New System.Drawing.Size(256, 21)
        Me.OpenImageCheckBox.TabIndex = 63
        Me.OpenImageCheckBox.Text = "Open the image in the default image viewer"
        Me.OpenImageCheckBox.UseVisualStyleBackColor = True
        '
        'OutputLabel
        '
        Me.OutputLabel.AutoSize = True
        Me.OutputLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.OutputLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OutputLabel.Location = New System.Drawing.Point(13, 60)
        Me.OutputLabel.Name = "Label_Output"
        Me.OutputLabel.Size = New System.Drawing.Size(101, 15)
        Me.OutputLabel.TabIndex = 47
        Me.OutputLabel.Text = "Output"
        '
        'LocationComboBox
        '
        Me.LocationComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LocationComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LocationComboBox.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LocationComboBox.FormattingEnabled = True
        Me.LocationComboBox.Location = New System.Drawing.Point(16, 79)
        Me.LocationComboBox.Name = "ComboBox_Location"
        Me.LocationComboBox.Size = New System.Drawing.Size(313, 23)
        Me.LocationComboBox.TabIndex = 205
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.BrowseButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BrowseButton.Location = New System.Drawing.Point(335, 78)
        Me.BrowseButton.Name = "Button_Browse"
        Me.BrowseButton.Size = New System.Drawing.Size(29, 25)
        Me.BrowseButton.TabIndex = 206
        Me.BrowseButton.Text = "..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'FormatLabel
        '
        Me.FormatLabel.AutoSize = True
        Me.FormatLabel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormatLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FormatLabel.Location = New System.Drawing.Point(13, 10)
        Me.FormatLabel.Name = "Label_Format"
        Me.FormatLabel.Size = New System.Drawing.Size(47, 15)
        Me.FormatLabel.TabIndex = 62
        Me.FormatLabel.Text = "Capture image and save as"
        '
        'ScreenCaptureForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(440, 293)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.OutputPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "ScreenCaptureForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CaptureScreen"
        Me.OutputPanel.ResumeLayout(False)
        Me.OutputPanel.PerformLayout()
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AreaButton As Button
    Friend WithEvents ScreenButton As Button
    Friend WithEvents WindowButton As Button
    Friend WithEvents StartTimer As Timer
    Friend WithEvents OutputPanel As Panel
    Friend WithEvents OutputLabel As Label
    Friend WithEvents OpenOutputButton As Button
    Friend WithEvents CopyToClipboardCheckBox As CheckBox
    Friend WithEvents FormatComboBox As ComboBox
    Friend WithEvents FormatLabel As Label
    Friend WithEvents MainLayout As TableLayoutPanel
    Friend WithEvents OpenImageCheckBox As CheckBox
    Friend WithEvents LocationComboBox As ComboBox
    Friend WithEvents BrowseButton As Button
End Class
