''' <summary>
''' A resizable, partly see-through window outlines a screen region with a thin red frame and five
''' orange handles, and ends with OK from the capture button or Cancel from Escape. The hit-test
''' handler and the painted squares use the same handleSize geometry, so a drag on a painted square
''' does what it shows: move from the centre, resize from a corner. Each repaint and each move
''' copies the bounds into the public fields, including the gaps to the primary screen's right and
''' bottom edges.
''' </summary>
Public Class CaptureOverlay

    ''' <summary>
    ''' These are the standard Win32 hit-test codes; returning one from the hit-test message makes
    ''' Windows treat that point as the caption or as a resizing corner.
    ''' </summary>
    Private Const HTCAPTION As Integer = 2
    Private Const HTTOPLEFT As Integer = 13
    Private Const HTTOPRIGHT As Integer = 14
    Private Const HTBOTTOMLEFT As Integer = 16
    Private Const HTBOTTOMRIGHT As Integer = 17

    ' Variables
    Private ReadOnly _borderSize As Integer = 2
    Private ReadOnly _borderColor As Color = Color.FromArgb(255, 255, 0, 0)
    ''' <summary>
    ''' Computed once when the form is built, so later changes to the scale value have no effect.
    ''' CInt rounds to even, so a value of 1.5 gives 22.5 and then 22.
    ''' </summary>
    Private handleSize As Integer = CInt(15.0F * ControlHelper.zu(Me).Value)
    Private _handleBrush As Brush = Brushes.DarkOrange
    ''' <summary>
    ''' These are refreshed by GetCoordinates on every paint and move, and read by Load before it
    ''' sets the final bounds.
    ''' </summary>
    Public _restoredTop As Integer = 0
    Public _restoredLeft As Integer = 0
    Public _rightGap As Integer = 0
    Public _bottomGap As Integer = 0
    Public _restoredWidth As Integer = 0
    Public _restoredHeight As Integer = 0

    ' Constructor
    Public Sub New()
        Try
            InitializeComponent()
            FormBorderStyle = FormBorderStyle.None
            DoubleBuffered = True
            ' ResizeRedraw repaints the whole form on each resize, so the handles follow the new
            ' corners and centre. Double buffering keeps those repaints from flickering.
            SetStyle(ControlStyles.ResizeRedraw, True)

            'прозрачные края
            TransparencyKey = Color.White

            'фиксируем толщину красной рамки
            LeftBorder.Size = New Size(_borderSize, 1)
            RightBorder.Size = New Size(_borderSize, 1)
            TopBorder.Size = New Size(1, _borderSize)
            BottomBorder.Size = New Size(1, _borderSize)

            LeftBorder.BackColor = _borderColor
            RightBorder.BackColor = _borderColor
            TopBorder.BackColor = _borderColor
            BottomBorder.BackColor = _borderColor

        Catch ex As Exception
            Dialogs.aay(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The gaps measure against the primary screen only. For example, on a screen 1920 wide with
    ''' Left 100 and Width 800, _rightGap is 1020. It goes negative when the form reaches past that
    ''' edge.
    ''' </summary>
    Private Sub GetCoordinates()
        Try
            _restoredTop = Top
            _restoredLeft = Left
            _restoredWidth = Width
            _restoredHeight = Height
            _rightGap = Screen.PrimaryScreen.Bounds.Width - (_restoredLeft + _restoredWidth)
            _bottomGap = Screen.PrimaryScreen.Bounds.Height - (_restoredTop + _restoredHeight)
        Catch ex As Exception
            Dialogs.aay(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The five squares drawn here are the targets for the hit-test code below. Calling
    ''' GetCoordinates here keeps the fields current through resizes, because ResizeRedraw makes
    ''' each resize repaint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            Using e
                e.Graphics.FillRectangle(_handleBrush, New Rectangle(0, 0, handleSize, handleSize))
                e.Graphics.FillRectangle(_handleBrush, New Rectangle(Width - handleSize, 0, handleSize, handleSize))
                e.Graphics.FillRectangle(_handleBrush, New Rectangle(0, Height - handleSize, handleSize, handleSize))
                e.Graphics.FillRectangle(_handleBrush, New Rectangle(Width - handleSize, Height - handleSize, handleSize, handleSize))
                ' The centre square is offset by half its size. With Width 801 and handleSize 15,
                ' its left edge is 400 - 7 = 393.
                e.Graphics.FillRectangle(_handleBrush, New Rectangle((Width \ 2) - (handleSize \ 2), (Height \ 2) - (handleSize \ 2), handleSize, handleSize))
            End Using
            SizeLabel.Text = AppLabels.ajn & Width.ToString() & AppLabels.ajm & Height.ToString()
            GetCoordinates()
        Catch ex As Exception
            Dialogs.aay(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A move alone does not always cause a repaint, so the label and the saved coordinates are
    ''' refreshed here too.
    ''' </summary>
    Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
        ' при изменении поля еще раз перерисовываем размер  и рамку
        SizeLabel.Text = AppLabels.ajn & Width.ToString() & AppLabels.ajm & Height.ToString()
        GetCoordinates()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            If m.Msg = 132 Then
                ' LParam packs screen X in the low word and Y in the high word. The mask reads X
                ' as unsigned, so a negative X comes out 65536 too large.
                Dim pos As Point = New Point(m.LParam.ToInt32() And 65535, m.LParam.ToInt32() >> 16)
                ' Y needs no correction, because the arithmetic shift of the signed 32-bit value
                ' keeps the sign of the high word.
                pos = PointToClient(pos)
                'перемещение курсора +рамки изменение размера
                ' Bit 15 is the sign of the cursor's X. Only a negative X, wherever the form lies,
                ' takes the 65536 back below.
                If (m.LParam.ToInt32() And 32768) = 0 Then
                    ' The centre zone reaches handleSize on each side of the middle, twice the
                    ' painted square. It is tested first, so it wins over a corner on a small
                    ' form.
                    If pos.X >= ClientSize.Width \ 2 - handleSize AndAlso pos.Y >= ClientSize.Height \ 2 - handleSize AndAlso pos.X <= ClientSize.Width \ 2 + handleSize AndAlso pos.Y <= ClientSize.Height \ 2 + handleSize Then
                        ' Reporting the caption lets Windows drag the whole window from the centre
                        ' zone.
                        m.Result = New IntPtr(HTCAPTION)
                        Return
                    End If
                    ' Corner zones are handleSize squares matching the painted corner handles. These
                    ' codes make Windows resize from that corner.
                    If pos.X >= ClientSize.Width - handleSize AndAlso pos.Y >= ClientSize.Height - handleSize Then
                        m.Result = New IntPtr(HTBOTTOMRIGHT)
                        Return
                    End If
                    If pos.X <= handleSize AndAlso pos.Y >= ClientSize.Height - handleSize Then
                        m.Result = New IntPtr(HTBOTTOMLEFT)
                        Return
                    End If
                    ' Bottom-right is tested before the other corners, so on a form under twice
                    ' handleSize wide or high, overlapping zones go to bottom-right first.
                    If pos.X >= ClientSize.Width - handleSize AndAlso pos.Y <= handleSize Then
                        m.Result = New IntPtr(HTTOPRIGHT)
                        Return
                    End If
                    If pos.X <= handleSize AndAlso pos.Y <= handleSize Then
                        m.Result = New IntPtr(HTTOPLEFT)
                        Return
                    End If
                Else
                    ' PointToClient subtracts the form's left edge, so the extra 65536 survives
                    ' into pos.X and is taken off here. With the cursor at screen X -10 (read as
                    ' 65526) and Left -100, pos.X is 65626, and 65626 - 65536 = 90.
                    If pos.X - 65536 >= ClientSize.Width \ 2 - handleSize AndAlso pos.Y >= ClientSize.Height \ 2 - handleSize AndAlso pos.X - 65536 <= ClientSize.Width \ 2 + handleSize AndAlso pos.Y <= ClientSize.Height \ 2 + handleSize Then
                        m.Result = New IntPtr(HTCAPTION)
                        Return
                    End If
                    If pos.X - 65536 >= ClientSize.Width - handleSize AndAlso pos.Y >= ClientSize.Height - handleSize Then
                        m.Result = New IntPtr(HTBOTTOMRIGHT)
                        Return
                    End If
                    If pos.X - 65536 <= handleSize AndAlso pos.Y >= ClientSize.Height - handleSize Then
                        m.Result = New IntPtr(HTBOTTOMLEFT)
                        Return
                    End If
                    If pos.X - 65536 >= ClientSize.Width - handleSize AndAlso pos.Y <= handleSize Then
                        m.Result = New IntPtr(HTTOPRIGHT)
                        Return
                    End If
                    If pos.X - 65536 <= handleSize AndAlso pos.Y <= handleSize Then
                        m.Result = New IntPtr(HTTOPLEFT)
                        Return
                    End If
                End If
            End If
            ' Points outside every zone, and all other messages, get the default handling, so the
            ' label and button stay usable.
            MyBase.WndProc(m)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CaptureButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CaptureButton.Click
        ' If the form was shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub CaptureOverlay_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Close is called explicitly as well, so the form also goes away when it was not shown
            ' modally.
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    ''' <summary>
    ''' The form ends at screen point (0,0), sized to the primary screen's working-area width and
    ''' height, whatever bounds were saved before.
    ''' </summary>
    Private Sub CaptureOverlay_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Location = New Point(_restoredLeft, _restoredTop)
        Size = New Size(_restoredWidth, _restoredHeight)

        Location = New Point(0, 0)

        ' и делаем полноэкранной, на всю ширину/высоту доступеную экрану
        Size = New Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
    End Sub

End Class
