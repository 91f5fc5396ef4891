''' <summary>
''' Scales the designers' images to the screen's DPI, as the forms themselves scale by
''' AutoScaleMode.Dpi.
''' </summary>
Friend Module ControlHelper

    ''' <summary>
    ''' The control's scale against 96 DPI: 1.25 at 120 DPI.
    ''' </summary>
    Public Function zu(ByVal control As Control) As Single?
        Using ControlGraphics As Graphics = control.CreateGraphics()
            Return ControlGraphics.DpiX / 96.0F
        End Using
    End Function

    Public Sub ScaleImage(ByVal picture As PictureBox)
        picture.Image = ScaledImage(picture.Image, zu(picture).Value)
    End Sub

    Public Sub ApplyButtonStyle(ByVal button As ButtonBase)
        button.Image = ScaledImage(button.Image, zu(button).Value)
    End Sub

    ''' <summary>
    ''' Scales the images of the form's buttons and pictures once, when it loads.
    ''' </summary>
    Public Sub ApplyControlStyle(ByVal form As Form)
        For Each FormButton As Button In CollectControlsOfType(New List(Of Control), form, GetType(Button))
            ApplyButtonStyle(FormButton)
        Next
        For Each Picture As PictureBox In CollectControlsOfType(New List(Of Control), form, GetType(PictureBox))
            ScaleImage(Picture)
        Next
    End Sub

    Private Function ScaledImage(ByVal image As Image, ByVal scale As Single) As Image
        If image Is Nothing Then
            Return Nothing
        End If
        Return New Bitmap(image, CInt(image.Width * scale), CInt(image.Height * scale))
    End Function

End Module
