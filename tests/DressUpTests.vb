''' <summary>
''' Drives the program's forms, as My.Forms makes them, against the stand-in game (stubs/Gw), whose
''' character has agent id 7 and the dye words &amp;H2465, &amp;H0A0C, &amp;H7B38, &amp;H0009 and 0 at level 20.
''' </summary>
Public Class DressUpTests
    Implements IDisposable

    Dim game As Process
    Dim form As Form1

#Region "helpers"

    ''' <summary>
    ''' Starts the stand-in game (none when prof is Nothing), then shows the main form and lets its
    ''' timer run.
    ''' </summary>
    Sub Start(ByVal prof As Object)
        If prof IsNot Nothing Then
            Dim psi As New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gw"), prof & " Jalrero")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            game = Process.Start(psi)
            game.StandardOutput.ReadLine()
        End If
        ' My.Forms hands back the default instance, so the test drives the same Form1 that the
        ' program's own code refers to.
        form = GwDressUp.My.MyProject.Forms.Form1
        form.Show()
        Pump()
    End Sub

    ''' <summary>
    ''' Runs the message loop on the test thread for about 800 ms, which lets the form's timer tick
    ''' and its paints and refreshes happen before the asserts.
    ''' </summary>
    Sub Pump()
        Dim fin As Date = Now.AddMilliseconds(800)
        While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The On* methods are protected, so they are reached by reflection; Invoke dispatches
        ' virtually, so overrides in ColorCell or DressUpForm run too.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Function Block() As Integer
        ' The byte before EngineLoc is a jmp (&HE9) followed by a rel32, so the target is
        ' EngineLoc + 4 + rel32, which is the start of the injected block.
        Return GwProcessTools.EngineLoc + 4 + form.ProcessTools.ReadInt32(GwProcessTools.EngineLoc)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because closing a form removes it from OpenForms while the loop
        ' runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        If game IsNot Nothing Then Process.Start("kill", CStr(game.Id)).WaitForExit()
    End Sub

#End Region

#Region "palette and cells"

    ''' <summary>
    ''' Green replaces one nibble of the dye word &amp;H2465 with 3: cell 1 changes the lowest
    ''' nibble (&amp;H2463) and cell 4 the highest (&amp;H3465).
    ''' </summary>
    <Theory>
    <InlineData(1, &H2463)>
    <InlineData(2, &H2435)>
    <InlineData(3, &H2365)>
    <InlineData(4, &H3465)>
    Public Sub ChoosingAColourWritesThatChannelAndSendsTheRequest(ByVal cell As Integer, ByVal word As Integer)
        Start(1)
        Dim box As Control = form.Controls("ColorCell" & cell)
        Raise(box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim palette As DressUpForm = GwDressUp.My.MyProject.Forms.DressUpForm
        Assert.True(palette.Visible)
        ' The palette opens at the cell's screen position, which is the cell offset plus the
        ' form's location.
        Assert.Equal(New Point(box.Left + form.Left, box.Top + form.Top), palette.Location)

        Raise(palette.GreenPanel, "OnClick", EventArgs.Empty)
        Assert.Equal(CShort(word), form.ProcessTools.ReadInt16(form.getAddr1))
        Assert.True(palette.IsDisposed)
        ' The request data sits &H100 into the block: agent id 7, then bytes 1 and 1, then at +10
        ' the dye word with level 20 in the upper half.
        Dim data As Integer = Block() + &H100
        Assert.Equal(7, form.ProcessTools.ReadInt32(data))
        Assert.Equal(1, form.ProcessTools.ReadInt8(data + 4))
        Assert.Equal(1, form.ProcessTools.ReadInt8(data + 5))
        ' For cell 1: &H2463 Or (20 << 16) = &H2463 Or &H140000 = &H142463.
        Assert.Equal(word Or (20 << 16), form.ProcessTools.ReadInt32(data + 6 + 4))
    End Sub

    <Fact>
    Public Sub ThePaletteClosesOnlyWhenThePointerLeavesIt()
        Start(1)
        Raise(form.ColorCell1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim palette As DressUpForm = GwDressUp.My.MyProject.Forms.DressUpForm
        ' From the border onto the palette panel: the pointer is still over the form.
        palette.Location = Control.MousePosition - New Size(5, 5)
        Raise(palette, "OnMouseLeave", EventArgs.Empty)
        Assert.True(palette.Visible)

        ' The pointer is now 5 px above and to the left of the palette, outside it, so leaving
        ' closes it.
        palette.Location = Control.MousePosition + New Size(5, 5)
        Raise(palette, "OnMouseLeave", EventArgs.Empty)
        Assert.True(palette.IsDisposed)
    End Sub

    <Fact>
    Public Sub NoDyeOnASlotWithoutDyeSendsNoRequest()
        Start(1)
        Raise(form.ColorCell17, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(GwDressUp.My.MyProject.Forms.DressUpForm.ImagePanel, "OnClick", EventArgs.Empty)
        ' Cell 17 belongs to the zero dye word, so clicking ImagePanel leaves the word at 0 and
        ' the flag at +&H105 is not set.
        Assert.Equal(0S, form.ProcessTools.ReadInt16(form.getAddr5))
        Assert.Equal(0, form.ProcessTools.ReadInt8(Block() + &H105))
    End Sub

    <Fact>
    Public Sub TheCellsShowTheDyeWords()
        Start(1)
        Dim shown As New List(Of Integer)
        For i As Integer = 1 To 20
            shown.Add(CInt(form.Controls("ColorCell" & i).Tag))
        Next
        ' &H2465 fills cells 1 to 4 from its lowest nibble up (5, 6, 4, 2), while &H7B38 gives 7,
        ' 11, 3, 8 for cells 9 to 12.
        Assert.Equal(New Integer() {5, 6, 4, 2, 0, 10, 0, 12, 7, 11, 3, 8, 0, 0, 0, 9, 0, 0, 0, 0}, shown)
        Assert.Equal(Color.Red.ToArgb(), CType(CType(form.ColorCell1, ColorCell).Image, Bitmap).GetPixel(5, 5).ToArgb())

        ' &H60 makes the lowest nibble 0; after Pump the timer rereads it, so cell 1 takes tag 0
        ' and shows the background image.
        form.ProcessTools.WriteInt8(form.getAddr1, &H60)
        Pump()
        Assert.Equal(0, CInt(form.ColorCell1.Tag))
        Assert.Same(form.BackgroundPanel.BackgroundImage, form.ColorCell1.BackgroundImage)
    End Sub

    <Fact>
    Public Sub GarderTopTogglesTopMost()
        Start(1)
        form.TopMostCheckBox.Checked = False
        Assert.False(form.TopMost)
        form.TopMostCheckBox.Checked = True
        Assert.True(form.TopMost)
    End Sub

#End Region

#Region "attaching to the game"

    <Fact>
    Public Sub ALoadedCharacterUnlocksTheWindow()
        Start(1)
        Assert.Equal("Guerrier : Jalrero .", form.ProfessionLabel.Text)
        Assert.True(form.ColorCell20.Visible)
        Assert.True(form.FilterComboBox.Enabled)
    End Sub

    <Fact>
    Public Sub ACharacterLeavingLocksTheWindowAgain()
        Start(1)
        ' Once the timer sees this byte cleared, the window goes back to its locked state.
        form.ProcessTools.WriteInt8(form.getMyA_Addr() + 266, 0)
        Pump()
        Assert.Equal("", form.ProfessionLabel.Text.Trim())
        Assert.False(form.ColorCell1.Visible)
        Assert.False(form.PartComboBox1.Enabled)
    End Sub

    <Fact>
    Public Sub WithNoGameTheWindowStaysLocked()
        Start(Nothing)
        Assert.Equal(0, form.getProf())
        Assert.False(form.ColorCell1.Visible)
        Assert.False(form.FilterComboBox.Enabled)
    End Sub

#End Region

#Region "display routine"

    <Fact>
    Public Sub StartInstallsTheRoutineAndTheHook()
        Start(1)
        Assert.Equal(&HE9, form.ProcessTools.ReadInt8(GwProcessTools.EngineLoc - 1))
        Dim routine As Integer = Block()
        Assert.Equal(&H80, form.ProcessTools.ReadInt8(routine))
        ' The routine's first instruction refers to block + &H105, the flag byte that a sent
        ' request sets to 1.
        Assert.Equal(routine + &H105, form.ProcessTools.ReadInt32(routine + 2))
        Assert.Equal(GwProcessTools.DisplayLoc, form.ProcessTools.ReadInt32(routine + 34))
        Assert.Equal(&HC3, form.ProcessTools.ReadInt8(routine + 50))
    End Sub

    <Fact>
    Public Sub ClosingRestoresTheRetAndFreesTheBlock()
        Start(1)
        Dim routine As Integer = Block()
        Dim pt As GwProcessTools = form.ProcessTools
        form.Close()
        Assert.Equal(&HC3, pt.ReadInt8(GwProcessTools.EngineLoc - 1))
        ' Once the block is freed, ReadProcessMemory fails and ReadMem returns its zero-filled
        ' buffer, so a 0 here means the block is gone.
        Assert.Equal(0, pt.ReadInt8(routine))
    End Sub

#End Region

#Region "pieces"

    Function Items(ByVal box As ComboBox) As String()
        Return box.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub TheListsHoldTheProfessionsPiecesOfTheType()
        Start(2)
        Assert.Equal(New String() {"Casque rodeur brun", "Casque rodeur mouche", "Casque rodeur vert"}, Items(form.PartComboBox1))
        Assert.Equal(3, form.PartComboBox5.Items.Count)

        form.FilterComboBox.Text = "Bleu"
        ' A type with no piece matching the filter gets an empty list and is disabled.
        Assert.Empty(Items(form.PartComboBox1))
        Assert.False(form.PartComboBox1.Enabled)
        Assert.Equal(New String() {"Plastron rodeur bleu"}, Items(form.PartComboBox2))
        Assert.Equal(New String() {"Gants rodeur bleu"}, Items(form.PartComboBox4))
        Assert.True(form.PartComboBox4.Enabled)
    End Sub

    <Fact>
    Public Sub ChoosingAPieceWritesItIntoItsSlot()
        Start(2)
        form.PartComboBox5.SelectedItem = "Bottes rodeur bleu"
        Assert.Equal(2053, form.ProcessTools.ReadInt32(form.getAddrA5))
        Assert.Equal(17, form.ProcessTools.ReadInt8(form.getAddr5 - 1))
        Assert.Equal(5S, form.ProcessTools.ReadInt16(form.getAddr5))
        Assert.Equal(5, form.ProcessTools.ReadInt8(Block() + &H104))

        form.PartComboBox1.SelectedItem = "Casque rodeur vert"
        Assert.Equal(2013, form.ProcessTools.ReadInt32(form.getAddrA1))
        Assert.Equal(13, form.ProcessTools.ReadInt8(form.getAddr1 - 1))
        ' cleanHead puts the head slot back to 2000.
        form.cleanHead()
        Assert.Equal(2000, form.ProcessTools.ReadInt32(form.getAddrA1))

        form.setA("Bottes inconnues")
        ' A name that is not in the list leaves the slot unchanged.
        Assert.Equal(2053, form.ProcessTools.ReadInt32(form.getAddrA5))
    End Sub

#End Region

End Class
