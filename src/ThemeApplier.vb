''' <summary>
''' Restyles a WinForms control tree with a shared palette held in public module fields. ApplyTheme
''' paints the root, then runs one pass per control type. Each pass calls CollectControlsOfType to
''' gather matching controls into one reused list and sets colors or flat style on them. Matching is
''' by exact runtime type, so a subclass is not picked up by its base type's pass. The fields are
''' read when ApplyTheme runs, so changing one affects only controls themed afterwards.
''' </summary>
Friend Module ThemeApplier

    ''' <summary>
    ''' Callers can reassign these before calling ApplyTheme. Color.FromArgb takes alpha first, so
    ''' 255 means fully opaque.
    ''' </summary>
    Public ButtonBackColor As Color = Color.FromArgb(255, 45, 51, 68)
    Public ButtonForeColor As Color = Color.White
    Public DarkGrayColor As Color = Color.DarkGray
    Public ButtonBorderColor As Color = Color.FromArgb(255, 75, 86, 112)
    Public ButtonMouseOverBackColor As Color = Color.DodgerBlue
    Public ButtonMouseDownBackColor As Color = Color.Gold
    Public AccentColor As Color = Color.DodgerBlue
    Public AccentAltColor As Color = Color.FromArgb(255, 0, 191, 243)
    Public HighlightColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public ToolTipColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public TextColor As Color = Color.FromArgb(255, 255, 255, 255)
    ''' <summary>
    ''' Passed to FlatAppearance.BorderSize in pixels; 0 removes the flat button border.
    ''' </summary>
    Public ButtonBorderSize As Integer = 1
    Public SelectionColor As Color = Color.DodgerBlue
    Public ErrorColor As Color = Color.Red
    Public DefaultBackColor As Color = Control.DefaultBackColor
    Public DefaultForeColor As Color = Control.DefaultForeColor
    Public HoverColor As Color = Color.DodgerBlue
    Public AlertColor As Color = Color.Red
    Public WarningColor As Color = Color.Red
    Public PanelBackColor As Color = Color.FromArgb(255, 52, 60, 75)
    Public TabBackColor As Color = Color.FromArgb(255, 77, 77, 77)
    Public GroupBoxForeColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public LabelForeColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public LinkColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public CheckBoxForeColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public RadioForeColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public MenuBackColor As Color = Color.FromArgb(255, 30, 30, 30)
    Public MenuForeColor As Color = Color.FromArgb(255, 201, 201, 201)
    Public MenuAltBackColor As Color = Color.FromArgb(255, 30, 30, 30)
    Public SubPanelBackColor As Color = Color.FromArgb(255, 37, 43, 56)
    Public FlowPanelBackColor As Color = Color.DimGray
    Public HighlightTextColor As Color = Color.Yellow
    Public ComboAccentColor As Color = Color.DodgerBlue
    Public TextBoxAccentColor As Color = Color.DodgerBlue
    Public TabAccentColor As Color = Color.DodgerBlue
    Public TabSelectedColor As Color = Color.DodgerBlue
    Public GridBackColor As Color = Color.FromArgb(255, 62, 70, 89)
    Public GridForeColor As Color = Color.FromArgb(255, 71, 81, 103)

    Public Sub ApplyTheme(ctrl As Control)
        Try

            ' Shared accumulator for every pass: CollectControlsOfType appends to this list and
            ' returns it, so it has to be cleared before each new pass.
            Dim controlList As New List(Of Control)

            ' The root always gets PanelBackColor first, but every pass also tests the root, so a
            ' later pass can repaint it; for example, a TabPage root ends with TabBackColor.
            ctrl.BackColor = PanelBackColor

            For Each btn As Button In CollectControlsOfType(controlList, ctrl, GetType(Button))
                ' Buttons with these four names keep their own look, and every other Button gets
                ' the flat palette styling.
                If btn.Name <> "cmdMinimize" And btn.Name <> "cmdMaximize" And btn.Name <> "cmdClose" And btn.Name <> "cmdCreate" Then
                    btn.FlatStyle = FlatStyle.Flat
                    btn.BackColor = ButtonBackColor
                    btn.ForeColor = ButtonForeColor
                    btn.FlatAppearance.BorderColor = ButtonBorderColor
                    btn.FlatAppearance.BorderSize = ButtonBorderSize
                    btn.FlatAppearance.MouseOverBackColor = ButtonMouseOverBackColor
                    btn.FlatAppearance.MouseDownBackColor = ButtonMouseDownBackColor
                End If
            Next

            ' Without this Clear the list would still hold the buttons. The typed For Each would
            ' then fail casting a Button to MenuStrip, which jumps to the Catch and skips every
            ' remaining pass.
            controlList.Clear()
            For Each menu As MenuStrip In CollectControlsOfType(controlList, ctrl, GetType(MenuStrip))
                menu.BackColor = MenuBackColor
                menu.ForeColor = MenuForeColor
            Next

            controlList.Clear()
            ' Because matching is exact, LinkLabel controls are not included here even though
            ' LinkLabel derives from Label; they keep their ForeColor and only get LinkColor
            ' below.
            For Each lbl As Label In CollectControlsOfType(controlList, ctrl, GetType(Label))
                lbl.ForeColor = LabelForeColor
            Next

            controlList.Clear()
            For Each link As LinkLabel In CollectControlsOfType(controlList, ctrl, GetType(LinkLabel))
                link.LinkColor = LinkColor
            Next

            controlList.Clear()
            For Each page As TabPage In CollectControlsOfType(controlList, ctrl, GetType(TabPage))
                page.BackColor = TabBackColor
            Next

            controlList.Clear()
            For Each tabs As TabControl In CollectControlsOfType(controlList, ctrl, GetType(TabControl))
                tabs.BackColor = TabBackColor
            Next

            controlList.Clear()
            For Each chk As CheckBox In CollectControlsOfType(controlList, ctrl, GetType(CheckBox))
                chk.ForeColor = CheckBoxForeColor
            Next

            controlList.Clear()
            For Each grp As GroupBox In CollectControlsOfType(controlList, ctrl, GetType(GroupBox))
                grp.ForeColor = GroupBoxForeColor
                grp.FlatStyle = FlatStyle.Flat
            Next

            controlList.Clear()
            For Each rad As RadioButton In CollectControlsOfType(controlList, ctrl, GetType(RadioButton))
                rad.ForeColor = RadioForeColor
            Next

            controlList.Clear()
            For Each cbo As ComboBox In CollectControlsOfType(controlList, ctrl, GetType(ComboBox))
                cbo.FlatStyle = FlatStyle.Flat
            Next

            controlList.Clear()
            For Each txt As TextBox In CollectControlsOfType(controlList, ctrl, GetType(TextBox))

            Next

            controlList.Clear()
            For Each flow As FlowLayoutPanel In CollectControlsOfType(controlList, ctrl, GetType(FlowLayoutPanel))
                flow.BackColor = FlowPanelBackColor
            Next

            controlList.Clear()

        Catch ex As Exception
            ' Any exception ends the remaining passes, while changes already made stay applied.
            ' The message box has an empty caption.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, testing each parent before its children, with children taken in
    ''' Controls order. For example, a Form holding a Panel with two Buttons, searched for Button,
    ''' yields those two buttons in order. The same list object that was passed in is returned.
    ''' </summary>
    Public Function CollectControlsOfType(controlList As List(Of Control), parent As Control, controlType As Type) As List(Of Control)
        Try
            ' A Nothing parent adds nothing and returns the list unchanged.
            If parent Is Nothing Then
                Return controlList
            End If

            ' Is compares the Type objects themselves, so only controls whose runtime type is
            ' exactly controlType are added.
            If parent.GetType Is controlType Then
                controlList.Add(parent)
            End If

            For Each child As Control In parent.Controls
                CollectControlsOfType(controlList, child, controlType)
            Next

            Return controlList
        Catch ex As Exception
            ' An exception during the walk is swallowed, and the caller receives whatever was
            ' collected up to that point.
            Return controlList
        End Try
    End Function

End Module
