''' <summary>
''' Lets the user pick a colour panel and writes that panel's value into a byte of memory through
''' Form1's ProcessTools. The panel's Tag gives the value, while Form1's activeNCol and activeAddr
''' choose which nibble of which of two adjacent bytes changes, so Form1 must set them before
''' showing this form. After the write, Form1 redraws its active item and the popup closes.
''' </summary>
Public Class DressUpForm

    Sub New()
        InitializeComponent()
        Me.ShowInTaskbar = False

        ' Each Tag is below 16, so it fits the single nibble that cliqueBoxColor merges in.
        RedPanel.Tag = 5
        PurplePanel.Tag = 4
        BluePanel.Tag = 2
        GreenPanel.Tag = 3
        YellowPanel.Tag = 6
        OrangePanel.Tag = 8
        BrownPanel.Tag = 7
        BlackPanel.Tag = 10
        GrayPanel.Tag = 11
        SilverPanel.Tag = 9
        WhitePanel.Tag = 12
        PinkPanel.Tag = 13
        ImagePanel.Tag = 0

    End Sub


    Private Sub ColorPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedPanel.Click, YellowPanel.Click, OrangePanel.Click, BlackPanel.Click, BrownPanel.Click, SilverPanel.Click, WhitePanel.Click, GreenPanel.Click, BluePanel.Click, PurplePanel.Click, GrayPanel.Click, PinkPanel.Click, ImagePanel.Click

        cliqueBoxColor(sender)


    End Sub

    Sub DressUpForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' The form also sees a leave when the pointer moves from its border onto the palette panel.
        If Not Bounds.Contains(MousePosition) Then Me.Close()
    End Sub

    Public Sub cliqueBoxColor(ByVal sender As Object)


        ' Modes 0 and 2 keep the high nibble: Tag 5 on a stored &H3A gives (&H3A And 240) Or 5,
        ' which is &H35.
        If My.Forms.Form1.activeNCol = 0 Then

            My.Forms.Form1.ProcessTools.WriteInt8(My.Forms.Form1.activeAddr, CByte(sender.Tag Or (My.Forms.Form1.ProcessTools.ReadInt8(My.Forms.Form1.activeAddr) And 240)))

        End If


        If My.Forms.Form1.activeNCol = 1 Then

            ' Tag 5 on &H3A becomes &H50 Or &H0A, which is &H5A.
            My.Forms.Form1.ProcessTools.WriteInt8(My.Forms.Form1.activeAddr, CByte(sender.Tag << 4 Or (My.Forms.Form1.ProcessTools.ReadInt8(My.Forms.Form1.activeAddr) And 15)))

        End If

        If My.Forms.Form1.activeNCol = 2 Then

            ' Modes 2 and 3 edit the byte after activeAddr.
            My.Forms.Form1.ProcessTools.WriteInt8(My.Forms.Form1.activeAddr + 1, CByte(sender.Tag Or (My.Forms.Form1.ProcessTools.ReadInt8(My.Forms.Form1.activeAddr + 1) And 240)))

        End If


        If My.Forms.Form1.activeNCol = 3 Then

            My.Forms.Form1.ProcessTools.WriteInt8(My.Forms.Form1.activeAddr + 1, CByte(sender.Tag << 4 Or (My.Forms.Form1.ProcessTools.ReadInt8(My.Forms.Form1.activeAddr + 1) And 15)))

        End If


        ' Redraw so the item reflects the newly written byte.
        My.Forms.Form1.accDisp(My.Forms.Form1.activePosItem)


        Me.Close()

    End Sub

End Class
