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
        Public Slot As Integer
        Public Kind As Integer
    End Structure

    ''' <summary>
    ''' The data file beside the exe: one record a line, "profession;Id;Level;Slot;Kind;Name".
    ''' </summary>
    Const fileName As String = "Armures.txt"

    ''' <summary>
    ''' The records of one profession, in the order of the data file.
    ''' </summary>
    Private Function ReadProfession(ByVal prof As Integer) As List(Of Record)
        Dim list As New List(Of Record)
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, fileName))
            Dim f() As String = line.Split(";"c)
            If CInt(f(0)) = prof Then
                Dim r As New Record
                r.Id = CInt(f(1))
                r.Level = CInt(f(2))
                r.Slot = CInt(f(3))
                r.Kind = CInt(f(4))
                r.Name = f(5)
                list.Add(r)
            End If
        Next
        Return list
    End Function

    ''' <summary>
    ''' Fills Records with the pieces of profession prof.
    ''' </summary>
    Public Sub LoadProfession(ByVal prof As Integer)
        Records.AddRange(ReadProfession(prof))
    End Sub

    ''' <summary>
    ''' The occurrence-th record (1 for the first) of profession prof named name, or an empty Record
    ''' (Slot 0) when there is none.
    ''' </summary>
    Public Function FindRecord(ByVal name As String, ByVal occurrence As Integer, ByVal prof As Integer) As Record
        For Each r As Record In ReadProfession(prof)
            If r.Name = name Then
                occurrence -= 1
                If occurrence = 0 Then Return r
            End If
        Next
        Return New Record
    End Function

End Class
