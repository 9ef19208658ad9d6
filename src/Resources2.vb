''' <summary>
''' The forms' resource module. Its art is missing: both images are blank placeholders.
''' </summary>
Friend Module Resources2

    ''' <summary>
    ''' The "no dye" picture that accCol puts on a cell whose dye is 0.
    ''' </summary>
    Friend ReadOnly Property NoDyeImage() As Bitmap
        Get
            Return New Bitmap(22, 22)
        End Get
    End Property

    ''' <summary>
    ''' The palette's "no dye" swatch.
    ''' </summary>
    Friend ReadOnly Property tst() As Bitmap
        Get
            Return New Bitmap(22, 22)
        End Get
    End Property

End Module
