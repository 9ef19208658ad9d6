Public NotInheritable Class RecordTable
    Public Records As List(Of Record)
    Private offsetAdd As Integer

    Public Sub New(ByVal offset As Integer)
        Records = New List(Of Record)
        Me.offsetAdd = 0
    End Sub

    Public Sub New()
        Records = New List(Of Record)
        Me.offsetAdd = 0
    End Sub

    ''' <summary>
    ''' Record is a value type, so entries read from Records are copies; change one by reassigning
    ''' it.
    ''' </summary>
    Public Structure Record
        Public Id As Integer
        Public Name As String
        Public Level As Integer
        Public Hp As Integer
        Public Mp As Integer
        Public Attack As Integer
        Public Defense As Integer
    End Structure

End Class
