Public NotInheritable Class Layout
    Dim ero As Integer
    Dim addr As Integer
    Dim h As Integer

    Dim head As Integer
    Dim body As Integer
    Dim legs As Integer
    Dim hands As Integer
    Dim boots As Integer
    Dim arms As Integer
    Dim count As Integer
    Dim extra1 As Integer
    Dim extra2 As Integer
    Dim extra3 As Integer
    Dim extra4 As Integer
    Dim extra5 As Integer
    Dim extra6 As Integer
    Dim extra7 As Integer
    Dim extra8 As Integer
    Dim extra9 As Integer

    ''' <summary>
    ''' Slot addresses sit 4 bytes apart after h. For ero = &amp;H1000: h is &amp;H1106, head
    ''' &amp;H110A, arms &amp;H111E.
    ''' </summary>
    Public Sub New(ByVal ero As Integer)
        Me.ero = ero
        addr = Me.ero + &H100
        h = addr + 6
        head = h + 4
        body = h + 8
        legs = h + 12
        hands = h + 16
        boots = h + 20
        arms = h + 24
    End Sub

End Class
