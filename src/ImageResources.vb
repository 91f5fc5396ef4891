''' <summary>
''' The program's images: blank placeholders, each read a new Bitmap, so a form that draws on its
''' image leaves the others clean.
''' </summary>
Friend Module ImageResources

    ''' <summary>
    ''' Each get builds a new 64 by 64 bitmap, so two reads never return the same object, and each
    ''' caller owns and must dispose what it gets.
    ''' </summary>
    Public ReadOnly Property ScreenImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    ''' <summary>
    ''' The screen button swaps to this image while the pointer is over it. A test checks the swap,
    ''' and checks that leaving sets a different object.
    ''' </summary>
    Public ReadOnly Property ScreenHoverImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    Public ReadOnly Property AreaImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    Public ReadOnly Property AreaHoverImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    Public ReadOnly Property WindowImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    Public ReadOnly Property WindowHoverImage As Bitmap
        Get
            Return New Bitmap(64, 64)
        End Get
    End Property

    ''' <summary>
    ''' Scaled like the other images when it sits on a button or picture: at 120 DPI each side
    ''' becomes 16 × 1.25 = 20 pixels.
    ''' </summary>
    Public ReadOnly Property FolderImage As Bitmap
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Public ReadOnly Property activate_screenshot As Bitmap
        Get
            Return New Bitmap(343, 213)
        End Get
    End Property

    Public ReadOnly Property ActivationScreen_Header As Bitmap
        Get
            Return New Bitmap(240, 48)
        End Get
    End Property

    Public ReadOnly Property Logo2 As Bitmap
        Get
            Return New Bitmap(96, 96)
        End Get
    End Property

    Public ReadOnly Property ActivationCompleted As Bitmap
        Get
            Return New Bitmap(96, 96)
        End Get
    End Property

    Public ReadOnly Property aka As Bitmap
        Get
            Return New Bitmap(48, 48)
        End Get
    End Property

End Module
