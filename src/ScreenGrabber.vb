''' <summary>
''' Copies parts of the screen into new bitmaps.
''' </summary>
Public Class ScreenGrabber

    <StructLayout(LayoutKind.Sequential)>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Private Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr

    Private Declare Function GetWindowRect Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean

    ''' <summary>
    ''' Copies area.Size from the screen at source. Every caller passes False, Size(10, 10) and
    ''' Point(10, 10) first; nothing reads them.
    ''' </summary>
    Public Function CaptureArea(ByVal unusedFlag As Boolean, ByVal unusedSize As Size, ByVal unusedPoint As Point, ByVal source As Point, ByVal area As Rectangle) As Bitmap
        Dim Captured As New Bitmap(area.Width, area.Height)
        Using CaptureGraphics As Graphics = Graphics.FromImage(Captured)
            CaptureGraphics.CopyFromScreen(source, Point.Empty, area.Size)
        End Using
        Return Captured
    End Function

    ''' <summary>
    ''' Captures the foreground window's rectangle, or returns Nothing when there is no window.
    ''' </summary>
    Public Function CaptureActiveWindow() As Bitmap
        Dim WindowRect As RECT
        Dim Window As IntPtr = GetForegroundWindow()
        If Window = IntPtr.Zero OrElse Not GetWindowRect(Window, WindowRect) Then
            Return Nothing
        End If
        Return CaptureArea(False, New Size(10, 10), New Point(10, 10), New Point(WindowRect.Left, WindowRect.Top), New Rectangle(0, 0, WindowRect.Right - WindowRect.Left, WindowRect.Bottom - WindowRect.Top))
    End Function

End Class
