<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTraceability
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTraceability))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtText01 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpData = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtText28 = New System.Windows.Forms.TextBox()
        Me.txtText02 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtText06 = New System.Windows.Forms.TextBox()
        Me.txtText22 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtText17 = New System.Windows.Forms.TextBox()
        Me.txtText32 = New System.Windows.Forms.TextBox()
        Me.txtText38 = New System.Windows.Forms.TextBox()
        Me.txtText12 = New System.Windows.Forms.TextBox()
        Me.txtText15 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtText26 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtText09 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtText08 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtText36 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtText33 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtText10 = New System.Windows.Forms.TextBox()
        Me.txtText20 = New System.Windows.Forms.TextBox()
        Me.txtText37 = New System.Windows.Forms.TextBox()
        Me.txtText13 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtText18 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtText03 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtText11 = New System.Windows.Forms.TextBox()
        Me.txtText30 = New System.Windows.Forms.TextBox()
        Me.txtText23 = New System.Windows.Forms.TextBox()
        Me.txtText14 = New System.Windows.Forms.TextBox()
        Me.txtText27 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtText19 = New System.Windows.Forms.TextBox()
        Me.txtText31 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtText35 = New System.Windows.Forms.TextBox()
        Me.txtText04 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtText07 = New System.Windows.Forms.TextBox()
        Me.txtText24 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtText40 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtText21 = New System.Windows.Forms.TextBox()
        Me.txtText29 = New System.Windows.Forms.TextBox()
        Me.txtText16 = New System.Windows.Forms.TextBox()
        Me.txtText39 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtText25 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtText05 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtText34 = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOnlyUpdate = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tpData.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "TEXT 01"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText01
        '
        Me.txtText01.BackColor = System.Drawing.Color.White
        Me.txtText01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText01.Location = New System.Drawing.Point(79, 29)
        Me.txtText01.MaxLength = 25
        Me.txtText01.Name = "txtText01"
        Me.txtText01.Size = New System.Drawing.Size(200, 20)
        Me.txtText01.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpData)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(594, 585)
        Me.TabControl1.TabIndex = 0
        '
        'tpData
        '
        Me.tpData.BackColor = System.Drawing.SystemColors.Control
        Me.tpData.Controls.Add(Me.Label4)
        Me.tpData.Controls.Add(Me.txtNumber)
        Me.tpData.Controls.Add(Me.Label2)
        Me.tpData.Controls.Add(Me.txtName)
        Me.tpData.Controls.Add(Me.GroupBox1)
        Me.tpData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tpData.Location = New System.Drawing.Point(4, 22)
        Me.tpData.Name = "tpData"
        Me.tpData.Padding = New System.Windows.Forms.Padding(3)
        Me.tpData.Size = New System.Drawing.Size(586, 559)
        Me.tpData.TabIndex = 0
        Me.tpData.Text = "DATA"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Číslo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNumber.Location = New System.Drawing.Point(218, 9)
        Me.txtNumber.MaxLength = 25
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(67, 13)
        Me.txtNumber.TabIndex = 0
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtName.Location = New System.Drawing.Point(85, 33)
        Me.txtName.MaxLength = 25
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(200, 20)
        Me.txtName.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.txtText28)
        Me.GroupBox1.Controls.Add(Me.txtText02)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txtText06)
        Me.GroupBox1.Controls.Add(Me.txtText22)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.txtText17)
        Me.GroupBox1.Controls.Add(Me.txtText32)
        Me.GroupBox1.Controls.Add(Me.txtText01)
        Me.GroupBox1.Controls.Add(Me.txtText38)
        Me.GroupBox1.Controls.Add(Me.txtText12)
        Me.GroupBox1.Controls.Add(Me.txtText15)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.txtText26)
        Me.GroupBox1.Controls.Add(Me.Label61)
        Me.GroupBox1.Controls.Add(Me.txtText09)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.txtText08)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.txtText36)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtText33)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label64)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.txtText10)
        Me.GroupBox1.Controls.Add(Me.txtText20)
        Me.GroupBox1.Controls.Add(Me.txtText37)
        Me.GroupBox1.Controls.Add(Me.txtText13)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.txtText18)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label65)
        Me.GroupBox1.Controls.Add(Me.txtText03)
        Me.GroupBox1.Controls.Add(Me.Label67)
        Me.GroupBox1.Controls.Add(Me.txtText11)
        Me.GroupBox1.Controls.Add(Me.txtText30)
        Me.GroupBox1.Controls.Add(Me.txtText23)
        Me.GroupBox1.Controls.Add(Me.txtText14)
        Me.GroupBox1.Controls.Add(Me.txtText27)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.txtText19)
        Me.GroupBox1.Controls.Add(Me.txtText31)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.txtText35)
        Me.GroupBox1.Controls.Add(Me.txtText04)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.txtText07)
        Me.GroupBox1.Controls.Add(Me.txtText24)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtText40)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.txtText21)
        Me.GroupBox1.Controls.Add(Me.txtText29)
        Me.GroupBox1.Controls.Add(Me.txtText16)
        Me.GroupBox1.Controls.Add(Me.txtText39)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtText25)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Controls.Add(Me.txtText05)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtText34)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(572, 430)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Texty"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(285, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "TEXT 21"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(285, 129)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(65, 13)
        Me.Label60.TabIndex = 39
        Me.Label60.Text = "TEXT 26"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "TEXT 03"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(285, 319)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(65, 13)
        Me.Label70.TabIndex = 69
        Me.Label70.Text = "TEXT 36"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(6, 317)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 13)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "TEXT 16"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText28
        '
        Me.txtText28.BackColor = System.Drawing.Color.White
        Me.txtText28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText28.Location = New System.Drawing.Point(358, 164)
        Me.txtText28.MaxLength = 25
        Me.txtText28.Name = "txtText28"
        Me.txtText28.Size = New System.Drawing.Size(200, 20)
        Me.txtText28.TabIndex = 27
        '
        'txtText02
        '
        Me.txtText02.BackColor = System.Drawing.Color.White
        Me.txtText02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText02.Location = New System.Drawing.Point(79, 48)
        Me.txtText02.MaxLength = 25
        Me.txtText02.Name = "txtText02"
        Me.txtText02.Size = New System.Drawing.Size(200, 20)
        Me.txtText02.TabIndex = 1
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(285, 243)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(65, 13)
        Me.Label66.TabIndex = 75
        Me.Label66.Text = "TEXT 32"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 146)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "TEXT 07"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText06
        '
        Me.txtText06.BackColor = System.Drawing.Color.White
        Me.txtText06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText06.Location = New System.Drawing.Point(79, 124)
        Me.txtText06.MaxLength = 25
        Me.txtText06.Name = "txtText06"
        Me.txtText06.Size = New System.Drawing.Size(200, 20)
        Me.txtText06.TabIndex = 5
        '
        'txtText22
        '
        Me.txtText22.BackColor = System.Drawing.Color.White
        Me.txtText22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText22.Location = New System.Drawing.Point(358, 50)
        Me.txtText22.MaxLength = 25
        Me.txtText22.Name = "txtText22"
        Me.txtText22.Size = New System.Drawing.Size(200, 20)
        Me.txtText22.TabIndex = 21
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "TEXT 06"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(285, 338)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(65, 13)
        Me.Label71.TabIndex = 68
        Me.Label71.Text = "TEXT 37"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText17
        '
        Me.txtText17.BackColor = System.Drawing.Color.White
        Me.txtText17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText17.Location = New System.Drawing.Point(79, 333)
        Me.txtText17.MaxLength = 25
        Me.txtText17.Name = "txtText17"
        Me.txtText17.Size = New System.Drawing.Size(200, 20)
        Me.txtText17.TabIndex = 16
        '
        'txtText32
        '
        Me.txtText32.BackColor = System.Drawing.Color.White
        Me.txtText32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText32.Location = New System.Drawing.Point(358, 240)
        Me.txtText32.MaxLength = 25
        Me.txtText32.Name = "txtText32"
        Me.txtText32.Size = New System.Drawing.Size(200, 20)
        Me.txtText32.TabIndex = 31
        '
        'txtText38
        '
        Me.txtText38.BackColor = System.Drawing.Color.White
        Me.txtText38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText38.Location = New System.Drawing.Point(358, 354)
        Me.txtText38.MaxLength = 25
        Me.txtText38.Name = "txtText38"
        Me.txtText38.Size = New System.Drawing.Size(200, 20)
        Me.txtText38.TabIndex = 37
        '
        'txtText12
        '
        Me.txtText12.BackColor = System.Drawing.Color.White
        Me.txtText12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText12.Location = New System.Drawing.Point(79, 238)
        Me.txtText12.MaxLength = 25
        Me.txtText12.Name = "txtText12"
        Me.txtText12.Size = New System.Drawing.Size(200, 20)
        Me.txtText12.TabIndex = 11
        '
        'txtText15
        '
        Me.txtText15.BackColor = System.Drawing.Color.White
        Me.txtText15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText15.Location = New System.Drawing.Point(79, 295)
        Me.txtText15.MaxLength = 25
        Me.txtText15.Name = "txtText15"
        Me.txtText15.Size = New System.Drawing.Size(200, 20)
        Me.txtText15.TabIndex = 14
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(285, 110)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(65, 13)
        Me.Label59.TabIndex = 41
        Me.Label59.Text = "TEXT 25"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText26
        '
        Me.txtText26.BackColor = System.Drawing.Color.White
        Me.txtText26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText26.Location = New System.Drawing.Point(358, 126)
        Me.txtText26.MaxLength = 25
        Me.txtText26.Name = "txtText26"
        Me.txtText26.Size = New System.Drawing.Size(200, 20)
        Me.txtText26.TabIndex = 25
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(285, 148)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(65, 13)
        Me.Label61.TabIndex = 38
        Me.Label61.Text = "TEXT 27"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText09
        '
        Me.txtText09.BackColor = System.Drawing.Color.White
        Me.txtText09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText09.Location = New System.Drawing.Point(79, 181)
        Me.txtText09.MaxLength = 25
        Me.txtText09.Name = "txtText09"
        Me.txtText09.Size = New System.Drawing.Size(200, 20)
        Me.txtText09.TabIndex = 8
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(285, 53)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 13)
        Me.Label56.TabIndex = 45
        Me.Label56.Text = "TEXT 22"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(285, 300)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(65, 13)
        Me.Label69.TabIndex = 71
        Me.Label69.Text = "TEXT 35"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText08
        '
        Me.txtText08.BackColor = System.Drawing.Color.White
        Me.txtText08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText08.Location = New System.Drawing.Point(79, 162)
        Me.txtText08.MaxLength = 25
        Me.txtText08.Name = "txtText08"
        Me.txtText08.Size = New System.Drawing.Size(200, 20)
        Me.txtText08.TabIndex = 7
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(6, 241)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 13)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "TEXT 12"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(6, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "TEXT 09"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(6, 393)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "TEXT 20"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(285, 357)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(65, 13)
        Me.Label72.TabIndex = 67
        Me.Label72.Text = "TEXT 38"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText36
        '
        Me.txtText36.BackColor = System.Drawing.Color.White
        Me.txtText36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText36.Location = New System.Drawing.Point(358, 316)
        Me.txtText36.MaxLength = 25
        Me.txtText36.Name = "txtText36"
        Me.txtText36.Size = New System.Drawing.Size(200, 20)
        Me.txtText36.TabIndex = 35
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(6, 165)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "TEXT 08"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText33
        '
        Me.txtText33.BackColor = System.Drawing.Color.White
        Me.txtText33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText33.Location = New System.Drawing.Point(358, 259)
        Me.txtText33.MaxLength = 25
        Me.txtText33.Name = "txtText33"
        Me.txtText33.Size = New System.Drawing.Size(200, 20)
        Me.txtText33.TabIndex = 32
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(6, 279)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "TEXT 14"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(285, 91)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 13)
        Me.Label58.TabIndex = 43
        Me.Label58.Text = "TEXT 24"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "TEXT 02"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(285, 186)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(65, 13)
        Me.Label64.TabIndex = 34
        Me.Label64.Text = "TEXT 29"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(6, 260)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(65, 13)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "TEXT 13"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(285, 167)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 13)
        Me.Label62.TabIndex = 37
        Me.Label62.Text = "TEXT 28"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText10
        '
        Me.txtText10.BackColor = System.Drawing.Color.White
        Me.txtText10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText10.Location = New System.Drawing.Point(79, 200)
        Me.txtText10.MaxLength = 25
        Me.txtText10.Name = "txtText10"
        Me.txtText10.Size = New System.Drawing.Size(200, 20)
        Me.txtText10.TabIndex = 9
        '
        'txtText20
        '
        Me.txtText20.BackColor = System.Drawing.Color.White
        Me.txtText20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText20.Location = New System.Drawing.Point(79, 390)
        Me.txtText20.MaxLength = 25
        Me.txtText20.Name = "txtText20"
        Me.txtText20.Size = New System.Drawing.Size(200, 20)
        Me.txtText20.TabIndex = 19
        '
        'txtText37
        '
        Me.txtText37.BackColor = System.Drawing.Color.White
        Me.txtText37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText37.Location = New System.Drawing.Point(358, 335)
        Me.txtText37.MaxLength = 25
        Me.txtText37.Name = "txtText37"
        Me.txtText37.Size = New System.Drawing.Size(200, 20)
        Me.txtText37.TabIndex = 36
        '
        'txtText13
        '
        Me.txtText13.BackColor = System.Drawing.Color.White
        Me.txtText13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText13.Location = New System.Drawing.Point(79, 257)
        Me.txtText13.MaxLength = 25
        Me.txtText13.Name = "txtText13"
        Me.txtText13.Size = New System.Drawing.Size(200, 20)
        Me.txtText13.TabIndex = 12
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(285, 281)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(65, 13)
        Me.Label68.TabIndex = 73
        Me.Label68.Text = "TEXT 34"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText18
        '
        Me.txtText18.BackColor = System.Drawing.Color.White
        Me.txtText18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText18.Location = New System.Drawing.Point(79, 352)
        Me.txtText18.MaxLength = 25
        Me.txtText18.Name = "txtText18"
        Me.txtText18.Size = New System.Drawing.Size(200, 20)
        Me.txtText18.TabIndex = 17
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(6, 108)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "TEXT 05"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(285, 224)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(65, 13)
        Me.Label65.TabIndex = 60
        Me.Label65.Text = "TEXT 31"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText03
        '
        Me.txtText03.BackColor = System.Drawing.Color.White
        Me.txtText03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText03.Location = New System.Drawing.Point(79, 67)
        Me.txtText03.MaxLength = 25
        Me.txtText03.Name = "txtText03"
        Me.txtText03.Size = New System.Drawing.Size(200, 20)
        Me.txtText03.TabIndex = 2
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(285, 262)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(65, 13)
        Me.Label67.TabIndex = 76
        Me.Label67.Text = "TEXT 33"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText11
        '
        Me.txtText11.BackColor = System.Drawing.Color.White
        Me.txtText11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText11.Location = New System.Drawing.Point(79, 219)
        Me.txtText11.MaxLength = 25
        Me.txtText11.Name = "txtText11"
        Me.txtText11.Size = New System.Drawing.Size(200, 20)
        Me.txtText11.TabIndex = 10
        '
        'txtText30
        '
        Me.txtText30.BackColor = System.Drawing.Color.White
        Me.txtText30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText30.Location = New System.Drawing.Point(358, 202)
        Me.txtText30.MaxLength = 25
        Me.txtText30.Name = "txtText30"
        Me.txtText30.Size = New System.Drawing.Size(200, 20)
        Me.txtText30.TabIndex = 29
        '
        'txtText23
        '
        Me.txtText23.BackColor = System.Drawing.Color.White
        Me.txtText23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText23.Location = New System.Drawing.Point(358, 69)
        Me.txtText23.MaxLength = 25
        Me.txtText23.Name = "txtText23"
        Me.txtText23.Size = New System.Drawing.Size(200, 20)
        Me.txtText23.TabIndex = 22
        '
        'txtText14
        '
        Me.txtText14.BackColor = System.Drawing.Color.White
        Me.txtText14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText14.Location = New System.Drawing.Point(79, 276)
        Me.txtText14.MaxLength = 25
        Me.txtText14.Name = "txtText14"
        Me.txtText14.Size = New System.Drawing.Size(200, 20)
        Me.txtText14.TabIndex = 13
        '
        'txtText27
        '
        Me.txtText27.BackColor = System.Drawing.Color.White
        Me.txtText27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText27.Location = New System.Drawing.Point(358, 145)
        Me.txtText27.MaxLength = 25
        Me.txtText27.Name = "txtText27"
        Me.txtText27.Size = New System.Drawing.Size(200, 20)
        Me.txtText27.TabIndex = 26
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(6, 298)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "TEXT 15"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Location = New System.Drawing.Point(285, 376)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 13)
        Me.Label74.TabIndex = 64
        Me.Label74.Text = "TEXT 39"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText19
        '
        Me.txtText19.BackColor = System.Drawing.Color.White
        Me.txtText19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText19.Location = New System.Drawing.Point(79, 371)
        Me.txtText19.MaxLength = 25
        Me.txtText19.Name = "txtText19"
        Me.txtText19.Size = New System.Drawing.Size(200, 20)
        Me.txtText19.TabIndex = 18
        '
        'txtText31
        '
        Me.txtText31.BackColor = System.Drawing.Color.White
        Me.txtText31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText31.Location = New System.Drawing.Point(358, 221)
        Me.txtText31.MaxLength = 25
        Me.txtText31.Name = "txtText31"
        Me.txtText31.Size = New System.Drawing.Size(200, 20)
        Me.txtText31.TabIndex = 30
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(6, 336)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "TEXT 17"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText35
        '
        Me.txtText35.BackColor = System.Drawing.Color.White
        Me.txtText35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText35.Location = New System.Drawing.Point(358, 297)
        Me.txtText35.MaxLength = 25
        Me.txtText35.Name = "txtText35"
        Me.txtText35.Size = New System.Drawing.Size(200, 20)
        Me.txtText35.TabIndex = 34
        '
        'txtText04
        '
        Me.txtText04.BackColor = System.Drawing.Color.White
        Me.txtText04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText04.Location = New System.Drawing.Point(79, 86)
        Me.txtText04.MaxLength = 25
        Me.txtText04.Name = "txtText04"
        Me.txtText04.Size = New System.Drawing.Size(200, 20)
        Me.txtText04.TabIndex = 3
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(285, 395)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(65, 13)
        Me.Label73.TabIndex = 65
        Me.Label73.Text = "TEXT 40"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(6, 222)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 13)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "TEXT 11"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText07
        '
        Me.txtText07.BackColor = System.Drawing.Color.White
        Me.txtText07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText07.Location = New System.Drawing.Point(79, 143)
        Me.txtText07.MaxLength = 25
        Me.txtText07.Name = "txtText07"
        Me.txtText07.Size = New System.Drawing.Size(200, 20)
        Me.txtText07.TabIndex = 6
        '
        'txtText24
        '
        Me.txtText24.BackColor = System.Drawing.Color.White
        Me.txtText24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText24.Location = New System.Drawing.Point(358, 88)
        Me.txtText24.MaxLength = 25
        Me.txtText24.Name = "txtText24"
        Me.txtText24.Size = New System.Drawing.Size(200, 20)
        Me.txtText24.TabIndex = 23
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "TEXT 04"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText40
        '
        Me.txtText40.BackColor = System.Drawing.Color.White
        Me.txtText40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText40.Location = New System.Drawing.Point(358, 392)
        Me.txtText40.MaxLength = 25
        Me.txtText40.Name = "txtText40"
        Me.txtText40.Size = New System.Drawing.Size(200, 20)
        Me.txtText40.TabIndex = 39
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(285, 72)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(65, 13)
        Me.Label57.TabIndex = 46
        Me.Label57.Text = "TEXT 23"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(6, 374)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "TEXT 19"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText21
        '
        Me.txtText21.BackColor = System.Drawing.Color.White
        Me.txtText21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText21.Location = New System.Drawing.Point(358, 31)
        Me.txtText21.MaxLength = 25
        Me.txtText21.Name = "txtText21"
        Me.txtText21.Size = New System.Drawing.Size(200, 20)
        Me.txtText21.TabIndex = 20
        '
        'txtText29
        '
        Me.txtText29.BackColor = System.Drawing.Color.White
        Me.txtText29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText29.Location = New System.Drawing.Point(358, 183)
        Me.txtText29.MaxLength = 25
        Me.txtText29.Name = "txtText29"
        Me.txtText29.Size = New System.Drawing.Size(200, 20)
        Me.txtText29.TabIndex = 28
        '
        'txtText16
        '
        Me.txtText16.BackColor = System.Drawing.Color.White
        Me.txtText16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText16.Location = New System.Drawing.Point(79, 314)
        Me.txtText16.MaxLength = 25
        Me.txtText16.Name = "txtText16"
        Me.txtText16.Size = New System.Drawing.Size(200, 20)
        Me.txtText16.TabIndex = 15
        '
        'txtText39
        '
        Me.txtText39.BackColor = System.Drawing.Color.White
        Me.txtText39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText39.Location = New System.Drawing.Point(358, 373)
        Me.txtText39.MaxLength = 25
        Me.txtText39.Name = "txtText39"
        Me.txtText39.Size = New System.Drawing.Size(200, 20)
        Me.txtText39.TabIndex = 38
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(6, 203)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "TEXT 10"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText25
        '
        Me.txtText25.BackColor = System.Drawing.Color.White
        Me.txtText25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText25.Location = New System.Drawing.Point(358, 107)
        Me.txtText25.MaxLength = 25
        Me.txtText25.Name = "txtText25"
        Me.txtText25.Size = New System.Drawing.Size(200, 20)
        Me.txtText25.TabIndex = 24
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(285, 205)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 13)
        Me.Label63.TabIndex = 35
        Me.Label63.Text = "TEXT 30"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText05
        '
        Me.txtText05.BackColor = System.Drawing.Color.White
        Me.txtText05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText05.Location = New System.Drawing.Point(79, 105)
        Me.txtText05.MaxLength = 25
        Me.txtText05.Name = "txtText05"
        Me.txtText05.Size = New System.Drawing.Size(200, 20)
        Me.txtText05.TabIndex = 4
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(6, 355)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "TEXT 18"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtText34
        '
        Me.txtText34.BackColor = System.Drawing.Color.White
        Me.txtText34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtText34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtText34.Location = New System.Drawing.Point(358, 278)
        Me.txtText34.MaxLength = 25
        Me.txtText34.Name = "txtText34"
        Me.txtText34.Size = New System.Drawing.Size(200, 20)
        Me.txtText34.TabIndex = 33
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAdd.Location = New System.Drawing.Point(332, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(170, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Pridať"
        Me.btnAdd.UseVisualStyleBackColor = False
        Me.btnAdd.Visible = False
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 541)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(614, 45)
        Me.pnlDialogResult.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOnlyUpdate)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnAdd)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOk)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(-199, 8)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(784, 30)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(706, 3)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(25, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Zrušiť"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOnlyUpdate
        '
        Me.btnOnlyUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOnlyUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOnlyUpdate.Location = New System.Drawing.Point(508, 3)
        Me.btnOnlyUpdate.Name = "btnOnlyUpdate"
        Me.btnOnlyUpdate.Size = New System.Drawing.Size(170, 23)
        Me.btnOnlyUpdate.TabIndex = 0
        Me.btnOnlyUpdate.Text = "&Uložiť"
        Me.btnOnlyUpdate.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(156, 3)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(170, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Použiť"
        Me.btnOk.UseVisualStyleBackColor = False
        Me.btnOk.Visible = False
        '
        'frmTraceability
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(614, 586)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTraceability"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Traceability"
        Me.TabControl1.ResumeLayout(False)
        Me.tpData.ResumeLayout(False)
        Me.tpData.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents txtText01 As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tpData As TabPage
    Friend WithEvents txtText10 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtText09 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtText08 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtText07 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtText06 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtText05 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtText04 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtText03 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtText02 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtText20 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txtText19 As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents txtText18 As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents txtText17 As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents txtText16 As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents txtText15 As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents txtText14 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents txtText13 As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents txtText12 As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents txtText11 As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents pnlDialogResult As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btnOnlyUpdate As Button
    Friend WithEvents Label65 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtText31 As TextBox
    Friend WithEvents txtText24 As TextBox
    Friend WithEvents txtText25 As TextBox
    Friend WithEvents txtText23 As TextBox
    Friend WithEvents txtText22 As TextBox
    Friend WithEvents Label66 As Label
    Friend WithEvents txtText26 As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents txtText39 As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents txtText40 As TextBox
    Friend WithEvents txtText27 As TextBox
    Friend WithEvents Label68 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents txtText38 As TextBox
    Friend WithEvents Label70 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents txtText28 As TextBox
    Friend WithEvents Label71 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents txtText37 As TextBox
    Friend WithEvents txtText30 As TextBox
    Friend WithEvents Label73 As Label
    Friend WithEvents txtText29 As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents txtText36 As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents txtText32 As TextBox
    Friend WithEvents txtText33 As TextBox
    Friend WithEvents txtText35 As TextBox
    Friend WithEvents txtText34 As TextBox
    Friend WithEvents txtText21 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtNumber As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtName As TextBox
End Class
