<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeadingLegend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHeadingLegend))
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.txtLegendFont5 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.txtLegend5 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.txtLegendFont4 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.txtLegend4 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.txtLegendFont3 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.txtLegend3 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.txtLegendFont2 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.txtLegend2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.txtLegendFont1 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.txtLegend1 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.txtHeadingFont5 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.txtHeading5 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.txtHeadingFont4 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.txtHeading4 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.txtHeadingFont3 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.txtHeading3 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.txtHeadingFont2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtHeadingFont1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.txtHeading2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtHeading1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlDialogResult = New System.Windows.Forms.Panel
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSetHeadingFont5 = New System.Windows.Forms.Button
        Me.btnSetHeadingFont4 = New System.Windows.Forms.Button
        Me.btnSetHeadingFont3 = New System.Windows.Forms.Button
        Me.btnSetHeadingFont2 = New System.Windows.Forms.Button
        Me.btnSetHeadingFont1 = New System.Windows.Forms.Button
        Me.btnSetLegendFont5 = New System.Windows.Forms.Button
        Me.btnSetLegendFont4 = New System.Windows.Forms.Button
        Me.btnSetLegendFont3 = New System.Windows.Forms.Button
        Me.btnSetLegendFont2 = New System.Windows.Forms.Button
        Me.btnSetLegendFont1 = New System.Windows.Forms.Button
        Me.Panel32.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel32
        '
        Me.Panel32.BackgroundImage = CType(resources.GetObject("Panel32.BackgroundImage"), System.Drawing.Image)
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel32.Controls.Add(Me.txtLegendFont5)
        Me.Panel32.Controls.Add(Me.Label33)
        Me.Panel32.Location = New System.Drawing.Point(430, 320)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(168, 25)
        Me.Panel32.TabIndex = 29
        '
        'txtLegendFont5
        '
        Me.txtLegendFont5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegendFont5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegendFont5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegendFont5.Location = New System.Drawing.Point(126, 6)
        Me.txtLegendFont5.MaxLength = 25
        Me.txtLegendFont5.Name = "txtLegendFont5"
        Me.txtLegendFont5.Size = New System.Drawing.Size(35, 13)
        Me.txtLegendFont5.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label33.Location = New System.Drawing.Point(3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 25)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "FONT 05"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel33
        '
        Me.Panel33.BackgroundImage = CType(resources.GetObject("Panel33.BackgroundImage"), System.Drawing.Image)
        Me.Panel33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel33.Controls.Add(Me.txtLegend5)
        Me.Panel33.Controls.Add(Me.Label34)
        Me.Panel33.Location = New System.Drawing.Point(9, 320)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(415, 25)
        Me.Panel33.TabIndex = 28
        '
        'txtLegend5
        '
        Me.txtLegend5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegend5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegend5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegend5.Location = New System.Drawing.Point(127, 6)
        Me.txtLegend5.MaxLength = 25
        Me.txtLegend5.Name = "txtLegend5"
        Me.txtLegend5.Size = New System.Drawing.Size(280, 13)
        Me.txtLegend5.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label34.Location = New System.Drawing.Point(3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(113, 25)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "LEGEND 5"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel30
        '
        Me.Panel30.BackgroundImage = CType(resources.GetObject("Panel30.BackgroundImage"), System.Drawing.Image)
        Me.Panel30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel30.Controls.Add(Me.txtLegendFont4)
        Me.Panel30.Controls.Add(Me.Label31)
        Me.Panel30.Location = New System.Drawing.Point(430, 292)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(168, 25)
        Me.Panel30.TabIndex = 26
        '
        'txtLegendFont4
        '
        Me.txtLegendFont4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegendFont4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegendFont4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegendFont4.Location = New System.Drawing.Point(126, 6)
        Me.txtLegendFont4.MaxLength = 25
        Me.txtLegendFont4.Name = "txtLegendFont4"
        Me.txtLegendFont4.Size = New System.Drawing.Size(35, 13)
        Me.txtLegendFont4.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label31.Location = New System.Drawing.Point(3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(113, 25)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "FONT 04"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel31
        '
        Me.Panel31.BackgroundImage = CType(resources.GetObject("Panel31.BackgroundImage"), System.Drawing.Image)
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel31.Controls.Add(Me.txtLegend4)
        Me.Panel31.Controls.Add(Me.Label32)
        Me.Panel31.Location = New System.Drawing.Point(9, 292)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(415, 25)
        Me.Panel31.TabIndex = 25
        '
        'txtLegend4
        '
        Me.txtLegend4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegend4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegend4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegend4.Location = New System.Drawing.Point(127, 6)
        Me.txtLegend4.MaxLength = 25
        Me.txtLegend4.Name = "txtLegend4"
        Me.txtLegend4.Size = New System.Drawing.Size(280, 13)
        Me.txtLegend4.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Location = New System.Drawing.Point(3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(113, 25)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "LEGEND 4"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel28
        '
        Me.Panel28.BackgroundImage = CType(resources.GetObject("Panel28.BackgroundImage"), System.Drawing.Image)
        Me.Panel28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel28.Controls.Add(Me.txtLegendFont3)
        Me.Panel28.Controls.Add(Me.Label29)
        Me.Panel28.Location = New System.Drawing.Point(430, 264)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(168, 25)
        Me.Panel28.TabIndex = 23
        '
        'txtLegendFont3
        '
        Me.txtLegendFont3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegendFont3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegendFont3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegendFont3.Location = New System.Drawing.Point(126, 6)
        Me.txtLegendFont3.MaxLength = 25
        Me.txtLegendFont3.Name = "txtLegendFont3"
        Me.txtLegendFont3.Size = New System.Drawing.Size(35, 13)
        Me.txtLegendFont3.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.Location = New System.Drawing.Point(3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(113, 25)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "FONT 03"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel29
        '
        Me.Panel29.BackgroundImage = CType(resources.GetObject("Panel29.BackgroundImage"), System.Drawing.Image)
        Me.Panel29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel29.Controls.Add(Me.txtLegend3)
        Me.Panel29.Controls.Add(Me.Label30)
        Me.Panel29.Location = New System.Drawing.Point(9, 264)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(415, 25)
        Me.Panel29.TabIndex = 22
        '
        'txtLegend3
        '
        Me.txtLegend3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegend3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegend3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegend3.Location = New System.Drawing.Point(127, 6)
        Me.txtLegend3.MaxLength = 25
        Me.txtLegend3.Name = "txtLegend3"
        Me.txtLegend3.Size = New System.Drawing.Size(280, 13)
        Me.txtLegend3.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.Location = New System.Drawing.Point(3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 25)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "LEGEND 3"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel26
        '
        Me.Panel26.BackgroundImage = CType(resources.GetObject("Panel26.BackgroundImage"), System.Drawing.Image)
        Me.Panel26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel26.Controls.Add(Me.txtLegendFont2)
        Me.Panel26.Controls.Add(Me.Label27)
        Me.Panel26.Location = New System.Drawing.Point(430, 236)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(168, 25)
        Me.Panel26.TabIndex = 20
        '
        'txtLegendFont2
        '
        Me.txtLegendFont2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegendFont2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegendFont2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegendFont2.Location = New System.Drawing.Point(126, 6)
        Me.txtLegendFont2.MaxLength = 25
        Me.txtLegendFont2.Name = "txtLegendFont2"
        Me.txtLegendFont2.Size = New System.Drawing.Size(35, 13)
        Me.txtLegendFont2.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label27.Location = New System.Drawing.Point(3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(113, 25)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "FONT 02"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel27
        '
        Me.Panel27.BackgroundImage = CType(resources.GetObject("Panel27.BackgroundImage"), System.Drawing.Image)
        Me.Panel27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel27.Controls.Add(Me.txtLegend2)
        Me.Panel27.Controls.Add(Me.Label28)
        Me.Panel27.Location = New System.Drawing.Point(9, 236)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(415, 25)
        Me.Panel27.TabIndex = 19
        '
        'txtLegend2
        '
        Me.txtLegend2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegend2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegend2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegend2.Location = New System.Drawing.Point(127, 6)
        Me.txtLegend2.MaxLength = 25
        Me.txtLegend2.Name = "txtLegend2"
        Me.txtLegend2.Size = New System.Drawing.Size(280, 13)
        Me.txtLegend2.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label28.Location = New System.Drawing.Point(3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 25)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "LEGEND 2"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel24
        '
        Me.Panel24.BackgroundImage = CType(resources.GetObject("Panel24.BackgroundImage"), System.Drawing.Image)
        Me.Panel24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel24.Controls.Add(Me.txtLegendFont1)
        Me.Panel24.Controls.Add(Me.Label25)
        Me.Panel24.Location = New System.Drawing.Point(430, 208)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(168, 25)
        Me.Panel24.TabIndex = 17
        '
        'txtLegendFont1
        '
        Me.txtLegendFont1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegendFont1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegendFont1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegendFont1.Location = New System.Drawing.Point(126, 6)
        Me.txtLegendFont1.MaxLength = 25
        Me.txtLegendFont1.Name = "txtLegendFont1"
        Me.txtLegendFont1.Size = New System.Drawing.Size(35, 13)
        Me.txtLegendFont1.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(113, 25)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "FONT 01"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel25
        '
        Me.Panel25.BackgroundImage = CType(resources.GetObject("Panel25.BackgroundImage"), System.Drawing.Image)
        Me.Panel25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel25.Controls.Add(Me.txtLegend1)
        Me.Panel25.Controls.Add(Me.Label26)
        Me.Panel25.Location = New System.Drawing.Point(9, 208)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(415, 25)
        Me.Panel25.TabIndex = 16
        '
        'txtLegend1
        '
        Me.txtLegend1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLegend1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLegend1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLegend1.Location = New System.Drawing.Point(127, 6)
        Me.txtLegend1.MaxLength = 25
        Me.txtLegend1.Name = "txtLegend1"
        Me.txtLegend1.Size = New System.Drawing.Size(280, 13)
        Me.txtLegend1.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 25)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "LEGEND 1"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel22
        '
        Me.Panel22.BackgroundImage = CType(resources.GetObject("Panel22.BackgroundImage"), System.Drawing.Image)
        Me.Panel22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel22.Controls.Add(Me.txtHeadingFont5)
        Me.Panel22.Controls.Add(Me.Label23)
        Me.Panel22.Location = New System.Drawing.Point(430, 149)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(168, 25)
        Me.Panel22.TabIndex = 14
        '
        'txtHeadingFont5
        '
        Me.txtHeadingFont5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeadingFont5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeadingFont5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeadingFont5.Location = New System.Drawing.Point(126, 6)
        Me.txtHeadingFont5.MaxLength = 25
        Me.txtHeadingFont5.Name = "txtHeadingFont5"
        Me.txtHeadingFont5.Size = New System.Drawing.Size(35, 13)
        Me.txtHeadingFont5.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label23.Location = New System.Drawing.Point(3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(113, 25)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "FONT 05"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel23
        '
        Me.Panel23.BackgroundImage = CType(resources.GetObject("Panel23.BackgroundImage"), System.Drawing.Image)
        Me.Panel23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel23.Controls.Add(Me.txtHeading5)
        Me.Panel23.Controls.Add(Me.Label24)
        Me.Panel23.Location = New System.Drawing.Point(9, 149)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(415, 25)
        Me.Panel23.TabIndex = 13
        '
        'txtHeading5
        '
        Me.txtHeading5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeading5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeading5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeading5.Location = New System.Drawing.Point(127, 6)
        Me.txtHeading5.MaxLength = 25
        Me.txtHeading5.Name = "txtHeading5"
        Me.txtHeading5.Size = New System.Drawing.Size(280, 13)
        Me.txtHeading5.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(113, 25)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "HEADING 5"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel20
        '
        Me.Panel20.BackgroundImage = CType(resources.GetObject("Panel20.BackgroundImage"), System.Drawing.Image)
        Me.Panel20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel20.Controls.Add(Me.txtHeadingFont4)
        Me.Panel20.Controls.Add(Me.Label21)
        Me.Panel20.Location = New System.Drawing.Point(430, 121)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(168, 25)
        Me.Panel20.TabIndex = 11
        '
        'txtHeadingFont4
        '
        Me.txtHeadingFont4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeadingFont4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeadingFont4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeadingFont4.Location = New System.Drawing.Point(126, 6)
        Me.txtHeadingFont4.MaxLength = 25
        Me.txtHeadingFont4.Name = "txtHeadingFont4"
        Me.txtHeadingFont4.Size = New System.Drawing.Size(35, 13)
        Me.txtHeadingFont4.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 25)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "FONT 04"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel21
        '
        Me.Panel21.BackgroundImage = CType(resources.GetObject("Panel21.BackgroundImage"), System.Drawing.Image)
        Me.Panel21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel21.Controls.Add(Me.txtHeading4)
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Location = New System.Drawing.Point(9, 121)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(415, 25)
        Me.Panel21.TabIndex = 10
        '
        'txtHeading4
        '
        Me.txtHeading4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeading4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeading4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeading4.Location = New System.Drawing.Point(127, 6)
        Me.txtHeading4.MaxLength = 25
        Me.txtHeading4.Name = "txtHeading4"
        Me.txtHeading4.Size = New System.Drawing.Size(280, 13)
        Me.txtHeading4.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Location = New System.Drawing.Point(3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 25)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "HEADING 4"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel18
        '
        Me.Panel18.BackgroundImage = CType(resources.GetObject("Panel18.BackgroundImage"), System.Drawing.Image)
        Me.Panel18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel18.Controls.Add(Me.txtHeadingFont3)
        Me.Panel18.Controls.Add(Me.Label19)
        Me.Panel18.Location = New System.Drawing.Point(430, 93)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(168, 25)
        Me.Panel18.TabIndex = 8
        '
        'txtHeadingFont3
        '
        Me.txtHeadingFont3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeadingFont3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeadingFont3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeadingFont3.Location = New System.Drawing.Point(126, 6)
        Me.txtHeadingFont3.MaxLength = 25
        Me.txtHeadingFont3.Name = "txtHeadingFont3"
        Me.txtHeadingFont3.Size = New System.Drawing.Size(35, 13)
        Me.txtHeadingFont3.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.Location = New System.Drawing.Point(3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 25)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "FONT 03"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel19
        '
        Me.Panel19.BackgroundImage = CType(resources.GetObject("Panel19.BackgroundImage"), System.Drawing.Image)
        Me.Panel19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel19.Controls.Add(Me.txtHeading3)
        Me.Panel19.Controls.Add(Me.Label20)
        Me.Panel19.Location = New System.Drawing.Point(9, 93)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(415, 25)
        Me.Panel19.TabIndex = 7
        '
        'txtHeading3
        '
        Me.txtHeading3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeading3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeading3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeading3.Location = New System.Drawing.Point(127, 6)
        Me.txtHeading3.MaxLength = 25
        Me.txtHeading3.Name = "txtHeading3"
        Me.txtHeading3.Size = New System.Drawing.Size(280, 13)
        Me.txtHeading3.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 25)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "HEADING 3"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel16
        '
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel16.Controls.Add(Me.txtHeadingFont2)
        Me.Panel16.Controls.Add(Me.Label17)
        Me.Panel16.Location = New System.Drawing.Point(430, 65)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(168, 25)
        Me.Panel16.TabIndex = 5
        '
        'txtHeadingFont2
        '
        Me.txtHeadingFont2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeadingFont2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeadingFont2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeadingFont2.Location = New System.Drawing.Point(126, 6)
        Me.txtHeadingFont2.MaxLength = 25
        Me.txtHeadingFont2.Name = "txtHeadingFont2"
        Me.txtHeadingFont2.Size = New System.Drawing.Size(35, 13)
        Me.txtHeadingFont2.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Location = New System.Drawing.Point(3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 25)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "FONT 02"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.txtHeadingFont1)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Location = New System.Drawing.Point(430, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(168, 25)
        Me.Panel6.TabIndex = 2
        '
        'txtHeadingFont1
        '
        Me.txtHeadingFont1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeadingFont1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeadingFont1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeadingFont1.Location = New System.Drawing.Point(126, 6)
        Me.txtHeadingFont1.MaxLength = 25
        Me.txtHeadingFont1.Name = "txtHeadingFont1"
        Me.txtHeadingFont1.Size = New System.Drawing.Size(35, 13)
        Me.txtHeadingFont1.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 25)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "FONT 01"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel17
        '
        Me.Panel17.BackgroundImage = CType(resources.GetObject("Panel17.BackgroundImage"), System.Drawing.Image)
        Me.Panel17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel17.Controls.Add(Me.txtHeading2)
        Me.Panel17.Controls.Add(Me.Label18)
        Me.Panel17.Location = New System.Drawing.Point(9, 65)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(415, 25)
        Me.Panel17.TabIndex = 4
        '
        'txtHeading2
        '
        Me.txtHeading2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeading2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeading2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeading2.Location = New System.Drawing.Point(127, 6)
        Me.txtHeading2.MaxLength = 25
        Me.txtHeading2.Name = "txtHeading2"
        Me.txtHeading2.Size = New System.Drawing.Size(280, 13)
        Me.txtHeading2.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 25)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "HEADING 2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.txtHeading1)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Location = New System.Drawing.Point(9, 37)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(415, 25)
        Me.Panel5.TabIndex = 1
        '
        'txtHeading1
        '
        Me.txtHeading1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHeading1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHeading1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeading1.Location = New System.Drawing.Point(127, 6)
        Me.txtHeading1.MaxLength = 25
        Me.txtHeading1.Name = "txtHeading1"
        Me.txtHeading1.Size = New System.Drawing.Size(280, 13)
        Me.txtHeading1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 25)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "HEADING 1"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 354)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(644, 33)
        Me.pnlDialogResult.TabIndex = 31
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(464, 0)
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
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(12, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "LEGEND"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 25)
        Me.Label4.TabIndex = 126
        Me.Label4.Text = "HEADING"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSetHeadingFont5
        '
        Me.btnSetHeadingFont5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetHeadingFont5.Location = New System.Drawing.Point(607, 153)
        Me.btnSetHeadingFont5.Name = "btnSetHeadingFont5"
        Me.btnSetHeadingFont5.Size = New System.Drawing.Size(33, 20)
        Me.btnSetHeadingFont5.TabIndex = 15
        Me.btnSetHeadingFont5.Text = "..."
        Me.btnSetHeadingFont5.UseVisualStyleBackColor = False
        '
        'btnSetHeadingFont4
        '
        Me.btnSetHeadingFont4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetHeadingFont4.Location = New System.Drawing.Point(607, 127)
        Me.btnSetHeadingFont4.Name = "btnSetHeadingFont4"
        Me.btnSetHeadingFont4.Size = New System.Drawing.Size(33, 20)
        Me.btnSetHeadingFont4.TabIndex = 12
        Me.btnSetHeadingFont4.Text = "..."
        Me.btnSetHeadingFont4.UseVisualStyleBackColor = False
        '
        'btnSetHeadingFont3
        '
        Me.btnSetHeadingFont3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetHeadingFont3.Location = New System.Drawing.Point(607, 99)
        Me.btnSetHeadingFont3.Name = "btnSetHeadingFont3"
        Me.btnSetHeadingFont3.Size = New System.Drawing.Size(33, 20)
        Me.btnSetHeadingFont3.TabIndex = 9
        Me.btnSetHeadingFont3.Text = "..."
        Me.btnSetHeadingFont3.UseVisualStyleBackColor = False
        '
        'btnSetHeadingFont2
        '
        Me.btnSetHeadingFont2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetHeadingFont2.Location = New System.Drawing.Point(607, 68)
        Me.btnSetHeadingFont2.Name = "btnSetHeadingFont2"
        Me.btnSetHeadingFont2.Size = New System.Drawing.Size(33, 20)
        Me.btnSetHeadingFont2.TabIndex = 6
        Me.btnSetHeadingFont2.Text = "..."
        Me.btnSetHeadingFont2.UseVisualStyleBackColor = False
        '
        'btnSetHeadingFont1
        '
        Me.btnSetHeadingFont1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetHeadingFont1.Location = New System.Drawing.Point(607, 39)
        Me.btnSetHeadingFont1.Name = "btnSetHeadingFont1"
        Me.btnSetHeadingFont1.Size = New System.Drawing.Size(33, 20)
        Me.btnSetHeadingFont1.TabIndex = 3
        Me.btnSetHeadingFont1.Text = "..."
        Me.btnSetHeadingFont1.UseVisualStyleBackColor = False
        '
        'btnSetLegendFont5
        '
        Me.btnSetLegendFont5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLegendFont5.Location = New System.Drawing.Point(607, 324)
        Me.btnSetLegendFont5.Name = "btnSetLegendFont5"
        Me.btnSetLegendFont5.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLegendFont5.TabIndex = 30
        Me.btnSetLegendFont5.Text = "..."
        Me.btnSetLegendFont5.UseVisualStyleBackColor = False
        '
        'btnSetLegendFont4
        '
        Me.btnSetLegendFont4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLegendFont4.Location = New System.Drawing.Point(607, 298)
        Me.btnSetLegendFont4.Name = "btnSetLegendFont4"
        Me.btnSetLegendFont4.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLegendFont4.TabIndex = 27
        Me.btnSetLegendFont4.Text = "..."
        Me.btnSetLegendFont4.UseVisualStyleBackColor = False
        '
        'btnSetLegendFont3
        '
        Me.btnSetLegendFont3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLegendFont3.Location = New System.Drawing.Point(607, 270)
        Me.btnSetLegendFont3.Name = "btnSetLegendFont3"
        Me.btnSetLegendFont3.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLegendFont3.TabIndex = 24
        Me.btnSetLegendFont3.Text = "..."
        Me.btnSetLegendFont3.UseVisualStyleBackColor = False
        '
        'btnSetLegendFont2
        '
        Me.btnSetLegendFont2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLegendFont2.Location = New System.Drawing.Point(607, 239)
        Me.btnSetLegendFont2.Name = "btnSetLegendFont2"
        Me.btnSetLegendFont2.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLegendFont2.TabIndex = 21
        Me.btnSetLegendFont2.Text = "..."
        Me.btnSetLegendFont2.UseVisualStyleBackColor = False
        '
        'btnSetLegendFont1
        '
        Me.btnSetLegendFont1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLegendFont1.Location = New System.Drawing.Point(607, 210)
        Me.btnSetLegendFont1.Name = "btnSetLegendFont1"
        Me.btnSetLegendFont1.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLegendFont1.TabIndex = 18
        Me.btnSetLegendFont1.Text = "..."
        Me.btnSetLegendFont1.UseVisualStyleBackColor = False
        '
        'frmHeadingLegend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(644, 387)
        Me.Controls.Add(Me.btnSetLegendFont5)
        Me.Controls.Add(Me.btnSetLegendFont4)
        Me.Controls.Add(Me.btnSetLegendFont3)
        Me.Controls.Add(Me.btnSetLegendFont2)
        Me.Controls.Add(Me.btnSetLegendFont1)
        Me.Controls.Add(Me.btnSetHeadingFont5)
        Me.Controls.Add(Me.btnSetHeadingFont4)
        Me.Controls.Add(Me.btnSetHeadingFont3)
        Me.Controls.Add(Me.btnSetHeadingFont2)
        Me.Controls.Add(Me.btnSetHeadingFont1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel30)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel28)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHeadingLegend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Heading and Legends"
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents txtLegendFont5 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents txtLegend5 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents txtLegendFont4 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents txtLegend4 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents txtLegendFont3 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents txtLegend3 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents txtLegendFont2 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents txtLegend2 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents txtLegendFont1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents txtLegend1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents txtHeadingFont5 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents txtHeading5 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents txtHeadingFont4 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents txtHeading4 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents txtHeadingFont3 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents txtHeading3 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents txtHeadingFont2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtHeadingFont1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents txtHeading2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtHeading1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSetHeadingFont5 As System.Windows.Forms.Button
    Friend WithEvents btnSetHeadingFont4 As System.Windows.Forms.Button
    Friend WithEvents btnSetHeadingFont3 As System.Windows.Forms.Button
    Friend WithEvents btnSetHeadingFont2 As System.Windows.Forms.Button
    Friend WithEvents btnSetHeadingFont1 As System.Windows.Forms.Button
    Friend WithEvents btnSetLegendFont5 As System.Windows.Forms.Button
    Friend WithEvents btnSetLegendFont4 As System.Windows.Forms.Button
    Friend WithEvents btnSetLegendFont3 As System.Windows.Forms.Button
    Friend WithEvents btnSetLegendFont2 As System.Windows.Forms.Button
    Friend WithEvents btnSetLegendFont1 As System.Windows.Forms.Button
End Class
