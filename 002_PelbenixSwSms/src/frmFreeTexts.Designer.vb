<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFreeTexts
    Inherits System.Windows.Forms.Form

    'Formular esetén felülírja a Dispose metódust, hogy megtisztítsa a komponens listát.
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

    'Szükséges a Windows Form-tervezőhöz
    Private components As System.ComponentModel.IContainer

    'MEGJEGYZÉS: a következő eljárás szükséges a Windows Form-tervezőhöz
    'A módosítás CSAK a Windows Form-tervezőt használva lehetséges.  
    'Ne szerkessze a kódszerkesztőben.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFreeTexts))
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.txtFreeText04 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.txtFreeText02 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtFreeText03 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtFreetext01 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlDialogResult = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.txtFreeText08 = New System.Windows.Forms.TextBox
        Me.txtFreeText09 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.txtFreeText10 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.txtFreeText05 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.txtFreeText06 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtFreeText07 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.Panel21.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel21
        '
        Me.Panel21.BackgroundImage = CType(resources.GetObject("Panel21.BackgroundImage"), System.Drawing.Image)
        Me.Panel21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel21.Controls.Add(Me.txtFreeText04)
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Location = New System.Drawing.Point(14, 179)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(622, 38)
        Me.Panel21.TabIndex = 137
        '
        'txtFreeText04
        '
        Me.txtFreeText04.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText04.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText04.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText04.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText04.MaxLength = 25
        Me.txtFreeText04.Name = "txtFreeText04"
        Me.txtFreeText04.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText04.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Location = New System.Drawing.Point(4, 0)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(170, 38)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "HEADING 4"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel17
        '
        Me.Panel17.BackgroundImage = CType(resources.GetObject("Panel17.BackgroundImage"), System.Drawing.Image)
        Me.Panel17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel17.Controls.Add(Me.txtFreeText02)
        Me.Panel17.Controls.Add(Me.Label18)
        Me.Panel17.Location = New System.Drawing.Point(14, 93)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(622, 38)
        Me.Panel17.TabIndex = 131
        '
        'txtFreeText02
        '
        Me.txtFreeText02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText02.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText02.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText02.MaxLength = 25
        Me.txtFreeText02.Name = "txtFreeText02"
        Me.txtFreeText02.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText02.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Location = New System.Drawing.Point(4, 0)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 38)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "HEADING 2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFreeText03
        '
        Me.txtFreeText03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText03.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText03.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText03.MaxLength = 25
        Me.txtFreeText03.Name = "txtFreeText03"
        Me.txtFreeText03.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText03.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(4, 0)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 38)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "HEADING 3"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel19
        '
        Me.Panel19.BackgroundImage = CType(resources.GetObject("Panel19.BackgroundImage"), System.Drawing.Image)
        Me.Panel19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel19.Controls.Add(Me.txtFreeText03)
        Me.Panel19.Controls.Add(Me.Label20)
        Me.Panel19.Location = New System.Drawing.Point(14, 136)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(622, 38)
        Me.Panel19.TabIndex = 134
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(135, 8)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(112, 35)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Použiť"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(18, 7)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 38)
        Me.Label4.TabIndex = 159
        Me.Label4.Text = "HEADING"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.txtFreetext01)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Location = New System.Drawing.Point(14, 50)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(622, 38)
        Me.Panel5.TabIndex = 128
        '
        'txtFreetext01
        '
        Me.txtFreetext01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreetext01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreetext01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreetext01.Location = New System.Drawing.Point(190, 9)
        Me.txtFreetext01.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreetext01.MaxLength = 25
        Me.txtFreetext01.Name = "txtFreetext01"
        Me.txtFreetext01.Size = New System.Drawing.Size(420, 19)
        Me.txtFreetext01.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(4, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 38)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "HEADING 1"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(696, 0)
        Me.Panel54.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(270, 51)
        Me.Panel54.TabIndex = 8
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(15, 8)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 35)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "&Zrušiť"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 544)
        Me.pnlDialogResult.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(966, 51)
        Me.pnlDialogResult.TabIndex = 158
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.Location = New System.Drawing.Point(4, 0)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(170, 38)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "LEGEND 3"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel29
        '
        Me.Panel29.BackgroundImage = CType(resources.GetObject("Panel29.BackgroundImage"), System.Drawing.Image)
        Me.Panel29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel29.Controls.Add(Me.txtFreeText08)
        Me.Panel29.Controls.Add(Me.Label30)
        Me.Panel29.Location = New System.Drawing.Point(14, 351)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(622, 38)
        Me.Panel29.TabIndex = 149
        '
        'txtFreeText08
        '
        Me.txtFreeText08.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText08.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText08.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText08.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText08.MaxLength = 25
        Me.txtFreeText08.Name = "txtFreeText08"
        Me.txtFreeText08.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText08.TabIndex = 3
        '
        'txtFreeText09
        '
        Me.txtFreeText09.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText09.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText09.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText09.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText09.MaxLength = 25
        Me.txtFreeText09.Name = "txtFreeText09"
        Me.txtFreeText09.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText09.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Location = New System.Drawing.Point(4, 0)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(170, 38)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "LEGEND 4"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel31
        '
        Me.Panel31.BackgroundImage = CType(resources.GetObject("Panel31.BackgroundImage"), System.Drawing.Image)
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel31.Controls.Add(Me.txtFreeText09)
        Me.Panel31.Controls.Add(Me.Label32)
        Me.Panel31.Location = New System.Drawing.Point(14, 394)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(622, 38)
        Me.Panel31.TabIndex = 152
        '
        'txtFreeText10
        '
        Me.txtFreeText10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText10.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText10.MaxLength = 25
        Me.txtFreeText10.Name = "txtFreeText10"
        Me.txtFreeText10.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText10.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(4, 0)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(170, 38)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "LEGEND 5"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel33
        '
        Me.Panel33.BackgroundImage = CType(resources.GetObject("Panel33.BackgroundImage"), System.Drawing.Image)
        Me.Panel33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel33.Controls.Add(Me.txtFreeText10)
        Me.Panel33.Controls.Add(Me.Label34)
        Me.Panel33.Location = New System.Drawing.Point(14, 437)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(622, 38)
        Me.Panel33.TabIndex = 155
        '
        'txtFreeText05
        '
        Me.txtFreeText05.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText05.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText05.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText05.MaxLength = 25
        Me.txtFreeText05.Name = "txtFreeText05"
        Me.txtFreeText05.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText05.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Location = New System.Drawing.Point(4, 0)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 38)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "HEADING 5"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel23
        '
        Me.Panel23.BackgroundImage = CType(resources.GetObject("Panel23.BackgroundImage"), System.Drawing.Image)
        Me.Panel23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel23.Controls.Add(Me.txtFreeText05)
        Me.Panel23.Controls.Add(Me.Label24)
        Me.Panel23.Location = New System.Drawing.Point(14, 222)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(622, 38)
        Me.Panel23.TabIndex = 140
        '
        'txtFreeText06
        '
        Me.txtFreeText06.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText06.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText06.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText06.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText06.MaxLength = 25
        Me.txtFreeText06.Name = "txtFreeText06"
        Me.txtFreeText06.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText06.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Location = New System.Drawing.Point(4, 0)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 38)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "LEGEND 1"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFreeText07
        '
        Me.txtFreeText07.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFreeText07.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFreeText07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFreeText07.Location = New System.Drawing.Point(190, 9)
        Me.txtFreeText07.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFreeText07.MaxLength = 25
        Me.txtFreeText07.Name = "txtFreeText07"
        Me.txtFreeText07.Size = New System.Drawing.Size(420, 19)
        Me.txtFreeText07.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label28.Location = New System.Drawing.Point(4, 0)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(170, 38)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "LEGEND 2"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel27
        '
        Me.Panel27.BackgroundImage = CType(resources.GetObject("Panel27.BackgroundImage"), System.Drawing.Image)
        Me.Panel27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel27.Controls.Add(Me.txtFreeText07)
        Me.Panel27.Controls.Add(Me.Label28)
        Me.Panel27.Location = New System.Drawing.Point(14, 308)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(622, 38)
        Me.Panel27.TabIndex = 146
        '
        'Panel25
        '
        Me.Panel25.BackgroundImage = CType(resources.GetObject("Panel25.BackgroundImage"), System.Drawing.Image)
        Me.Panel25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel25.Controls.Add(Me.txtFreeText06)
        Me.Panel25.Controls.Add(Me.Label26)
        Me.Panel25.Location = New System.Drawing.Point(14, 265)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(622, 38)
        Me.Panel25.TabIndex = 143
        '
        'frmFreeTexts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(966, 595)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel25)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFreeTexts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Free texts"
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText04 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText02 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFreeText03 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtFreetext01 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText08 As System.Windows.Forms.TextBox
    Friend WithEvents txtFreeText09 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText10 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText05 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents txtFreeText06 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtFreeText07 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel

End Class
