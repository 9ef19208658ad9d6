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
    Dim mem As New GwMemoryAccessor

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

    ''' <summary>
    ''' Writes at ero the routine that the engine hook runs, then the hook itself: the ret at
    ''' EngineLoc-1 becomes a jump to the routine, which ends with that ret. When a request is
    ''' pending (the byte at addr + 5), the routine calls the game's display call with the player id
    ''' (addr), the slot (the byte at addr + 4) and that slot's field (h + 4 * slot), then clears it.
    ''' </summary>
    Public Sub Install()
        Dim routine() As Byte = {
            &H80, &H3D, 0, 0, 0, 0, 0,       ' cmp byte ptr [addr+5], 0
            &H74, 41,                        ' je fin
            &H60,                            ' pushad
            &H8B, &HEC,                      ' mov ebp, esp
            &HF, &HB6, &H5, 0, 0, 0, 0,      ' movzx eax, byte ptr [addr+4]
            &HFF, &H34, &H85, 0, 0, 0, 0,    ' push dword ptr [h+eax*4]
            &H50,                            ' push eax
            &HFF, &H35, 0, 0, 0, 0,          ' push dword ptr [addr]
            &HB8, 0, 0, 0, 0,                ' mov eax, DisplayLoc
            &HFF, &HD0,                      ' call eax
            &H8B, &HE5,                      ' mov esp, ebp
            &HC6, &H5, 0, 0, 0, 0, 0,        ' mov byte ptr [addr+5], 0
            &H61,                            ' popad
            &HC3}                            ' fin: ret
        BitConverter.GetBytes(addr + 5).CopyTo(routine, 2)
        BitConverter.GetBytes(addr + 4).CopyTo(routine, 15)
        BitConverter.GetBytes(h).CopyTo(routine, 22)
        BitConverter.GetBytes(addr).CopyTo(routine, 29)
        BitConverter.GetBytes(GwProcessTools.DisplayLoc).CopyTo(routine, 34)
        BitConverter.GetBytes(addr + 5).CopyTo(routine, 44)
        mem.WriteBytes(ero, routine)

        Dim hook(4) As Byte
        hook(0) = &HE9  ' jmp ero
        BitConverter.GetBytes(ero - (GwProcessTools.EngineLoc - 1 + 5)).CopyTo(hook, 1)
        mem.WriteBytes(GwProcessTools.EngineLoc - 1, hook)
    End Sub

    ''' <summary>
    ''' Puts one display request into the data area: the player id at addr, the slot at addr + 4,
    ''' the dye word and the level in the slot's field, then marks it pending at addr + 5.
    ''' </summary>
    Public Sub ShowPart(ByVal dye As Integer, ByVal playerId As Integer, ByVal slot As Integer, ByVal level As Integer)
        mem.WriteInt(addr, playerId)
        mem.WriteByte(addr + 4, slot)
        mem.WriteInt(h + 4 * slot, (dye And &HFFFF) Or (level << 16))
        mem.WriteByte(addr + 5, 1)
    End Sub

End Class
