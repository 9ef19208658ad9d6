<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ProfessionLabel = New System.Windows.Forms.Label
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ColorCell1 = New ColorCell
        Me.ColorCell2 = New ColorCell
        Me.ColorCell3 = New ColorCell
        Me.ColorCell4 = New ColorCell
        Me.ColorCell5 = New ColorCell
        Me.ColorCell6 = New ColorCell
        Me.ColorCell7 = New ColorCell
        Me.ColorCell8 = New ColorCell
        Me.ColorCell9 = New ColorCell
        Me.ColorCell10 = New ColorCell
        Me.ColorCell11 = New ColorCell
        Me.ColorCell12 = New ColorCell
        Me.ColorCell13 = New ColorCell
        Me.ColorCell14 = New ColorCell
        Me.ColorCell15 = New ColorCell
        Me.ColorCell16 = New ColorCell
        Me.ColorCell17 = New ColorCell
        Me.ColorCell18 = New ColorCell
        Me.ColorCell19 = New ColorCell
        Me.ColorCell20 = New ColorCell
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.PartComboBox1 = New System.Windows.Forms.ComboBox
        Me.PartComboBox2 = New System.Windows.Forms.ComboBox
        Me.PartComboBox3 = New System.Windows.Forms.ComboBox
        Me.PartComboBox4 = New System.Windows.Forms.ComboBox
        Me.PartComboBox5 = New System.Windows.Forms.ComboBox
        Me.ColorPicker = New System.Windows.Forms.ColorDialog
        Me.FilterComboBox = New System.Windows.Forms.ComboBox
        Me.FilterLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.TopMostCheckBox = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ProfessionLabel
        '
        Me.ProfessionLabel.AutoSize = True
        Me.ProfessionLabel.Location = New System.Drawing.Point(2, 5)
        Me.ProfessionLabel.Name = "ProfessionLabel"
        Me.ProfessionLabel.Size = New System.Drawing.Size(10, 13)
        Me.ProfessionLabel.TabIndex = 4
        Me.ProfessionLabel.Text = " "
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 500
        '
        'ColorCell1
        '
        Me.ColorCell1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell1.Location = New System.Drawing.Point(172, 47)
        Me.ColorCell1.Name = "ColorCell1"
        Me.ColorCell1.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell1.TabIndex = 5
        Me.ColorCell1.Tag = "0"
        Me.ColorCell1.Visible = False
        '
        'ColorCell2
        '
        Me.ColorCell2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell2.Location = New System.Drawing.Point(197, 47)
        Me.ColorCell2.Name = "ColorCell2"
        Me.ColorCell2.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell2.TabIndex = 6
        Me.ColorCell2.Tag = "0"
        Me.ColorCell2.Visible = False
        '
        'ColorCell3
        '
        Me.ColorCell3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell3.Location = New System.Drawing.Point(222, 47)
        Me.ColorCell3.Name = "ColorCell3"
        Me.ColorCell3.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell3.TabIndex = 6
        Me.ColorCell3.Tag = "0"
        Me.ColorCell3.Visible = False
        '
        'ColorCell4
        '
        Me.ColorCell4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell4.Location = New System.Drawing.Point(247, 47)
        Me.ColorCell4.Name = "ColorCell4"
        Me.ColorCell4.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell4.TabIndex = 6
        Me.ColorCell4.Tag = "0"
        Me.ColorCell4.Visible = False
        '
        'ColorCell5
        '
        Me.ColorCell5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell5.Location = New System.Drawing.Point(247, 77)
        Me.ColorCell5.Name = "ColorCell5"
        Me.ColorCell5.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell5.TabIndex = 8
        Me.ColorCell5.Tag = "0"
        Me.ColorCell5.Visible = False
        '
        'ColorCell6
        '
        Me.ColorCell6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell6.Location = New System.Drawing.Point(222, 77)
        Me.ColorCell6.Name = "ColorCell6"
        Me.ColorCell6.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell6.TabIndex = 10
        Me.ColorCell6.Tag = "0"
        Me.ColorCell6.Visible = False
        '
        'ColorCell7
        '
        Me.ColorCell7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell7.Location = New System.Drawing.Point(197, 77)
        Me.ColorCell7.Name = "ColorCell7"
        Me.ColorCell7.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell7.TabIndex = 9
        Me.ColorCell7.Tag = "0"
        Me.ColorCell7.Visible = False
        '
        'ColorCell8
        '
        Me.ColorCell8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell8.Location = New System.Drawing.Point(172, 77)
        Me.ColorCell8.Name = "ColorCell8"
        Me.ColorCell8.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell8.TabIndex = 7
        Me.ColorCell8.Tag = "0"
        Me.ColorCell8.Visible = False
        '
        'ColorCell9
        '
        Me.ColorCell9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell9.Location = New System.Drawing.Point(247, 107)
        Me.ColorCell9.Name = "ColorCell9"
        Me.ColorCell9.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell9.TabIndex = 8
        Me.ColorCell9.Tag = "0"
        Me.ColorCell9.Visible = False
        '
        'ColorCell10
        '
        Me.ColorCell10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell10.Location = New System.Drawing.Point(222, 107)
        Me.ColorCell10.Name = "ColorCell10"
        Me.ColorCell10.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell10.TabIndex = 10
        Me.ColorCell10.Tag = "0"
        Me.ColorCell10.Visible = False
        '
        'ColorCell11
        '
        Me.ColorCell11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell11.Location = New System.Drawing.Point(197, 107)
        Me.ColorCell11.Name = "ColorCell11"
        Me.ColorCell11.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell11.TabIndex = 9
        Me.ColorCell11.Tag = "0"
        Me.ColorCell11.Visible = False
        '
        'ColorCell12
        '
        Me.ColorCell12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell12.Location = New System.Drawing.Point(172, 107)
        Me.ColorCell12.Name = "ColorCell12"
        Me.ColorCell12.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell12.TabIndex = 7
        Me.ColorCell12.Tag = "0"
        Me.ColorCell12.Visible = False
        '
        'ColorCell13
        '
        Me.ColorCell13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell13.Location = New System.Drawing.Point(247, 137)
        Me.ColorCell13.Name = "ColorCell13"
        Me.ColorCell13.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell13.TabIndex = 8
        Me.ColorCell13.Tag = "0"
        Me.ColorCell13.Visible = False
        '
        'ColorCell14
        '
        Me.ColorCell14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell14.Location = New System.Drawing.Point(222, 137)
        Me.ColorCell14.Name = "ColorCell14"
        Me.ColorCell14.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell14.TabIndex = 10
        Me.ColorCell14.Tag = "0"
        Me.ColorCell14.Visible = False
        '
        'ColorCell15
        '
        Me.ColorCell15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell15.Location = New System.Drawing.Point(197, 137)
        Me.ColorCell15.Name = "ColorCell15"
        Me.ColorCell15.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell15.TabIndex = 9
        Me.ColorCell15.Tag = "0"
        Me.ColorCell15.Visible = False
        '
        'ColorCell16
        '
        Me.ColorCell16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell16.Location = New System.Drawing.Point(172, 137)
        Me.ColorCell16.Name = "ColorCell16"
        Me.ColorCell16.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell16.TabIndex = 7
        Me.ColorCell16.Tag = "0"
        Me.ColorCell16.Visible = False
        '
        'ColorCell17
        '
        Me.ColorCell17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell17.Location = New System.Drawing.Point(247, 167)
        Me.ColorCell17.Name = "ColorCell17"
        Me.ColorCell17.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell17.TabIndex = 8
        Me.ColorCell17.Tag = "0"
        Me.ColorCell17.Visible = False
        '
        'ColorCell18
        '
        Me.ColorCell18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell18.Location = New System.Drawing.Point(222, 167)
        Me.ColorCell18.Name = "ColorCell18"
        Me.ColorCell18.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell18.TabIndex = 10
        Me.ColorCell18.Tag = "0"
        Me.ColorCell18.Visible = False
        '
        'ColorCell19
        '
        Me.ColorCell19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell19.Location = New System.Drawing.Point(197, 167)
        Me.ColorCell19.Name = "ColorCell19"
        Me.ColorCell19.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell19.TabIndex = 9
        Me.ColorCell19.Tag = "0"
        Me.ColorCell19.Visible = False
        '
        'ColorCell20
        '
        Me.ColorCell20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorCell20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorCell20.Location = New System.Drawing.Point(172, 167)
        Me.ColorCell20.Name = "ColorCell20"
        Me.ColorCell20.Size = New System.Drawing.Size(22, 22)
        Me.ColorCell20.TabIndex = 7
        Me.ColorCell20.Tag = "0"
        Me.ColorCell20.Visible = False
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.BackgroundImage = My.Resources.Resources.NoDyeImage
        Me.BackgroundPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackgroundPanel.Location = New System.Drawing.Point(340, 223)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.Size = New System.Drawing.Size(22, 22)
        Me.BackgroundPanel.TabIndex = 14
        Me.BackgroundPanel.Visible = False
        '
        'PartComboBox1
        '
        Me.PartComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PartComboBox1.Enabled = False
        Me.PartComboBox1.FormattingEnabled = True
        Me.PartComboBox1.Location = New System.Drawing.Point(4, 48)
        Me.PartComboBox1.Name = "PartComboBox1"
        Me.PartComboBox1.Size = New System.Drawing.Size(163, 21)
        Me.PartComboBox1.TabIndex = 16
        '
        'PartComboBox2
        '
        Me.PartComboBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PartComboBox2.Enabled = False
        Me.PartComboBox2.FormattingEnabled = True
        Me.PartComboBox2.Location = New System.Drawing.Point(4, 78)
        Me.PartComboBox2.Name = "PartComboBox2"
        Me.PartComboBox2.Size = New System.Drawing.Size(163, 21)
        Me.PartComboBox2.TabIndex = 17
        '
        'PartComboBox3
        '
        Me.PartComboBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PartComboBox3.Enabled = False
        Me.PartComboBox3.FormattingEnabled = True
        Me.PartComboBox3.Location = New System.Drawing.Point(4, 108)
        Me.PartComboBox3.Name = "PartComboBox3"
        Me.PartComboBox3.Size = New System.Drawing.Size(163, 21)
        Me.PartComboBox3.TabIndex = 18
        '
        'PartComboBox4
        '
        Me.PartComboBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PartComboBox4.Enabled = False
        Me.PartComboBox4.FormattingEnabled = True
        Me.PartComboBox4.Location = New System.Drawing.Point(3, 138)
        Me.PartComboBox4.Name = "PartComboBox4"
        Me.PartComboBox4.Size = New System.Drawing.Size(164, 21)
        Me.PartComboBox4.TabIndex = 19
        '
        'PartComboBox5
        '
        Me.PartComboBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PartComboBox5.Enabled = False
        Me.PartComboBox5.FormattingEnabled = True
        Me.PartComboBox5.Location = New System.Drawing.Point(4, 168)
        Me.PartComboBox5.Name = "PartComboBox5"
        Me.PartComboBox5.Size = New System.Drawing.Size(163, 21)
        Me.PartComboBox5.TabIndex = 20
        '
        'ColorPicker
        '
        Me.ColorPicker.FullOpen = True
        '
        'FilterComboBox
        '
        Me.FilterComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.Enabled = False
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Mouche", "Bleu", "Vert", "Brun", "Rouge"})
        Me.FilterComboBox.Location = New System.Drawing.Point(65, 21)
        Me.FilterComboBox.Name = "FilterComboBox"
        Me.FilterComboBox.Size = New System.Drawing.Size(204, 21)
        Me.FilterComboBox.TabIndex = 24
        '
        'FilterLabel
        '
        Me.FilterLabel.AutoSize = True
        Me.FilterLabel.Location = New System.Drawing.Point(2, 25)
        Me.FilterLabel.Name = "FilterLabel"
        Me.FilterLabel.Size = New System.Drawing.Size(62, 13)
        Me.FilterLabel.TabIndex = 25
        Me.FilterLabel.Text = "Type tenue"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HintLabel.Location = New System.Drawing.Point(0, 195)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(49, 13)
        Me.HintLabel.TabIndex = 35
        Me.HintLabel.Text = "Test By/"
        '
        'TopMostCheckBox
        '
        Me.TopMostCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TopMostCheckBox.AutoSize = True
        Me.TopMostCheckBox.Checked = True
        Me.TopMostCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TopMostCheckBox.Location = New System.Drawing.Point(198, 192)
        Me.TopMostCheckBox.Name = "TopMostCheckBox"
        Me.TopMostCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.TopMostCheckBox.TabIndex = 36
        Me.TopMostCheckBox.Text = "garder top"
        Me.TopMostCheckBox.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 208)
        Me.Controls.Add(Me.TopMostCheckBox)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.FilterLabel)
        Me.Controls.Add(Me.FilterComboBox)
        Me.Controls.Add(Me.PartComboBox5)
        Me.Controls.Add(Me.PartComboBox4)
        Me.Controls.Add(Me.PartComboBox3)
        Me.Controls.Add(Me.PartComboBox2)
        Me.Controls.Add(Me.PartComboBox1)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Controls.Add(Me.ColorCell17)
        Me.Controls.Add(Me.ColorCell13)
        Me.Controls.Add(Me.ColorCell18)
        Me.Controls.Add(Me.ColorCell9)
        Me.Controls.Add(Me.ColorCell19)
        Me.Controls.Add(Me.ColorCell14)
        Me.Controls.Add(Me.ColorCell20)
        Me.Controls.Add(Me.ColorCell5)
        Me.Controls.Add(Me.ColorCell15)
        Me.Controls.Add(Me.ColorCell10)
        Me.Controls.Add(Me.ColorCell16)
        Me.Controls.Add(Me.ColorCell4)
        Me.Controls.Add(Me.ColorCell11)
        Me.Controls.Add(Me.ColorCell6)
        Me.Controls.Add(Me.ColorCell12)
        Me.Controls.Add(Me.ColorCell3)
        Me.Controls.Add(Me.ColorCell7)
        Me.Controls.Add(Me.ColorCell2)
        Me.Controls.Add(Me.ColorCell8)
        Me.Controls.Add(Me.ColorCell1)
        Me.Controls.Add(Me.ProfessionLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "DressUp by jalrero"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProfessionLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents ColorCell1 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell2 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell3 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell4 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell5 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell6 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell7 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell8 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell9 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell10 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell11 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell12 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell13 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell14 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell15 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell16 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell17 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell18 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell19 As System.Windows.Forms.Panel
    Friend WithEvents ColorCell20 As System.Windows.Forms.Panel
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents PartComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents PartComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PartComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents PartComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents PartComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents TopMostCheckBox As System.Windows.Forms.CheckBox
End Class
