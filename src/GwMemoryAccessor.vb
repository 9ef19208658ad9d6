''' <summary>
''' Passes every memory read and write at an integer offset to the ProcessTools object of the
''' default Form1 instance, so callers need no handle of their own. Each method hands its offset
''' over unchanged, except ReadIntAdvance, which moves it first.
''' </summary>
Public NotInheritable Class GwMemoryAccessor

    Public Sub WriteBytes(ByVal offset As Integer, ByVal data As Byte())
        My.Forms.Form1.ProcessTools.WriteBytes(offset, data)
    End Sub

    Public Sub WriteFloat(ByVal offset As Integer, ByVal value As Single)
        My.Forms.Form1.ProcessTools.WriteSingle32(offset, value)
    End Sub

    Public Sub WriteByte(ByVal offset As Integer, ByVal value As Byte)
        My.Forms.Form1.ProcessTools.WriteInt8(offset, value)
    End Sub

    Public Sub WriteInt(ByVal offset As Integer, ByVal value As Integer)
        My.Forms.Form1.ProcessTools.WriteInt32(offset, value)
    End Sub

    Public Function ReadFloat(ByVal offset As Integer) As Single
        Return My.Forms.Form1.ProcessTools.ReadSingle32(offset)
    End Function

    Public Function ReadDouble(ByVal offset As Integer) As Double
        Return My.Forms.Form1.ProcessTools.ReadDouble(offset)
    End Function

    Public Function ReadInt(ByVal offset As Integer) As Integer
        Return My.Forms.Form1.ProcessTools.ReadInt32(offset)
    End Function

    ''' <summary>
    ''' The result is returned as Integer, so callers get the 16-bit read widened; ReadByte does the
    ''' same for 8 bits.
    ''' </summary>
    Public Function ReadShort(ByVal offset As Integer) As Integer
        Return My.Forms.Form1.ProcessTools.ReadInt16(offset)
    End Function

    Public Function ReadByte(ByVal offset As Integer) As Integer
        Return My.Forms.Form1.ProcessTools.ReadInt8(offset)
    End Function

    Public Function ReadString(ByVal offset As Integer) As String
        Return My.Forms.Form1.ProcessTools.ReadNullString(offset)
    End Function

    Public Function IsPointer(ByVal offset As Integer) As Boolean
        Return My.Forms.Form1.ProcessTools.isPtr(offset)
    End Function

    ''' <summary>
    ''' The offset is advanced by 4 before the read, and the caller's variable keeps the new value.
    ''' For example, 100 becomes 104 and the int at 104 is returned. The value comes back boxed as
    ''' Object.
    ''' </summary>
    Public Function ReadIntAdvance(ByRef offset As Integer) As Object
        offset = offset + 4
        Return My.Forms.Form1.ProcessTools.ReadInt32(offset)
    End Function

End Class
