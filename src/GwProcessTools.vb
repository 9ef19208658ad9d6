''' <summary>
''' Attaches to the game's process (Gw) and reads and writes its memory through kernel32's
''' process-memory functions. With no game running every read gives 0 and every write is lost.
''' </summary>
Public Class GwProcessTools

#Region "kernel32"
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Boolean, ByVal dwProcessId As Integer) As IntPtr
    Private Declare Function ReadProcessMemory Lib "kernel32" (ByVal hProcess As IntPtr, ByVal lpBaseAddress As Integer, ByVal lpBuffer() As Byte, ByVal nSize As Integer, ByRef lpNumberOfBytesRead As Integer) As Boolean
    Private Declare Function WriteProcessMemory Lib "kernel32" (ByVal hProcess As IntPtr, ByVal lpBaseAddress As Integer, ByVal lpBuffer() As Byte, ByVal nSize As Integer, ByRef lpNumberOfBytesWritten As Integer) As Boolean
    Private Declare Function VirtualAllocEx Lib "kernel32" (ByVal hProcess As IntPtr, ByVal lpAddress As Integer, ByVal dwSize As Integer, ByVal flAllocationType As Integer, ByVal flProtect As Integer) As Integer
    Private Declare Function VirtualFreeEx Lib "kernel32" (ByVal hProcess As IntPtr, ByVal lpAddress As Integer, ByVal dwSize As Integer, ByVal dwFreeType As Integer) As Boolean

    Const PROCESS_ALL_ACCESS As Integer = &H1F0FFF
    Const MEM_COMMIT As Integer = &H1000
    Const MEM_RESERVE As Integer = &H2000
    Const MEM_RELEASE As Integer = &H8000
    Const PAGE_EXECUTE_READWRITE As Integer = &H40
#End Region

#Region "adresses du jeu"
    ''' <summary>
    ''' Where the pointer to the agent table lies; its entries are agent pointers indexed by agent id.
    ''' </summary>
    Public Const addrAgentTabPtr As Integer = &H4A21C8
    ''' <summary>
    ''' The engine location whose preceding byte is a ret (&amp;HC3), where Layout hooks its routine.
    ''' </summary>
    Public Const EngineLoc As Integer = &H416C21
    ''' <summary>
    ''' The game's display call, which the routine hands a pending request.
    ''' </summary>
    Public Const DisplayLoc As Integer = &H42B5F0
    Const addrMyId As Integer = &H4A21E0
    Const addrInfosJoueursTabPtr As Integer = &H4A2204
#End Region

    Dim hProcess As IntPtr

    Public Sub New()
        Dim gw() As Process = Process.GetProcessesByName("Gw")
        If gw.Length > 0 Then hProcess = OpenProcess(PROCESS_ALL_ACCESS, False, gw(0).Id)
    End Sub

#Region "read"

    Private Function ReadMem(ByVal address As Integer, ByVal size As Integer) As Byte()
        Dim buffer(size - 1) As Byte
        ReadProcessMemory(hProcess, address, buffer, size, 0)
        Return buffer
    End Function

    Public Function ReadInt8(ByVal address As Integer) As Byte
        Return ReadMem(address, 1)(0)
    End Function

    Public Function ReadInt16(ByVal address As Integer) As Short
        Return BitConverter.ToInt16(ReadMem(address, 2), 0)
    End Function

    Public Function ReadInt32(ByVal address As Integer) As Integer
        Return BitConverter.ToInt32(ReadMem(address, 4), 0)
    End Function

    Public Function ReadSingle32(ByVal address As Integer) As Single
        Return BitConverter.ToSingle(ReadMem(address, 4), 0)
    End Function

    Public Function ReadDouble(ByVal address As Integer) As Double
        Return BitConverter.ToDouble(ReadMem(address, 8), 0)
    End Function

    ''' <summary>
    ''' The bytes from address up to the first 0, as UTF-8 text.
    ''' </summary>
    Public Function ReadNullString(ByVal address As Integer) As String
        Dim bytes As New List(Of Byte)
        Dim b As Byte = ReadInt8(address)
        While b <> 0
            bytes.Add(b)
            b = ReadInt8(address + bytes.Count)
        End While
        Return System.Text.Encoding.UTF8.GetString(bytes.ToArray())
    End Function

    ''' <summary>
    ''' True when the Int32 at address points at memory of the game that can be read.
    ''' </summary>
    Public Function isPtr(ByVal address As Integer) As Boolean
        Dim buffer(0) As Byte
        Return ReadProcessMemory(hProcess, ReadInt32(address), buffer, 1, 0)
    End Function

#End Region

#Region "write"

    Public Sub WriteBytes(ByVal address As Integer, ByVal bytes() As Byte)
        WriteProcessMemory(hProcess, address, bytes, bytes.Length, 0)
    End Sub

    Public Sub WriteInt8(ByVal address As Integer, ByVal value As Byte)
        WriteBytes(address, New Byte() {value})
    End Sub

    Public Sub WriteInt32(ByVal address As Integer, ByVal value As Integer)
        WriteBytes(address, BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteSingle32(ByVal address As Integer, ByVal value As Single)
        WriteBytes(address, BitConverter.GetBytes(value))
    End Sub

#End Region

#Region "memory blocks"

    ''' <summary>
    ''' Reserves size bytes inside the game, at address or wherever it fits when address is 0, and
    ''' returns where they lie (0 when nothing could be reserved).
    ''' </summary>
    Public Function AllocMem(ByVal address As Integer, ByVal size As Integer) As Integer
        Return VirtualAllocEx(hProcess, address, size, MEM_COMMIT Or MEM_RESERVE, PAGE_EXECUTE_READWRITE)
    End Function

    ''' <summary>
    ''' Frees the whole block that AllocMem reserved at address; size must be 0.
    ''' </summary>
    Public Sub FreeMem(ByVal address As Integer, ByVal size As Integer)
        VirtualFreeEx(hProcess, address, size, MEM_RELEASE)
    End Sub

#End Region

#Region "game"

    ''' <summary>
    ''' The player's agent id.
    ''' </summary>
    Public Function GetMyId() As Integer
        Return ReadInt32(addrMyId)
    End Function

    ''' <summary>
    ''' The first entry of the player table: 76-byte entries, agent id at +0, pointer to the name at
    ''' +40, and at +72 a flag &amp;H40, &amp;H80 or &amp;H100 while entries last.
    ''' </summary>
    Public Function getaddrInfosJoueursTab() As Integer
        Return ReadInt32(addrInfosJoueursTabPtr)
    End Function

#End Region

End Class
