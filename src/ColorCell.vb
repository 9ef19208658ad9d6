''' <summary>
''' A colour cell of Form1: a Panel that paints Image over its background, FillColor filling that
''' image with one colour.
''' </summary>
Public Class ColorCell
    Inherits Panel

    Dim img As Image
    Dim fill As Color

    Public Property Image() As Image
        Get
            Return img
        End Get
        Set(ByVal value As Image)
            img = value
            Invalidate()
        End Set
    End Property

    Public Property FillColor() As Color
        Get
            Return fill
        End Get
        Set(ByVal value As Color)
            fill = value
            Using g As Graphics = Graphics.FromImage(img)
                g.Clear(value)
            End Using
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If img IsNot Nothing Then e.Graphics.DrawImage(img, 0, 0)
    End Sub

End Class
