<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DressUpForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GreenPanel = New System.Windows.Forms.Panel
        Me.BluePanel = New System.Windows.Forms.Panel
        Me.PurplePanel = New System.Windows.Forms.Panel
        Me.RedPanel = New System.Windows.Forms.Panel
        Me.BlackPanel = New System.Windows.Forms.Panel
        Me.BrownPanel = New System.Windows.Forms.Panel
        Me.OrangePanel = New System.Windows.Forms.Panel
        Me.YellowPanel = New System.Windows.Forms.Panel
        Me.WhitePanel = New System.Windows.Forms.Panel
        Me.SilverPanel = New System.Windows.Forms.Panel
        Me.ImagePanel = New System.Windows.Forms.Panel
        Me.PinkPanel = New System.Windows.Forms.Panel
        Me.GrayPanel = New System.Windows.Forms.Panel
        Me.PalettePanel = New System.Windows.Forms.Panel
        Me.PalettePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GreenPanel
        '
        Me.GreenPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GreenPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GreenPanel.Location = New System.Drawing.Point(78, 3)
        Me.GreenPanel.Name = "GreenPanel"
        Me.GreenPanel.Size = New System.Drawing.Size(22, 22)
        Me.GreenPanel.TabIndex = 8
        '
        'BluePanel
        '
        Me.BluePanel.BackColor = System.Drawing.Color.Blue
        Me.BluePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BluePanel.Location = New System.Drawing.Point(53, 3)
        Me.BluePanel.Name = "BluePanel"
        Me.BluePanel.Size = New System.Drawing.Size(22, 22)
        Me.BluePanel.TabIndex = 10
        '
        'PurplePanel
        '
        Me.PurplePanel.BackColor = System.Drawing.Color.Purple
        Me.PurplePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PurplePanel.Location = New System.Drawing.Point(28, 3)
        Me.PurplePanel.Name = "PurplePanel"
        Me.PurplePanel.Size = New System.Drawing.Size(22, 22)
        Me.PurplePanel.TabIndex = 9
        '
        'RedPanel
        '
        Me.RedPanel.BackColor = System.Drawing.Color.Red
        Me.RedPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RedPanel.Location = New System.Drawing.Point(3, 3)
        Me.RedPanel.Name = "RedPanel"
        Me.RedPanel.Size = New System.Drawing.Size(22, 22)
        Me.RedPanel.TabIndex = 7
        '
        'BlackPanel
        '
        Me.BlackPanel.BackColor = System.Drawing.Color.Black
        Me.BlackPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BlackPanel.Location = New System.Drawing.Point(3, 28)
        Me.BlackPanel.Name = "BlackPanel"
        Me.BlackPanel.Size = New System.Drawing.Size(22, 22)
        Me.BlackPanel.TabIndex = 8
        '
        'BrownPanel
        '
        Me.BrownPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BrownPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BrownPanel.Location = New System.Drawing.Point(153, 3)
        Me.BrownPanel.Name = "BrownPanel"
        Me.BrownPanel.Size = New System.Drawing.Size(22, 22)
        Me.BrownPanel.TabIndex = 10
        '
        'OrangePanel
        '
        Me.OrangePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OrangePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrangePanel.Location = New System.Drawing.Point(128, 3)
        Me.OrangePanel.Name = "OrangePanel"
        Me.OrangePanel.Size = New System.Drawing.Size(22, 22)
        Me.OrangePanel.TabIndex = 9
        '
        'YellowPanel
        '
        Me.YellowPanel.BackColor = System.Drawing.Color.Yellow
        Me.YellowPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YellowPanel.Location = New System.Drawing.Point(103, 3)
        Me.YellowPanel.Name = "YellowPanel"
        Me.YellowPanel.Size = New System.Drawing.Size(22, 22)
        Me.YellowPanel.TabIndex = 7
        '
        'WhitePanel
        '
        Me.WhitePanel.BackColor = System.Drawing.Color.White
        Me.WhitePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WhitePanel.Location = New System.Drawing.Point(78, 28)
        Me.WhitePanel.Name = "WhitePanel"
        Me.WhitePanel.Size = New System.Drawing.Size(22, 22)
        Me.WhitePanel.TabIndex = 12
        '
        'SilverPanel
        '
        Me.SilverPanel.BackColor = System.Drawing.Color.Silver
        Me.SilverPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SilverPanel.Location = New System.Drawing.Point(53, 28)
        Me.SilverPanel.Name = "SilverPanel"
        Me.SilverPanel.Size = New System.Drawing.Size(22, 22)
        Me.SilverPanel.TabIndex = 15
        '
        'ImagePanel
        '
        Me.ImagePanel.BackgroundImage = My.Resources.Resources.tst
        Me.ImagePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImagePanel.Location = New System.Drawing.Point(128, 28)
        Me.ImagePanel.Name = "ImagePanel"
        Me.ImagePanel.Size = New System.Drawing.Size(22, 22)
        Me.ImagePanel.TabIndex = 13
        '
        'PinkPanel
        '
        Me.PinkPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PinkPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PinkPanel.Location = New System.Drawing.Point(103, 28)
        Me.PinkPanel.Name = "PinkPanel"
        Me.PinkPanel.Size = New System.Drawing.Size(22, 22)
        Me.PinkPanel.TabIndex = 11
        '
        'GrayPanel
        '
        Me.GrayPanel.BackColor = System.Drawing.Color.Gray
        Me.GrayPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GrayPanel.Location = New System.Drawing.Point(28, 28)
        Me.GrayPanel.Name = "GrayPanel"
        Me.GrayPanel.Size = New System.Drawing.Size(22, 22)
        Me.GrayPanel.TabIndex = 14
        '
        'PalettePanel
        '
        Me.PalettePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PalettePanel.Controls.Add(Me.RedPanel)
        Me.PalettePanel.Controls.Add(Me.WhitePanel)
        Me.PalettePanel.Controls.Add(Me.PurplePanel)
        Me.PalettePanel.Controls.Add(Me.SilverPanel)
        Me.PalettePanel.Controls.Add(Me.YellowPanel)
        Me.PalettePanel.Controls.Add(Me.ImagePanel)
        Me.PalettePanel.Controls.Add(Me.OrangePanel)
        Me.PalettePanel.Controls.Add(Me.PinkPanel)
        Me.PalettePanel.Controls.Add(Me.BluePanel)
        Me.PalettePanel.Controls.Add(Me.GrayPanel)
        Me.PalettePanel.Controls.Add(Me.BrownPanel)
        Me.PalettePanel.Controls.Add(Me.BlackPanel)
        Me.PalettePanel.Controls.Add(Me.GreenPanel)
        Me.PalettePanel.Location = New System.Drawing.Point(1, 1)
        Me.PalettePanel.Name = "PalettePanel"
        Me.PalettePanel.Size = New System.Drawing.Size(182, 55)
        Me.PalettePanel.TabIndex = 16
        '
        'DressUpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 57)
        Me.Controls.Add(Me.PalettePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ColorPalette"
        Me.Text = "ColorPalette"
        Me.TopMost = True
        Me.PalettePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GreenPanel As System.Windows.Forms.Panel
    Friend WithEvents BluePanel As System.Windows.Forms.Panel
    Friend WithEvents PurplePanel As System.Windows.Forms.Panel
    Friend WithEvents RedPanel As System.Windows.Forms.Panel
    Friend WithEvents BlackPanel As System.Windows.Forms.Panel
    Friend WithEvents BrownPanel As System.Windows.Forms.Panel
    Friend WithEvents OrangePanel As System.Windows.Forms.Panel
    Friend WithEvents YellowPanel As System.Windows.Forms.Panel
    Friend WithEvents WhitePanel As System.Windows.Forms.Panel
    Friend WithEvents SilverPanel As System.Windows.Forms.Panel
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
    Friend WithEvents PinkPanel As System.Windows.Forms.Panel
    Friend WithEvents GrayPanel As System.Windows.Forms.Panel
    Friend WithEvents PalettePanel As System.Windows.Forms.Panel
End Class
