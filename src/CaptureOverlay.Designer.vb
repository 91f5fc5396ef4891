<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureOverlay
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureOverlay))
        Me.LeftBorder = New System.Windows.Forms.Panel()
        Me.RightBorder = New System.Windows.Forms.Panel()
        Me.BottomBorder = New System.Windows.Forms.Panel()
        Me.TopBorder = New System.Windows.Forms.Panel()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.ContentLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ReadyLabel = New System.Windows.Forms.Label()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.CaptureButton = New System.Windows.Forms.Button()
        Me.ContentLayout.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'LeftBorder
        '
        Me.LeftBorder.BackColor = System.Drawing.Color.Yellow
        Me.LeftBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftBorder.Location = New System.Drawing.Point(0, 0)
        Me.LeftBorder.Name = "Panel_LeftBorder"
        Me.LeftBorder.Size = New System.Drawing.Size(10, 361)
        Me.LeftBorder.TabIndex = 0
        '
        'RightBorder
        '
        Me.RightBorder.BackColor = System.Drawing.Color.Yellow
        Me.RightBorder.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightBorder.Location = New System.Drawing.Point(518, 0)
        Me.RightBorder.Name = "Panel_RightBorder"
        Me.RightBorder.Size = New System.Drawing.Size(10, 361)
        Me.RightBorder.TabIndex = 1
        '
        'BottomBorder
        '
        Me.BottomBorder.BackColor = System.Drawing.Color.Yellow
        Me.BottomBorder.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomBorder.Location = New System.Drawing.Point(10, 351)
        Me.BottomBorder.Name = "Panel_BottomBorder"
        Me.BottomBorder.Size = New System.Drawing.Size(508, 10)
        Me.BottomBorder.TabIndex = 2
        '
        'TopBorder
        '
        Me.TopBorder.BackColor = System.Drawing.Color.Yellow
        Me.TopBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopBorder.Location = New System.Drawing.Point(10, 0)
        Me.TopBorder.Name = "Panel_TopBorder"
        Me.TopBorder.Size = New System.Drawing.Size(508, 10)
        Me.TopBorder.TabIndex = 3
        '
        'SizeLabel
        '
        Me.SizeLabel.BackColor = System.Drawing.Color.Gold
        Me.SizeLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SizeLabel.Location = New System.Drawing.Point(150, 0)
        Me.SizeLabel.Name = "Label_Size"
        Me.SizeLabel.Size = New System.Drawing.Size(174, 22)
        Me.SizeLabel.TabIndex = 4
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContentLayout
        '
        Me.ContentLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentLayout.ColumnCount = 3
        Me.ContentLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ContentLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.ContentLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ContentLayout.Controls.Add(Me.SizeLabel, 1, 0)
        Me.ContentLayout.Location = New System.Drawing.Point(26, 2)
        Me.ContentLayout.Name = "TableLayoutPanel1"
        Me.ContentLayout.RowCount = 1
        Me.ContentLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ContentLayout.Size = New System.Drawing.Size(474, 22)
        Me.ContentLayout.TabIndex = 5
        '
        'ReadyLabel
        '
        Me.ReadyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ReadyLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReadyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!)
        Me.ReadyLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ReadyLabel.Location = New System.Drawing.Point(10, 10)
        Me.ReadyLabel.Name = "Label_Ready"
        Me.ReadyLabel.Size = New System.Drawing.Size(508, 341)
        Me.ReadyLabel.TabIndex = 6
        Me.ReadyLabel.Text = ""
        Me.ReadyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ReadyLabel.Visible = False
        '
        'ButtonLayout
        '
        Me.ButtonLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLayout.ColumnCount = 3
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonLayout.Controls.Add(Me.CaptureButton, 1, 0)
        Me.ButtonLayout.Location = New System.Drawing.Point(32, 311)
        Me.ButtonLayout.Name = "TableLayoutPanel2"
        Me.ButtonLayout.RowCount = 1
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayout.Size = New System.Drawing.Size(468, 48)
        Me.ButtonLayout.TabIndex = 7
        '
        'CaptureButton
        '
        Me.CaptureButton.BackColor = System.Drawing.Color.Black
        Me.CaptureButton.BackgroundImage = ImageResources.aka
        Me.CaptureButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CaptureButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CaptureButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CaptureButton.FlatAppearance.BorderSize = 0
        Me.CaptureButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CaptureButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.CaptureButton.Location = New System.Drawing.Point(197, 3)
        Me.CaptureButton.Name = "Button_Capture"
        Me.CaptureButton.Size = New System.Drawing.Size(74, 69)
        Me.CaptureButton.TabIndex = 0
        Me.CaptureButton.UseVisualStyleBackColor = False
        '
        'CaptureOverlay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(528, 361)
        Me.Controls.Add(Me.ReadyLabel)
        Me.Controls.Add(Me.TopBorder)
        Me.Controls.Add(Me.BottomBorder)
        Me.Controls.Add(Me.RightBorder)
        Me.Controls.Add(Me.LeftBorder)
        Me.Controls.Add(Me.ContentLayout)
        Me.Controls.Add(Me.ButtonLayout)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(200, 150)
        Me.Name = "CaptureOverlay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ContentLayout.ResumeLayout(False)
        Me.ButtonLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LeftBorder As Panel
    Friend WithEvents RightBorder As Panel
    Friend WithEvents BottomBorder As Panel
    Friend WithEvents TopBorder As Panel
    Friend WithEvents SizeLabel As Label
    Friend WithEvents ContentLayout As TableLayoutPanel
    Friend WithEvents ReadyLabel As Label
    Friend WithEvents ButtonLayout As TableLayoutPanel
    Friend WithEvents CaptureButton As Button
End Class
