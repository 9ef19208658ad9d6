''' <summary>
''' Mirrors the appearance of the own agent's five equipment slots, held in another process's
''' memory, onto twenty color cells and five part lists, and writes choices back. A timer polls
''' through GwProcessTools: each slot's 16-bit color word is split into four 4-bit values that
''' accCol paints, and a change of the profession byte relabels the form and rebuilds the part lists
''' from a RecordTable. Choosing a part writes its id and level into the slot and asks the Layout,
''' created at load over a block allocated in the target process, to redraw it. Clicking a cell
''' stores the slot's color-word address and value index in the public active fields and opens
''' DressUpForm over the cell. The block is freed when the form is disposed.
''' </summary>
Public Class Form1

#Region "declarations"
    ''' <summary>
    ''' Reads and writes the target process memory; every slot address below is recomputed through
    ''' it on each call, so nothing is cached between ticks.
    ''' </summary>
    Public ProcessTools As New GwProcessTools
    ''' <summary>
    ''' Records for the current profession; loadListArm replaces it and setA searches it, so setA
    ''' sees whichever list was loaded last.
    ''' </summary>
    Dim armures As RecordTable
    ''' <summary>
    ''' Block of 1000 bytes allocated in the target process at load, handed to Layout, and freed on
    ''' dispose.
    ''' </summary>
    Dim targetAddr As Integer = 0
    ''' <summary>
    ''' Last profession value seen by the timer; it starts at 0, so a character already loaded
    ''' counts as a change on the first tick.
    ''' </summary>
    Dim oldprof As Integer = 0
    ''' <summary>
    ''' Cache for getMyStr: while it equals GetMyId, the name table is not scanned again.
    ''' </summary>
    Dim id As Integer
    ''' <summary>
    ''' True while a character with a nonzero profession is loaded and the controls are unlocked.
    ''' </summary>
    Dim unlocked As Boolean = False
    ''' <summary>
    ''' State of the last clicked color cell, set by cliqueBox: the cell itself, its slot's
    ''' color-word address, which 4-bit value (0 to 3) of that word it shows, and the slot number 1
    ''' to 5.
    ''' </summary>
    Public activeBox As New Panel
    Public activeAddr, activeNCol, activePosItem As Integer
    ''' <summary>
    ''' Created in Form1_Load over targetAddr; accDisp calls ShowPart on it, so it must exist before
    ''' any part is chosen.
    ''' </summary>
    Dim display As Layout
#End Region

#Region "main loop"

    ''' <summary>
    ''' Repaints all twenty cells from the five color words on every tick, then reacts to profession
    ''' changes. proffChanged runs before unlock, so on the tick a profession first appears, unlock
    ''' enables all five part combos, including any that loadListArm left disabled for being empty.
    ''' </summary>
    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        set1color(ProcessTools.ReadInt16(getAddr1))
        set2color(ProcessTools.ReadInt16(getAddr2))
        set3color(ProcessTools.ReadInt16(getAddr3))
        set4color(ProcessTools.ReadInt16(getAddr4))
        set5color(ProcessTools.ReadInt16(getAddr5))

        If Not oldprof = getProf Then
            oldprof = getProf
            proffChanged()
        End If

        ' The unlocked flag makes unlock and lock fire once per transition between no profession
        ' (0) and a profession, rather than on every tick.
        If unlocked = False Then
            If Not getProf = 0 Then
                unlocked = True
                unlock()
            End If
        End If
        If unlocked = True Then
            If getProf = 0 Then
                unlocked = False
                lock()
            End If
        End If

    End Sub

#End Region

#Region "lock /unlock"

    ''' <summary>
    ''' Shows the twenty cells and enables the five part combos and the filter; the timer calls it
    ''' when the profession leaves 0.
    ''' </summary>
    Public Sub unlock()
        ColorCell1.Visible = True
        ColorCell2.Visible = True
        ColorCell3.Visible = True
        ColorCell4.Visible = True
        ColorCell5.Visible = True
        ColorCell6.Visible = True
        ColorCell7.Visible = True
        ColorCell8.Visible = True
        ColorCell9.Visible = True
        ColorCell10.Visible = True
        ColorCell11.Visible = True
        ColorCell12.Visible = True
        ColorCell13.Visible = True
        ColorCell14.Visible = True
        ColorCell15.Visible = True
        ColorCell16.Visible = True
        ColorCell17.Visible = True
        ColorCell18.Visible = True
        ColorCell19.Visible = True
        ColorCell20.Visible = True

        PartComboBox1.Enabled = True
        PartComboBox2.Enabled = True
        PartComboBox3.Enabled = True
        PartComboBox4.Enabled = True
        PartComboBox5.Enabled = True
        FilterComboBox.Enabled = True

    End Sub

    ''' <summary>
    ''' Reverse of unlock. It sets the label to a space after proffChanged has already emptied it
    ''' for profession 0 on the same tick.
    ''' </summary>
    Public Sub lock()
        ProfessionLabel.Text = " "

        ColorCell1.Visible = False
        ColorCell2.Visible = False
        ColorCell3.Visible = False
        ColorCell4.Visible = False
        ColorCell5.Visible = False
        ColorCell6.Visible = False
        ColorCell7.Visible = False
        ColorCell8.Visible = False
        ColorCell9.Visible = False
        ColorCell10.Visible = False
        ColorCell11.Visible = False
        ColorCell12.Visible = False
        ColorCell13.Visible = False
        ColorCell14.Visible = False
        ColorCell15.Visible = False
        ColorCell16.Visible = False
        ColorCell17.Visible = False
        ColorCell18.Visible = False
        ColorCell19.Visible = False
        ColorCell20.Visible = False

        PartComboBox1.Enabled = False
        PartComboBox2.Enabled = False
        PartComboBox3.Enabled = False
        PartComboBox4.Enabled = False
        PartComboBox5.Enabled = False
        FilterComboBox.Enabled = False

    End Sub

#End Region

#Region "profession"

    ''' <summary>
    ''' Builds the label from oldprof, so oldprof must be updated first, as the timer does. It then
    ''' rebuilds the part lists for the new profession. Values outside 0 to 10 leave the label
    ''' unchanged but still reload the lists.
    ''' </summary>
    Public Sub proffChanged()
        Select Case oldprof
            Case 0
                ProfessionLabel.Text = String.Empty
            Case 1
                ProfessionLabel.Text = "Guerrier : " & getMyStr() & " ."
            Case 2
                ProfessionLabel.Text = "Rodeur : " & getMyStr() & " ."
            Case 3
                ProfessionLabel.Text = "Devo : " & getMyStr() & " ."
            Case 4
                ProfessionLabel.Text = "Necro : " & getMyStr() & " ."
            Case 5
                ProfessionLabel.Text = "Elem : " & getMyStr() & " ."
            Case 6
                ProfessionLabel.Text = "Mesmer : " & getMyStr() & " ."
            Case 7
                ProfessionLabel.Text = "Envouteur : " & getMyStr() & " ."
            Case 8
                ProfessionLabel.Text = "Rangement : " & getMyStr() & " ."
            Case 9
                ProfessionLabel.Text = "Assassin : " & getMyStr() & " ."
            Case 10
                ProfessionLabel.Text = "Derviche : " & getMyStr() & " ."
        End Select
        loadListArm()
    End Sub

    ''' <summary>
    ''' Redraws one slot (1 to 5) through Layout only when its color word is nonzero. It passes the
    ''' color word, the own id, the slot number and the byte just before the color word, which is
    ''' where setA writes the level. Any other slot number does nothing.
    ''' </summary>
    Public Sub accDisp(ByVal piece As Integer)
        Select Case piece
            Case 1
                ' An Int16 used as a condition is True when it is nonzero.
                If ProcessTools.ReadInt16(getAddr1) Then _
                    display.ShowPart(ProcessTools.ReadInt16(getAddr1), ProcessTools.GetMyId(), 1, ProcessTools.ReadInt8(getAddr1 - 1))
            Case 2
                If ProcessTools.ReadInt16(getAddr2) Then _
                        display.ShowPart(ProcessTools.ReadInt16(getAddr2), ProcessTools.GetMyId(), 2, ProcessTools.ReadInt8(getAddr2 - 1))
            Case 3
                If ProcessTools.ReadInt16(getAddr3) Then _
                    display.ShowPart(ProcessTools.ReadInt16(getAddr3), ProcessTools.GetMyId(), 3, ProcessTools.ReadInt8(getAddr3 - 1))
            Case 4
                If ProcessTools.ReadInt16(getAddr4) Then _
                    display.ShowPart(ProcessTools.ReadInt16(getAddr4), ProcessTools.GetMyId(), 4, ProcessTools.ReadInt8(getAddr4 - 1))
            Case 5
                If ProcessTools.ReadInt16(getAddr5) Then _
                    display.ShowPart(ProcessTools.ReadInt16(getAddr5), ProcessTools.GetMyId(), 5, ProcessTools.ReadInt8(getAddr5 - 1))
        End Select
    End Sub

#End Region

#Region "gets"

    ''' <summary>
    ''' Returns the own name by walking a table of 76-byte entries from getaddrInfosJoueursTab while
    ''' the Int32 at offset 72 equals &amp;H40, &amp;H80 or &amp;H100. An entry whose first Int32
    ''' equals GetMyId supplies the name from the string pointed to at offset 40. No scan runs when
    ''' GetMyId is 0 or equals the cached id, and the result is then empty.
    ''' </summary>
    Function getMyStr() As String
        Dim addr As Integer
        addr = ProcessTools.getaddrInfosJoueursTab()
        Dim name As String = String.Empty
        If Not ProcessTools.GetMyId = id And Not ProcessTools.GetMyId = 0 Then
            While ProcessTools.ReadInt32(addr + 72) = &H40 Or ProcessTools.ReadInt32(addr + 72) = &H80 Or ProcessTools.ReadInt32(addr + 72) = &H100
                If ProcessTools.GetMyId = ProcessTools.ReadInt32(addr) Then
                    name = ProcessTools.ReadNullString(ProcessTools.ReadInt32(addr + 40))
                    ' Caches the first Int32 of the agent table in id, which the skip test above
                    ' compares against.
                    id = ProcessTools.ReadInt32(ProcessTools.ReadInt32(ProcessTools.addrAgentTabPtr))
                End If
                addr += 76
            End While
        End If
        getMyStr = name
    End Function

    ''' <summary>
    ''' Own agent record address: the agent table is an array of 4-byte pointers indexed by GetMyId.
    ''' For id 3, it reads the pointer at table base + 12.
    ''' </summary>
    Function getMyA_Addr() As Integer
        getMyA_Addr = ProcessTools.ReadInt32(ProcessTools.ReadInt32(ProcessTools.addrAgentTabPtr) + (4 * ProcessTools.GetMyId()))
    End Function

    ''' <summary>
    ''' Follows two pointers from offset 252 of the agent record to the base from which the five
    ''' slot addresses are computed.
    ''' </summary>
    Function getMyIA_Addr() As Integer
        getMyIA_Addr = ProcessTools.ReadInt32(ProcessTools.ReadInt32(getMyA_Addr() + 252))
    End Function

    ''' <summary>
    ''' Each slot starts at base + 36 + 4*k; slot 1 uses k = 16, so it starts at base + 100. By k =
    ''' 8, 12, 16, 20, 24, the order in memory is slots 2, 4, 1, 5, 3.
    ''' </summary>
    Function getMyIA1_Addr() As Integer
        getMyIA1_Addr = getMyIA_Addr() + 36 + (16 * 4)
    End Function

    Function getMyIA2_Addr() As Integer
        getMyIA2_Addr = getMyIA_Addr() + 36 + (8 * 4)
    End Function

    Function getMyIA3_Addr() As Integer
        getMyIA3_Addr = getMyIA_Addr() + 36 + (24 * 4)
    End Function

    Function getMyIA4_Addr() As Integer
        getMyIA4_Addr = getMyIA_Addr() + 36 + (12 * 4)
    End Function

    Function getMyIA5_Addr() As Integer
        getMyIA5_Addr = getMyIA_Addr() + 36 + (20 * 4)
    End Function

    ''' <summary>
    ''' Color word of a slot, 6 bytes past the slot start; for slot 1 this is base + 106. setA
    ''' writes the level byte one address lower (base + 105) and the Int32 id at the slot start.
    ''' </summary>
    Function getAddr1() As Integer
        getAddr1 = getMyIA1_Addr() + 6
    End Function

    Function getAddr2() As Integer
        getAddr2 = getMyIA2_Addr() + 6
    End Function

    Function getAddr3() As Integer
        getAddr3 = getMyIA3_Addr() + 6
    End Function

    Function getAddr4() As Integer
        getAddr4 = getMyIA4_Addr() + 6
    End Function

    Function getAddr5() As Integer
        getAddr5 = getMyIA5_Addr() + 6
    End Function

    ''' <summary>
    ''' Slot start addresses, where setA writes the part id.
    ''' </summary>
    Function getAddrA1() As Integer
        getAddrA1 = getMyIA1_Addr()
    End Function

    Function getAddrA2() As Integer
        getAddrA2 = getMyIA2_Addr()
    End Function

    Function getAddrA3() As Integer
        getAddrA3 = getMyIA3_Addr()
    End Function

    Function getAddrA4() As Integer
        getAddrA4 = getMyIA4_Addr()
    End Function

    Function getAddrA5() As Integer
        getAddrA5 = getMyIA5_Addr()
    End Function

    ''' <summary>
    ''' Profession is the byte at offset 266 of the own agent record; 0 keeps the form locked.
    ''' </summary>
    Function getProf() As Integer
        getProf = ProcessTools.ReadInt8(getMyA_Addr() + 264 + 2)
    End Function

#End Region

#Region "clique souris"

    ''' <summary>
    ''' Each cell passes its slot's color-word address, the 4-bit index it displays and the slot
    ''' number. Slot 1's cells 1 to 4 hold indexes 0 to 3; the other slots run 3 down to 0, matching
    ''' the order in which set2color to set5color paint them.
    ''' </summary>
    Private Sub ColorCell1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell1.MouseDown
        cliqueBox(sender, getAddr1, 0, 1)
    End Sub

    Private Sub ColorCell2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell2.MouseDown
        cliqueBox(sender, getAddr1, 1, 1)
    End Sub

    Private Sub ColorCell3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell3.MouseDown
        cliqueBox(sender, getAddr1, 2, 1)
    End Sub

    Private Sub ColorCell4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell4.MouseDown
        cliqueBox(sender, getAddr1, 3, 1)
    End Sub

    Private Sub ColorCell5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell5.MouseDown
        cliqueBox(sender, getAddr2, 3, 2)
    End Sub

    Private Sub ColorCell6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell6.MouseDown
        cliqueBox(sender, getAddr2, 2, 2)
    End Sub

    Private Sub ColorCell7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell7.MouseDown
        cliqueBox(sender, getAddr2, 1, 2)
    End Sub

    Private Sub ColorCell8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell8.MouseDown
        cliqueBox(sender, getAddr2, 0, 2)
    End Sub

    Private Sub ColorCell9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell9.MouseDown
        cliqueBox(sender, getAddr3, 3, 3)
    End Sub

    Private Sub ColorCell10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell10.MouseDown
        cliqueBox(sender, getAddr3, 2, 3)
    End Sub

    Private Sub ColorCell11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell11.MouseDown
        cliqueBox(sender, getAddr3, 1, 3)
    End Sub

    Private Sub ColorCell12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell12.MouseDown
        cliqueBox(sender, getAddr3, 0, 3)
    End Sub

    Private Sub ColorCell13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell13.MouseDown
        cliqueBox(sender, getAddr4, 3, 4)
    End Sub

    Private Sub ColorCell14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell14.MouseDown
        cliqueBox(sender, getAddr4, 2, 4)
    End Sub

    Private Sub ColorCell15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell15.MouseDown
        cliqueBox(sender, getAddr4, 1, 4)
    End Sub

    Private Sub ColorCell16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell16.MouseDown
        cliqueBox(sender, getAddr4, 0, 4)
    End Sub

    Private Sub ColorCell17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell17.MouseDown
        cliqueBox(sender, getAddr5, 3, 5)
    End Sub

    Private Sub ColorCell18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell18.MouseDown
        cliqueBox(sender, getAddr5, 2, 5)
    End Sub

    Private Sub ColorCell19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell19.MouseDown
        cliqueBox(sender, getAddr5, 1, 5)
    End Sub

    Private Sub ColorCell20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColorCell20.MouseDown
        cliqueBox(sender, getAddr5, 0, 5)
    End Sub

    ''' <summary>
    ''' Records the clicked cell's context in the active fields, then opens DressUpForm at the
    ''' cell's location offset by this form's location. The form is hidden first, and its position
    ''' is assigned again after Show, so that last assignment decides where it appears.
    ''' </summary>
    Public Sub cliqueBox(ByVal sender As Object, ByVal addr As Integer, ByVal nCol As Integer, ByVal posItem As Integer)
        'renvoit l'adresse de l'armure + la couleur de l'armure selectionnée
        activeBox = sender
        activeAddr = addr
        activeNCol = nCol
        activePosItem = posItem
        My.Forms.DressUpForm.Visible = False
        My.Forms.DressUpForm.Left = sender.Location.X + Location.X
        My.Forms.DressUpForm.Top = sender.Location.Y + Location.Y
        My.Forms.DressUpForm.Show()
        My.Forms.DressUpForm.Left = sender.Location.X + Location.X
        My.Forms.DressUpForm.Top = sender.Location.Y + Location.Y
        My.Forms.DressUpForm.Visible = True
    End Sub

#End Region

#Region "sets"

#Region "sets1color/sets1col"

    ''' <summary>
    ''' Splits a color word into four 4-bit values and paints cells 1 to 4 lowest first. For
    ''' &amp;H5A30 the values are 0, 3, 10, 5, so cell 1 gets 0, cell 2 gets 3, cell 3 gets 10 and
    ''' cell 4 gets 5. The return value is always 0.
    ''' </summary>
    Function set1color(ByVal c As Integer) As Integer
        Dim tabColor(3) As Byte
        tabColor(3) = (c And &HF000) >> 12
        tabColor(2) = (c And &HF00) >> 8
        tabColor(1) = (c And &HF0) >> 4
        tabColor(0) = (c And &HF)

        accCol(ColorCell1, tabColor(0))
        accCol(ColorCell2, tabColor(1))
        accCol(ColorCell3, tabColor(2))
        accCol(ColorCell4, tabColor(3))

        Return 0
    End Function

    ''' <summary>
    ''' Same split as set1color but painted highest first: for &amp;H5A30, cell 5 gets 5 and cell 8
    ''' gets 0. That is why cells 5 to 8 pass nCol 3 down to 0.
    ''' </summary>
    Function set2color(ByVal c As Integer) As Integer
        Dim tabColor(3) As Byte
        tabColor(3) = (c And &HF000) >> 12
        tabColor(2) = (c And &HF00) >> 8
        tabColor(1) = (c And &HF0) >> 4
        tabColor(0) = (c And &HF)

        accCol(ColorCell5, tabColor(3))
        accCol(ColorCell6, tabColor(2))
        accCol(ColorCell7, tabColor(1))
        accCol(ColorCell8, tabColor(0))

        Return 0
    End Function

#End Region

    ''' <summary>
    ''' Same pattern as set2color, for cells 9 to 12.
    ''' </summary>
    Function set3color(ByVal c As Integer) As Integer
        Dim tabColor(3) As Byte
        tabColor(3) = (c And &HF000) >> 12
        tabColor(2) = (c And &HF00) >> 8
        tabColor(1) = (c And &HF0) >> 4
        tabColor(0) = (c And &HF)

        accCol(ColorCell9, tabColor(3))
        accCol(ColorCell10, tabColor(2))
        accCol(ColorCell11, tabColor(1))
        accCol(ColorCell12, tabColor(0))

        Return 0
    End Function

    ''' <summary>
    ''' Same pattern as set2color, for cells 13 to 16.
    ''' </summary>
    Function set4color(ByVal c As Integer) As Integer
        Dim tabColor(3) As Byte
        tabColor(3) = (c And &HF000) >> 12
        tabColor(2) = (c And &HF00) >> 8
        tabColor(1) = (c And &HF0) >> 4
        tabColor(0) = (c And &HF)

        accCol(ColorCell13, tabColor(3))
        accCol(ColorCell14, tabColor(2))
        accCol(ColorCell15, tabColor(1))
        accCol(ColorCell16, tabColor(0))

        Return 0
    End Function

    ''' <summary>
    ''' Same pattern as set2color, for cells 17 to 20.
    ''' </summary>
    Function set5color(ByVal c As Integer) As Integer
        Dim tabColor(3) As Byte
        tabColor(3) = (c And &HF000) >> 12
        tabColor(2) = (c And &HF00) >> 8
        tabColor(1) = (c And &HF0) >> 4
        tabColor(0) = (c And &HF)

        accCol(ColorCell17, tabColor(3))
        accCol(ColorCell18, tabColor(2))
        accCol(ColorCell19, tabColor(1))
        accCol(ColorCell20, tabColor(0))

        Return 0
    End Function

#End Region

#Region "accCol"

    ''' <summary>
    ''' Paints one cell for a 4-bit value. Tag holds the last value painted, so the redraw happens
    ''' only when the value changes, even though the timer calls this twenty times per tick. Value 0
    ''' shows BackgroundPanel's background image; values 1, 14 and 15 from the set functions fall to
    ''' Case Else.
    ''' </summary>
    Public Sub accCol(ByVal sender As Object, ByVal col As Integer)
        If sender.Tag <> col Then
            sender.Tag = col
            sender.Image = New Bitmap(CType(sender, Panel).Width, CType(sender, Panel).Height)
            Select Case col
                Case 0
                    sender.BackgroundImage = BackgroundPanel.BackgroundImage
                Case 2
                    sender.FillColor = Color.Blue
                Case 3
                    sender.FillColor = Color.FromArgb(0, 192, 0)
                Case 4
                    sender.FillColor = Color.Purple
                Case 5
                    sender.FillColor = Color.Red
                Case 6
                    sender.FillColor = Color.Yellow
                Case 7
                    sender.FillColor = Color.FromArgb(128, 64, 0)
                Case 8
                    sender.FillColor = Color.Orange
                Case 9
                    sender.FillColor = Color.Silver
                Case 10
                    sender.FillColor = Color.Black
                Case 11
                    sender.FillColor = Color.Gray
                Case 12
                    sender.FillColor = Color.White
                Case 13
                    sender.FillColor = Color.Violet
                Case Else
                    sender.FillColor = Color.Turquoise
            End Select
        End If
    End Sub

#End Region

#Region "loadListArm"

    ''' <summary>
    ''' Rebuilds the five part combos from a new RecordTable loaded for the live profession, keeping
    ''' records whose Kind passes the filter and placing each by its Slot, 1 to 5.
    ''' </summary>
    Public Sub loadListArm()
        armures = New RecordTable
        armures.LoadProfession(getProf)

        PartComboBox1.Items.Clear()
        PartComboBox2.Items.Clear()
        PartComboBox3.Items.Clear()
        PartComboBox4.Items.Clear()
        PartComboBox5.Items.Clear()

        Dim piece As RecordTable.Record
        Dim filterKind As Integer
        ' A filter text matching none of these leaves filterKind at its default 0, which behaves
        ' like "All".
        Select Case FilterComboBox.Text
            Case "All"
                filterKind = 0
            Case "Mouche"
                filterKind = 1
            Case "Bleu"
                filterKind = 2
            Case "Vert"
                filterKind = 3
            Case "Brun"
                filterKind = 4
            Case "Rouge"
                filterKind = 5
        End Select
        For Each piece In armures.Records
            If piece.Slot = 1 Then
                ' Kind 6 is excluded even under "All". Slot chooses which of the five combos
                ' receives the name.
                If (filterKind = piece.Kind Or filterKind = 0) And Not piece.Kind = 6 Then _
                    PartComboBox1.Items.Add(piece.Name)
            End If
            If piece.Slot = 2 Then
                If (filterKind = piece.Kind Or filterKind = 0) And Not piece.Kind = 6 Then _
                    PartComboBox2.Items.Add(piece.Name)
            End If
            If piece.Slot = 3 Then
                If (filterKind = piece.Kind Or filterKind = 0) And Not piece.Kind = 6 Then _
                    PartComboBox3.Items.Add(piece.Name)
            End If
            If piece.Slot = 4 Then
                If (filterKind = piece.Kind Or filterKind = 0) And Not piece.Kind = 6 Then _
                    PartComboBox4.Items.Add(piece.Name)
            End If
            If piece.Slot = 5 Then
                If (filterKind = piece.Kind Or filterKind = 0) And Not piece.Kind = 6 Then _
                    PartComboBox5.Items.Add(piece.Name)
            End If
        Next

        ' A combo with no entries is disabled, so a profession or filter with no parts for a slot
        ' leaves that slot unselectable.
        If PartComboBox1.Items.Count = 0 Then
            PartComboBox1.Enabled = False
        Else
            PartComboBox1.Enabled = True
        End If
        If PartComboBox2.Items.Count = 0 Then
            PartComboBox2.Enabled = False
        Else
            PartComboBox2.Enabled = True
        End If
        If PartComboBox3.Items.Count = 0 Then
            PartComboBox3.Enabled = False
        Else
            PartComboBox3.Enabled = True
        End If
        If PartComboBox4.Items.Count = 0 Then
            PartComboBox4.Enabled = False
        Else
            PartComboBox4.Enabled = True
        End If
        If PartComboBox5.Items.Count = 0 Then
            PartComboBox5.Enabled = False
        Else
            PartComboBox5.Enabled = True
        End If

    End Sub

#End Region

#Region "cleanHead"

    ''' <summary>
    ''' Applies the record found for the text "1"; the slot 1 handler calls this before applying its
    ''' own choice.
    ''' </summary>
    Public Sub cleanHead()
        setA("1")
    End Sub

#End Region

#Region "setA"

    ''' <summary>
    ''' Looks up the named part for the live profession and writes it into its slot: the Int32 id at
    ''' the slot start, the level byte just before the color word and, when the color word is 0, the
    ''' byte 5 into its low byte. A zero word thus becomes value 5 at cell index 0 and 0 elsewhere.
    ''' accDisp then redraws the slot, and the timer repaints the cells on its next tick.
    ''' </summary>
    Public Sub setA(ByVal s As String)
        ' Slot on the found record picks the slot (1 to 5). A record with any other Slot writes
        ' nothing.
        Dim piece As RecordTable.Record = armures.FindRecord(s, 1, getProf)
        If piece.Slot = 1 Then
            ProcessTools.WriteInt32(getAddrA1, piece.Id)
            ProcessTools.WriteInt8(getAddr1 - 1, piece.Level)
            ' Writing one byte changes only the low 8 bits; the high byte is already 0 because the
            ' word read as 0.
            If ProcessTools.ReadInt16(getAddr1) = 0 Then _
                ProcessTools.WriteInt8(getAddr1, 5)
            accDisp(1)

            ' \\\\\\\\\ set type then color /////////
        End If
        If piece.Slot = 2 Then
            ProcessTools.WriteInt32(getAddrA2, piece.Id)
            ProcessTools.WriteInt8(getAddr2 - 1, piece.Level)
            If ProcessTools.ReadInt16(getAddr2) = 0 Then _
                ProcessTools.WriteInt8(getAddr2, 5)
            accDisp(2)
        End If

        If piece.Slot = 3 Then
            ProcessTools.WriteInt32(getAddrA3, piece.Id)
            ProcessTools.WriteInt8(getAddr3 - 1, piece.Level)
            If ProcessTools.ReadInt16(getAddr3) = 0 Then _
                ProcessTools.WriteInt8(getAddr3, 5)
            accDisp(3)
        End If

        If piece.Slot = 4 Then
            ProcessTools.WriteInt32(getAddrA4, piece.Id)
            ProcessTools.WriteInt8(getAddr4 - 1, piece.Level)
            If ProcessTools.ReadInt16(getAddr4) = 0 Then _
                ProcessTools.WriteInt8(getAddr4, 5)
            accDisp(4)
        End If
        If piece.Slot = 5 Then
            ProcessTools.WriteInt32(getAddrA5, piece.Id)
            ProcessTools.WriteInt8(getAddr5 - 1, piece.Level)
            If ProcessTools.ReadInt16(getAddr5) = 0 Then _
                ProcessTools.WriteInt8(getAddr5, 5)
            accDisp(5)
        End If
    End Sub

#End Region

#Region "load form"

    ''' <summary>
    ''' Sets the filter to "All" before the first loadListArm, and allocates the block before Layout
    ''' is created over it, so display exists before any combo choice reaches setA and accDisp.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FilterComboBox.Text = "All"
        armures = New RecordTable
        armures.LoadProfession(getProf)
        targetAddr = ProcessTools.AllocMem(0, 1000)
        display = New Layout(targetAddr)
        loadListArm()
        display.Install()
    End Sub

    ''' <summary>
    ''' On dispose, writes the byte &amp;HC3 one address before EngineLoc in the target process,
    ''' then frees the block allocated in Form1_Load.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ProcessTools.WriteInt8(ProcessTools.EngineLoc - 1, &HC3)
        ProcessTools.FreeMem(targetAddr, 0)
    End Sub

#End Region

#Region "select"

    ''' <summary>
    ''' Each part combo applies its chosen name through setA; the found record's own Slot, not the
    ''' combo, decides where it is written.
    ''' </summary>
    Private Sub PartComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PartComboBox3.SelectedIndexChanged
        setA(sender.Text)
    End Sub

    Private Sub PartComboBox5_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PartComboBox5.SelectedIndexChanged
        setA(sender.Text)
    End Sub

    Private Sub PartComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PartComboBox4.SelectedIndexChanged
        setA(sender.Text)
    End Sub

    Private Sub PartComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PartComboBox2.SelectedIndexChanged
        setA(sender.Text)
    End Sub

    ''' <summary>
    ''' Slot 1 first applies the "1" record through cleanHead, then the chosen part.
    ''' </summary>
    Private Sub PartComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PartComboBox1.SelectedIndexChanged
        cleanHead()
        setA(sender.Text)
    End Sub

    ''' <summary>
    ''' Changing the filter rebuilds all five part lists.
    ''' </summary>
    Private Sub FilterComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        loadListArm()
    End Sub

    ''' <summary>
    ''' Keeps the form above other windows while the box is checked.
    ''' </summary>
    Private Sub TopMostCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopMostCheckBox.CheckedChanged
        If TopMostCheckBox.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

#End Region

End Class
