Partial Class frmFonts
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFonts))
        Me.pnlDialogResult = New System.Windows.Forms.Panel
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RadioButton80 = New System.Windows.Forms.RadioButton
        Me.RadioButton79 = New System.Windows.Forms.RadioButton
        Me.RadioButton78 = New System.Windows.Forms.RadioButton
        Me.RadioButton77 = New System.Windows.Forms.RadioButton
        Me.RadioButton76 = New System.Windows.Forms.RadioButton
        Me.RadioButton75 = New System.Windows.Forms.RadioButton
        Me.RadioButton74 = New System.Windows.Forms.RadioButton
        Me.RadioButton73 = New System.Windows.Forms.RadioButton
        Me.RadioButton72 = New System.Windows.Forms.RadioButton
        Me.RadioButton71 = New System.Windows.Forms.RadioButton
        Me.RadioButton70 = New System.Windows.Forms.RadioButton
        Me.RadioButton69 = New System.Windows.Forms.RadioButton
        Me.RadioButton68 = New System.Windows.Forms.RadioButton
        Me.RadioButton67 = New System.Windows.Forms.RadioButton
        Me.RadioButton66 = New System.Windows.Forms.RadioButton
        Me.RadioButton65 = New System.Windows.Forms.RadioButton
        Me.RadioButton64 = New System.Windows.Forms.RadioButton
        Me.RadioButton63 = New System.Windows.Forms.RadioButton
        Me.RadioButton62 = New System.Windows.Forms.RadioButton
        Me.RadioButton61 = New System.Windows.Forms.RadioButton
        Me.RadioButton60 = New System.Windows.Forms.RadioButton
        Me.RadioButton59 = New System.Windows.Forms.RadioButton
        Me.RadioButton58 = New System.Windows.Forms.RadioButton
        Me.RadioButton57 = New System.Windows.Forms.RadioButton
        Me.RadioButton56 = New System.Windows.Forms.RadioButton
        Me.RadioButton55 = New System.Windows.Forms.RadioButton
        Me.RadioButton54 = New System.Windows.Forms.RadioButton
        Me.RadioButton53 = New System.Windows.Forms.RadioButton
        Me.RadioButton52 = New System.Windows.Forms.RadioButton
        Me.RadioButton51 = New System.Windows.Forms.RadioButton
        Me.RadioButton50 = New System.Windows.Forms.RadioButton
        Me.RadioButton49 = New System.Windows.Forms.RadioButton
        Me.RadioButton48 = New System.Windows.Forms.RadioButton
        Me.RadioButton47 = New System.Windows.Forms.RadioButton
        Me.RadioButton46 = New System.Windows.Forms.RadioButton
        Me.RadioButton45 = New System.Windows.Forms.RadioButton
        Me.RadioButton44 = New System.Windows.Forms.RadioButton
        Me.RadioButton43 = New System.Windows.Forms.RadioButton
        Me.RadioButton42 = New System.Windows.Forms.RadioButton
        Me.RadioButton41 = New System.Windows.Forms.RadioButton
        Me.RadioButton40 = New System.Windows.Forms.RadioButton
        Me.RadioButton39 = New System.Windows.Forms.RadioButton
        Me.RadioButton38 = New System.Windows.Forms.RadioButton
        Me.RadioButton37 = New System.Windows.Forms.RadioButton
        Me.RadioButton36 = New System.Windows.Forms.RadioButton
        Me.RadioButton35 = New System.Windows.Forms.RadioButton
        Me.RadioButton34 = New System.Windows.Forms.RadioButton
        Me.RadioButton33 = New System.Windows.Forms.RadioButton
        Me.RadioButton32 = New System.Windows.Forms.RadioButton
        Me.RadioButton31 = New System.Windows.Forms.RadioButton
        Me.RadioButton30 = New System.Windows.Forms.RadioButton
        Me.RadioButton29 = New System.Windows.Forms.RadioButton
        Me.RadioButton28 = New System.Windows.Forms.RadioButton
        Me.RadioButton27 = New System.Windows.Forms.RadioButton
        Me.RadioButton26 = New System.Windows.Forms.RadioButton
        Me.RadioButton25 = New System.Windows.Forms.RadioButton
        Me.RadioButton24 = New System.Windows.Forms.RadioButton
        Me.RadioButton23 = New System.Windows.Forms.RadioButton
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.RadioButton21 = New System.Windows.Forms.RadioButton
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 342)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(763, 33)
        Me.pnlDialogResult.TabIndex = 121
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(583, 0)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(180, 33)
        Me.Panel54.TabIndex = 8
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(10, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "&Zrušiť"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(90, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Použiť"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel2.Controls.Add(Me.RadioButton80)
        Me.Panel2.Controls.Add(Me.RadioButton79)
        Me.Panel2.Controls.Add(Me.RadioButton78)
        Me.Panel2.Controls.Add(Me.RadioButton77)
        Me.Panel2.Controls.Add(Me.RadioButton76)
        Me.Panel2.Controls.Add(Me.RadioButton75)
        Me.Panel2.Controls.Add(Me.RadioButton74)
        Me.Panel2.Controls.Add(Me.RadioButton73)
        Me.Panel2.Controls.Add(Me.RadioButton72)
        Me.Panel2.Controls.Add(Me.RadioButton71)
        Me.Panel2.Controls.Add(Me.RadioButton70)
        Me.Panel2.Controls.Add(Me.RadioButton69)
        Me.Panel2.Controls.Add(Me.RadioButton68)
        Me.Panel2.Controls.Add(Me.RadioButton67)
        Me.Panel2.Controls.Add(Me.RadioButton66)
        Me.Panel2.Controls.Add(Me.RadioButton65)
        Me.Panel2.Controls.Add(Me.RadioButton64)
        Me.Panel2.Controls.Add(Me.RadioButton63)
        Me.Panel2.Controls.Add(Me.RadioButton62)
        Me.Panel2.Controls.Add(Me.RadioButton61)
        Me.Panel2.Controls.Add(Me.RadioButton60)
        Me.Panel2.Controls.Add(Me.RadioButton59)
        Me.Panel2.Controls.Add(Me.RadioButton58)
        Me.Panel2.Controls.Add(Me.RadioButton57)
        Me.Panel2.Controls.Add(Me.RadioButton56)
        Me.Panel2.Controls.Add(Me.RadioButton55)
        Me.Panel2.Controls.Add(Me.RadioButton54)
        Me.Panel2.Controls.Add(Me.RadioButton53)
        Me.Panel2.Controls.Add(Me.RadioButton52)
        Me.Panel2.Controls.Add(Me.RadioButton51)
        Me.Panel2.Controls.Add(Me.RadioButton50)
        Me.Panel2.Controls.Add(Me.RadioButton49)
        Me.Panel2.Controls.Add(Me.RadioButton48)
        Me.Panel2.Controls.Add(Me.RadioButton47)
        Me.Panel2.Controls.Add(Me.RadioButton46)
        Me.Panel2.Controls.Add(Me.RadioButton45)
        Me.Panel2.Controls.Add(Me.RadioButton44)
        Me.Panel2.Controls.Add(Me.RadioButton43)
        Me.Panel2.Controls.Add(Me.RadioButton42)
        Me.Panel2.Controls.Add(Me.RadioButton41)
        Me.Panel2.Controls.Add(Me.RadioButton40)
        Me.Panel2.Controls.Add(Me.RadioButton39)
        Me.Panel2.Controls.Add(Me.RadioButton38)
        Me.Panel2.Controls.Add(Me.RadioButton37)
        Me.Panel2.Controls.Add(Me.RadioButton36)
        Me.Panel2.Controls.Add(Me.RadioButton35)
        Me.Panel2.Controls.Add(Me.RadioButton34)
        Me.Panel2.Controls.Add(Me.RadioButton33)
        Me.Panel2.Controls.Add(Me.RadioButton32)
        Me.Panel2.Controls.Add(Me.RadioButton31)
        Me.Panel2.Controls.Add(Me.RadioButton30)
        Me.Panel2.Controls.Add(Me.RadioButton29)
        Me.Panel2.Controls.Add(Me.RadioButton28)
        Me.Panel2.Controls.Add(Me.RadioButton27)
        Me.Panel2.Controls.Add(Me.RadioButton26)
        Me.Panel2.Controls.Add(Me.RadioButton25)
        Me.Panel2.Controls.Add(Me.RadioButton24)
        Me.Panel2.Controls.Add(Me.RadioButton23)
        Me.Panel2.Controls.Add(Me.RadioButton22)
        Me.Panel2.Controls.Add(Me.RadioButton21)
        Me.Panel2.Controls.Add(Me.RadioButton20)
        Me.Panel2.Controls.Add(Me.RadioButton19)
        Me.Panel2.Controls.Add(Me.RadioButton18)
        Me.Panel2.Controls.Add(Me.RadioButton17)
        Me.Panel2.Controls.Add(Me.RadioButton16)
        Me.Panel2.Controls.Add(Me.RadioButton15)
        Me.Panel2.Controls.Add(Me.RadioButton14)
        Me.Panel2.Controls.Add(Me.RadioButton13)
        Me.Panel2.Controls.Add(Me.RadioButton12)
        Me.Panel2.Controls.Add(Me.RadioButton11)
        Me.Panel2.Controls.Add(Me.RadioButton10)
        Me.Panel2.Controls.Add(Me.RadioButton9)
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Controls.Add(Me.RadioButton6)
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Controls.Add(Me.RadioButton4)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(733, 317)
        Me.Panel2.TabIndex = 122
        '
        'RadioButton80
        '
        Me.RadioButton80.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton80.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton80.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton80.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton80.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton80.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton80.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton80.Location = New System.Drawing.Point(3, 5822)
        Me.RadioButton80.Name = "RadioButton80"
        Me.RadioButton80.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton80.TabIndex = 159
        Me.RadioButton80.UseVisualStyleBackColor = False
        '
        'RadioButton79
        '
        Me.RadioButton79.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton79.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton79.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton79.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton79.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton79.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton79.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton79.Location = New System.Drawing.Point(3, 5731)
        Me.RadioButton79.Name = "RadioButton79"
        Me.RadioButton79.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton79.TabIndex = 158
        Me.RadioButton79.UseVisualStyleBackColor = False
        '
        'RadioButton78
        '
        Me.RadioButton78.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton78.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton78.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton78.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton78.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton78.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton78.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton78.Location = New System.Drawing.Point(3, 5652)
        Me.RadioButton78.Name = "RadioButton78"
        Me.RadioButton78.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton78.TabIndex = 157
        Me.RadioButton78.UseVisualStyleBackColor = False
        '
        'RadioButton77
        '
        Me.RadioButton77.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton77.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton77.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton77.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton77.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton77.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton77.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton77.Location = New System.Drawing.Point(3, 5581)
        Me.RadioButton77.Name = "RadioButton77"
        Me.RadioButton77.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton77.TabIndex = 156
        Me.RadioButton77.UseVisualStyleBackColor = False
        '
        'RadioButton76
        '
        Me.RadioButton76.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton76.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton76.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton76.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton76.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton76.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton76.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton76.Location = New System.Drawing.Point(3, 5516)
        Me.RadioButton76.Name = "RadioButton76"
        Me.RadioButton76.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton76.TabIndex = 155
        Me.RadioButton76.UseVisualStyleBackColor = False
        '
        'RadioButton75
        '
        Me.RadioButton75.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton75.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton75.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton75.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton75.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton75.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton75.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton75.Location = New System.Drawing.Point(3, 5447)
        Me.RadioButton75.Name = "RadioButton75"
        Me.RadioButton75.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton75.TabIndex = 154
        Me.RadioButton75.UseVisualStyleBackColor = False
        '
        'RadioButton74
        '
        Me.RadioButton74.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton74.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton74.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton74.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton74.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton74.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton74.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton74.Location = New System.Drawing.Point(3, 5367)
        Me.RadioButton74.Name = "RadioButton74"
        Me.RadioButton74.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton74.TabIndex = 153
        Me.RadioButton74.UseVisualStyleBackColor = False
        '
        'RadioButton73
        '
        Me.RadioButton73.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton73.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton73.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton73.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton73.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton73.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton73.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton73.Location = New System.Drawing.Point(3, 5278)
        Me.RadioButton73.Name = "RadioButton73"
        Me.RadioButton73.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton73.TabIndex = 152
        Me.RadioButton73.UseVisualStyleBackColor = False
        '
        'RadioButton72
        '
        Me.RadioButton72.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton72.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton72.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton72.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton72.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton72.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton72.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton72.Location = New System.Drawing.Point(3, 5199)
        Me.RadioButton72.Name = "RadioButton72"
        Me.RadioButton72.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton72.TabIndex = 151
        Me.RadioButton72.UseVisualStyleBackColor = False
        '
        'RadioButton71
        '
        Me.RadioButton71.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton71.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton71.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton71.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton71.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton71.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton71.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton71.Location = New System.Drawing.Point(3, 5126)
        Me.RadioButton71.Name = "RadioButton71"
        Me.RadioButton71.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton71.TabIndex = 150
        Me.RadioButton71.UseVisualStyleBackColor = False
        '
        'RadioButton70
        '
        Me.RadioButton70.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton70.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton70.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton70.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton70.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton70.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton70.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton70.Location = New System.Drawing.Point(3, 5053)
        Me.RadioButton70.Name = "RadioButton70"
        Me.RadioButton70.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton70.TabIndex = 149
        Me.RadioButton70.UseVisualStyleBackColor = False
        '
        'RadioButton69
        '
        Me.RadioButton69.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton69.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton69.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton69.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton69.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton69.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton69.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton69.Location = New System.Drawing.Point(3, 4989)
        Me.RadioButton69.Name = "RadioButton69"
        Me.RadioButton69.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton69.TabIndex = 148
        Me.RadioButton69.UseVisualStyleBackColor = False
        '
        'RadioButton68
        '
        Me.RadioButton68.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton68.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton68.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton68.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton68.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton68.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton68.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton68.Location = New System.Drawing.Point(3, 4909)
        Me.RadioButton68.Name = "RadioButton68"
        Me.RadioButton68.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton68.TabIndex = 147
        Me.RadioButton68.UseVisualStyleBackColor = False
        '
        'RadioButton67
        '
        Me.RadioButton67.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton67.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton67.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton67.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton67.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton67.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton67.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton67.Location = New System.Drawing.Point(3, 4815)
        Me.RadioButton67.Name = "RadioButton67"
        Me.RadioButton67.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton67.TabIndex = 146
        Me.RadioButton67.UseVisualStyleBackColor = False
        '
        'RadioButton66
        '
        Me.RadioButton66.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton66.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton66.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton66.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton66.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton66.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton66.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton66.Location = New System.Drawing.Point(3, 4740)
        Me.RadioButton66.Name = "RadioButton66"
        Me.RadioButton66.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton66.TabIndex = 145
        Me.RadioButton66.UseVisualStyleBackColor = False
        '
        'RadioButton65
        '
        Me.RadioButton65.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton65.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton65.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton65.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton65.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton65.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton65.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton65.Location = New System.Drawing.Point(3, 4666)
        Me.RadioButton65.Name = "RadioButton65"
        Me.RadioButton65.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton65.TabIndex = 144
        Me.RadioButton65.UseVisualStyleBackColor = False
        '
        'RadioButton64
        '
        Me.RadioButton64.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton64.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton64.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton64.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton64.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton64.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton64.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton64.Location = New System.Drawing.Point(3, 4595)
        Me.RadioButton64.Name = "RadioButton64"
        Me.RadioButton64.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton64.TabIndex = 143
        Me.RadioButton64.UseVisualStyleBackColor = False
        '
        'RadioButton63
        '
        Me.RadioButton63.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton63.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton63.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton63.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton63.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton63.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton63.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton63.Location = New System.Drawing.Point(3, 4532)
        Me.RadioButton63.Name = "RadioButton63"
        Me.RadioButton63.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton63.TabIndex = 142
        Me.RadioButton63.UseVisualStyleBackColor = False
        '
        'RadioButton62
        '
        Me.RadioButton62.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton62.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton62.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton62.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton62.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton62.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton62.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton62.Location = New System.Drawing.Point(3, 4444)
        Me.RadioButton62.Name = "RadioButton62"
        Me.RadioButton62.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton62.TabIndex = 141
        Me.RadioButton62.UseVisualStyleBackColor = False
        '
        'RadioButton61
        '
        Me.RadioButton61.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton61.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton61.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton61.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton61.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton61.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton61.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton61.Location = New System.Drawing.Point(3, 4356)
        Me.RadioButton61.Name = "RadioButton61"
        Me.RadioButton61.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton61.TabIndex = 140
        Me.RadioButton61.UseVisualStyleBackColor = False
        '
        'RadioButton60
        '
        Me.RadioButton60.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton60.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton60.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton60.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton60.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton60.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton60.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton60.Location = New System.Drawing.Point(3, 4279)
        Me.RadioButton60.Name = "RadioButton60"
        Me.RadioButton60.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton60.TabIndex = 139
        Me.RadioButton60.UseVisualStyleBackColor = False
        '
        'RadioButton59
        '
        Me.RadioButton59.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton59.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton59.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton59.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton59.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton59.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton59.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton59.Location = New System.Drawing.Point(3, 4207)
        Me.RadioButton59.Name = "RadioButton59"
        Me.RadioButton59.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton59.TabIndex = 138
        Me.RadioButton59.UseVisualStyleBackColor = False
        '
        'RadioButton58
        '
        Me.RadioButton58.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton58.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton58.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton58.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton58.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton58.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton58.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton58.Location = New System.Drawing.Point(3, 4137)
        Me.RadioButton58.Name = "RadioButton58"
        Me.RadioButton58.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton58.TabIndex = 137
        Me.RadioButton58.UseVisualStyleBackColor = False
        '
        'RadioButton57
        '
        Me.RadioButton57.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton57.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton57.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton57.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton57.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton57.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton57.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton57.Location = New System.Drawing.Point(3, 4075)
        Me.RadioButton57.Name = "RadioButton57"
        Me.RadioButton57.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton57.TabIndex = 136
        Me.RadioButton57.UseVisualStyleBackColor = False
        '
        'RadioButton56
        '
        Me.RadioButton56.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton56.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton56.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton56.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton56.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton56.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton56.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton56.Location = New System.Drawing.Point(3, 3995)
        Me.RadioButton56.Name = "RadioButton56"
        Me.RadioButton56.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton56.TabIndex = 135
        Me.RadioButton56.UseVisualStyleBackColor = False
        '
        'RadioButton55
        '
        Me.RadioButton55.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton55.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton55.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton55.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton55.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton55.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton55.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton55.Location = New System.Drawing.Point(3, 3901)
        Me.RadioButton55.Name = "RadioButton55"
        Me.RadioButton55.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton55.TabIndex = 134
        Me.RadioButton55.UseVisualStyleBackColor = False
        '
        'RadioButton54
        '
        Me.RadioButton54.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton54.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton54.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton54.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton54.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton54.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton54.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton54.Location = New System.Drawing.Point(3, 3827)
        Me.RadioButton54.Name = "RadioButton54"
        Me.RadioButton54.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton54.TabIndex = 133
        Me.RadioButton54.UseVisualStyleBackColor = False
        '
        'RadioButton53
        '
        Me.RadioButton53.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton53.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton53.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton53.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton53.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton53.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton53.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton53.Location = New System.Drawing.Point(3, 3751)
        Me.RadioButton53.Name = "RadioButton53"
        Me.RadioButton53.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton53.TabIndex = 132
        Me.RadioButton53.UseVisualStyleBackColor = False
        '
        'RadioButton52
        '
        Me.RadioButton52.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton52.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton52.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton52.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton52.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton52.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton52.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton52.Location = New System.Drawing.Point(3, 3683)
        Me.RadioButton52.Name = "RadioButton52"
        Me.RadioButton52.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton52.TabIndex = 131
        Me.RadioButton52.UseVisualStyleBackColor = False
        '
        'RadioButton51
        '
        Me.RadioButton51.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton51.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton51.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton51.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton51.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton51.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton51.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton51.Location = New System.Drawing.Point(3, 3621)
        Me.RadioButton51.Name = "RadioButton51"
        Me.RadioButton51.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton51.TabIndex = 130
        Me.RadioButton51.UseVisualStyleBackColor = False
        '
        'RadioButton50
        '
        Me.RadioButton50.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton50.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton50.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton50.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton50.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton50.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton50.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton50.Location = New System.Drawing.Point(3, 3539)
        Me.RadioButton50.Name = "RadioButton50"
        Me.RadioButton50.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton50.TabIndex = 129
        Me.RadioButton50.UseVisualStyleBackColor = False
        '
        'RadioButton49
        '
        Me.RadioButton49.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton49.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton49.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton49.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton49.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton49.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton49.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton49.Location = New System.Drawing.Point(3, 3449)
        Me.RadioButton49.Name = "RadioButton49"
        Me.RadioButton49.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton49.TabIndex = 128
        Me.RadioButton49.UseVisualStyleBackColor = False
        '
        'RadioButton48
        '
        Me.RadioButton48.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton48.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton48.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton48.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton48.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton48.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton48.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton48.Location = New System.Drawing.Point(3, 3370)
        Me.RadioButton48.Name = "RadioButton48"
        Me.RadioButton48.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton48.TabIndex = 127
        Me.RadioButton48.UseVisualStyleBackColor = False
        '
        'RadioButton47
        '
        Me.RadioButton47.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton47.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton47.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton47.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton47.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton47.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton47.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton47.Location = New System.Drawing.Point(3, 3295)
        Me.RadioButton47.Name = "RadioButton47"
        Me.RadioButton47.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton47.TabIndex = 126
        Me.RadioButton47.UseVisualStyleBackColor = False
        '
        'RadioButton46
        '
        Me.RadioButton46.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton46.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton46.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton46.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton46.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton46.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton46.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton46.Location = New System.Drawing.Point(3, 3225)
        Me.RadioButton46.Name = "RadioButton46"
        Me.RadioButton46.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton46.TabIndex = 125
        Me.RadioButton46.UseVisualStyleBackColor = False
        '
        'RadioButton45
        '
        Me.RadioButton45.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton45.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton45.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton45.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton45.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton45.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton45.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton45.Location = New System.Drawing.Point(3, 3163)
        Me.RadioButton45.Name = "RadioButton45"
        Me.RadioButton45.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton45.TabIndex = 124
        Me.RadioButton45.UseVisualStyleBackColor = False
        '
        'RadioButton44
        '
        Me.RadioButton44.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton44.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton44.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton44.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton44.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton44.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton44.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton44.Location = New System.Drawing.Point(3, 3081)
        Me.RadioButton44.Name = "RadioButton44"
        Me.RadioButton44.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton44.TabIndex = 123
        Me.RadioButton44.UseVisualStyleBackColor = False
        '
        'RadioButton43
        '
        Me.RadioButton43.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton43.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton43.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton43.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton43.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton43.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton43.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton43.Location = New System.Drawing.Point(3, 2993)
        Me.RadioButton43.Name = "RadioButton43"
        Me.RadioButton43.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton43.TabIndex = 122
        Me.RadioButton43.UseVisualStyleBackColor = False
        '
        'RadioButton42
        '
        Me.RadioButton42.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton42.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton42.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton42.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton42.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton42.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton42.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton42.Location = New System.Drawing.Point(3, 2914)
        Me.RadioButton42.Name = "RadioButton42"
        Me.RadioButton42.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton42.TabIndex = 121
        Me.RadioButton42.UseVisualStyleBackColor = False
        '
        'RadioButton41
        '
        Me.RadioButton41.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton41.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton41.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton41.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton41.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton41.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton41.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton41.Location = New System.Drawing.Point(3, 2843)
        Me.RadioButton41.Name = "RadioButton41"
        Me.RadioButton41.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton41.TabIndex = 120
        Me.RadioButton41.UseVisualStyleBackColor = False
        '
        'RadioButton40
        '
        Me.RadioButton40.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton40.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton40.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton40.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton40.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton40.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton40.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton40.Location = New System.Drawing.Point(3, 2772)
        Me.RadioButton40.Name = "RadioButton40"
        Me.RadioButton40.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton40.TabIndex = 119
        Me.RadioButton40.UseVisualStyleBackColor = False
        '
        'RadioButton39
        '
        Me.RadioButton39.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton39.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton39.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton39.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton39.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton39.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton39.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton39.Location = New System.Drawing.Point(3, 2707)
        Me.RadioButton39.Name = "RadioButton39"
        Me.RadioButton39.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton39.TabIndex = 118
        Me.RadioButton39.UseVisualStyleBackColor = False
        '
        'RadioButton38
        '
        Me.RadioButton38.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton38.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton38.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton38.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton38.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton38.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton38.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton38.Location = New System.Drawing.Point(3, 2620)
        Me.RadioButton38.Name = "RadioButton38"
        Me.RadioButton38.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton38.TabIndex = 117
        Me.RadioButton38.UseVisualStyleBackColor = False
        '
        'RadioButton37
        '
        Me.RadioButton37.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton37.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton37.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton37.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton37.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton37.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton37.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton37.Location = New System.Drawing.Point(3, 2533)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton37.TabIndex = 116
        Me.RadioButton37.UseVisualStyleBackColor = False
        '
        'RadioButton36
        '
        Me.RadioButton36.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton36.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton36.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton36.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton36.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton36.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton36.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton36.Location = New System.Drawing.Point(3, 2460)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton36.TabIndex = 115
        Me.RadioButton36.UseVisualStyleBackColor = False
        '
        'RadioButton35
        '
        Me.RadioButton35.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton35.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton35.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton35.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton35.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton35.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton35.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton35.Location = New System.Drawing.Point(3, 2387)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton35.TabIndex = 114
        Me.RadioButton35.UseVisualStyleBackColor = False
        '
        'RadioButton34
        '
        Me.RadioButton34.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton34.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton34.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton34.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton34.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton34.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton34.Location = New System.Drawing.Point(3, 2312)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton34.TabIndex = 113
        Me.RadioButton34.UseVisualStyleBackColor = False
        '
        'RadioButton33
        '
        Me.RadioButton33.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton33.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton33.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton33.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton33.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton33.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton33.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton33.Location = New System.Drawing.Point(3, 2248)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton33.TabIndex = 112
        Me.RadioButton33.UseVisualStyleBackColor = False
        '
        'RadioButton32
        '
        Me.RadioButton32.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton32.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton32.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton32.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton32.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton32.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton32.Location = New System.Drawing.Point(3, 2163)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton32.TabIndex = 111
        Me.RadioButton32.UseVisualStyleBackColor = False
        '
        'RadioButton31
        '
        Me.RadioButton31.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton31.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton31.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton31.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton31.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton31.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton31.Location = New System.Drawing.Point(3, 2075)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton31.TabIndex = 110
        Me.RadioButton31.UseVisualStyleBackColor = False
        '
        'RadioButton30
        '
        Me.RadioButton30.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton30.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton30.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton30.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton30.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton30.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton30.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton30.Location = New System.Drawing.Point(3, 2000)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton30.TabIndex = 109
        Me.RadioButton30.UseVisualStyleBackColor = False
        '
        'RadioButton29
        '
        Me.RadioButton29.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton29.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton29.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton29.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton29.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton29.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton29.Location = New System.Drawing.Point(3, 1929)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton29.TabIndex = 108
        Me.RadioButton29.UseVisualStyleBackColor = False
        '
        'RadioButton28
        '
        Me.RadioButton28.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton28.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton28.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton28.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton28.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton28.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton28.Location = New System.Drawing.Point(3, 1857)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton28.TabIndex = 107
        Me.RadioButton28.UseVisualStyleBackColor = False
        '
        'RadioButton27
        '
        Me.RadioButton27.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton27.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton27.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton27.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton27.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton27.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton27.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton27.Location = New System.Drawing.Point(3, 1791)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton27.TabIndex = 106
        Me.RadioButton27.UseVisualStyleBackColor = False
        '
        'RadioButton26
        '
        Me.RadioButton26.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton26.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton26.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton26.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton26.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton26.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton26.Location = New System.Drawing.Point(3, 1709)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton26.TabIndex = 105
        Me.RadioButton26.UseVisualStyleBackColor = False
        '
        'RadioButton25
        '
        Me.RadioButton25.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton25.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton25.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton25.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton25.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton25.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton25.Location = New System.Drawing.Point(3, 1619)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton25.TabIndex = 104
        Me.RadioButton25.UseVisualStyleBackColor = False
        '
        'RadioButton24
        '
        Me.RadioButton24.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton24.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton24.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton24.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton24.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton24.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton24.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton24.Location = New System.Drawing.Point(3, 1543)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton24.TabIndex = 103
        Me.RadioButton24.UseVisualStyleBackColor = False
        '
        'RadioButton23
        '
        Me.RadioButton23.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton23.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton23.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton23.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton23.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton23.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton23.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton23.Location = New System.Drawing.Point(3, 1467)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton23.TabIndex = 102
        Me.RadioButton23.UseVisualStyleBackColor = False
        '
        'RadioButton22
        '
        Me.RadioButton22.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton22.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton22.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton22.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton22.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton22.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton22.Location = New System.Drawing.Point(3, 1397)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton22.TabIndex = 101
        Me.RadioButton22.UseVisualStyleBackColor = False
        '
        'RadioButton21
        '
        Me.RadioButton21.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton21.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton21.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton21.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton21.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton21.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton21.Location = New System.Drawing.Point(3, 1334)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton21.TabIndex = 100
        Me.RadioButton21.UseVisualStyleBackColor = False
        '
        'RadioButton20
        '
        Me.RadioButton20.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton20.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton20.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton20.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton20.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton20.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton20.Location = New System.Drawing.Point(3, 1285)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton20.TabIndex = 99
        Me.RadioButton20.UseVisualStyleBackColor = False
        '
        'RadioButton19
        '
        Me.RadioButton19.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton19.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton19.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton19.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton19.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton19.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton19.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton19.Location = New System.Drawing.Point(3, 1241)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton19.TabIndex = 98
        Me.RadioButton19.UseVisualStyleBackColor = False
        '
        'RadioButton18
        '
        Me.RadioButton18.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton18.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton18.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton18.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton18.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton18.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton18.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton18.Location = New System.Drawing.Point(3, 1204)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton18.TabIndex = 97
        Me.RadioButton18.UseVisualStyleBackColor = False
        '
        'RadioButton17
        '
        Me.RadioButton17.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton17.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton17.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton17.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton17.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton17.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton17.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton17.Location = New System.Drawing.Point(3, 1169)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton17.TabIndex = 96
        Me.RadioButton17.UseVisualStyleBackColor = False
        '
        'RadioButton16
        '
        Me.RadioButton16.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton16.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton16.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton16.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton16.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton16.Location = New System.Drawing.Point(3, 1098)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton16.TabIndex = 95
        Me.RadioButton16.UseVisualStyleBackColor = False
        '
        'RadioButton15
        '
        Me.RadioButton15.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton15.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton15.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton15.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton15.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton15.Location = New System.Drawing.Point(3, 1008)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton15.TabIndex = 94
        Me.RadioButton15.UseVisualStyleBackColor = False
        '
        'RadioButton14
        '
        Me.RadioButton14.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton14.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton14.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton14.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton14.Location = New System.Drawing.Point(3, 932)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton14.TabIndex = 93
        Me.RadioButton14.UseVisualStyleBackColor = False
        '
        'RadioButton13
        '
        Me.RadioButton13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton13.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton13.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton13.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton13.Location = New System.Drawing.Point(3, 854)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton13.TabIndex = 92
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'RadioButton12
        '
        Me.RadioButton12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton12.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton12.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton12.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton12.Location = New System.Drawing.Point(3, 783)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton12.TabIndex = 91
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'RadioButton11
        '
        Me.RadioButton11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton11.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton11.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton11.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton11.Location = New System.Drawing.Point(3, 721)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton11.TabIndex = 90
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton10.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton10.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton10.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton10.Location = New System.Drawing.Point(3, 641)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton10.TabIndex = 89
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'RadioButton9
        '
        Me.RadioButton9.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton9.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton9.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton9.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton9.Location = New System.Drawing.Point(3, 552)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton9.TabIndex = 88
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'RadioButton8
        '
        Me.RadioButton8.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton8.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton8.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton8.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton8.Location = New System.Drawing.Point(3, 475)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton8.TabIndex = 87
        Me.RadioButton8.UseVisualStyleBackColor = False
        '
        'RadioButton7
        '
        Me.RadioButton7.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton7.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton7.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton7.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton7.Location = New System.Drawing.Point(3, 400)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton7.TabIndex = 86
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'RadioButton6
        '
        Me.RadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton6.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton6.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton6.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton6.Location = New System.Drawing.Point(3, 330)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton6.TabIndex = 85
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton5.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton5.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton5.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton5.Location = New System.Drawing.Point(3, 266)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton5.TabIndex = 84
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton4.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton4.Location = New System.Drawing.Point(3, 215)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton4.TabIndex = 83
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton3.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton3.Location = New System.Drawing.Point(3, 171)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton3.TabIndex = 82
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton2.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton2.Location = New System.Drawing.Point(3, 136)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton2.TabIndex = 81
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton1.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.RadioButton1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Firebrick
        Me.RadioButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.IndianRed
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.RadioButton1.Location = New System.Drawing.Point(3, 101)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(60, 20)
        Me.RadioButton1.TabIndex = 80
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(710, 5940)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'frmFonts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(763, 375)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFonts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fonts"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
