<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTare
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTare))
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtVATSection = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtVATScale = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnGetArticleCategory = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtTare5P = New System.Windows.Forms.TextBox()
        Me.txtTare5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTare1P = New System.Windows.Forms.TextBox()
        Me.txtTare1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtTare4P = New System.Windows.Forms.TextBox()
        Me.txtTare4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtTare2P = New System.Windows.Forms.TextBox()
        Me.txtTare2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtTare3P = New System.Windows.Forms.TextBox()
        Me.txtTare3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtTare10P = New System.Windows.Forms.TextBox()
        Me.txtTare10 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtTare6P = New System.Windows.Forms.TextBox()
        Me.txtTare6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtTare9P = New System.Windows.Forms.TextBox()
        Me.txtTare9 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtTare7P = New System.Windows.Forms.TextBox()
        Me.txtTare7 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtTare8P = New System.Windows.Forms.TextBox()
        Me.txtTare8 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 382)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(477, 33)
        Me.pnlDialogResult.TabIndex = 10
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(297, 0)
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
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.txtVATSection)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(12, 34)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 25)
        Me.Panel3.TabIndex = 13
        '
        'txtVATSection
        '
        Me.txtVATSection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVATSection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVATSection.Location = New System.Drawing.Point(127, 6)
        Me.txtVATSection.Name = "txtVATSection"
        Me.txtVATSection.ReadOnly = True
        Me.txtVATSection.Size = New System.Drawing.Size(280, 13)
        Me.txtVATSection.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SECTION"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Location = New System.Drawing.Point(434, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 20)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.txtVATScale)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 25)
        Me.Panel1.TabIndex = 11
        '
        'txtVATScale
        '
        Me.txtVATScale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVATScale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVATScale.Location = New System.Drawing.Point(127, 6)
        Me.txtVATScale.Name = "txtVATScale"
        Me.txtVATScale.ReadOnly = True
        Me.txtVATScale.Size = New System.Drawing.Size(280, 13)
        Me.txtVATScale.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "SCALE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGetArticleCategory
        '
        Me.btnGetArticleCategory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnGetArticleCategory.Location = New System.Drawing.Point(434, 8)
        Me.btnGetArticleCategory.Name = "btnGetArticleCategory"
        Me.btnGetArticleCategory.Size = New System.Drawing.Size(33, 20)
        Me.btnGetArticleCategory.TabIndex = 12
        Me.btnGetArticleCategory.Text = "..."
        Me.btnGetArticleCategory.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.txtTare5P)
        Me.Panel8.Controls.Add(Me.txtTare5)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(12, 201)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(455, 25)
        Me.Panel8.TabIndex = 19
        '
        'txtTare5P
        '
        Me.txtTare5P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare5P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare5P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare5P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare5P.MaxLength = 4
        Me.txtTare5P.Name = "txtTare5P"
        Me.txtTare5P.ReadOnly = True
        Me.txtTare5P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare5P.TabIndex = 5
        '
        'txtTare5
        '
        Me.txtTare5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare5.Location = New System.Drawing.Point(127, 6)
        Me.txtTare5.MaxLength = 4
        Me.txtTare5.Name = "txtTare5"
        Me.txtTare5.Size = New System.Drawing.Size(221, 13)
        Me.txtTare5.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 25)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "TARE 5"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.txtTare1P)
        Me.Panel2.Controls.Add(Me.txtTare1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(12, 89)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(455, 25)
        Me.Panel2.TabIndex = 15
        '
        'txtTare1P
        '
        Me.txtTare1P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare1P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare1P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare1P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare1P.MaxLength = 4
        Me.txtTare1P.Name = "txtTare1P"
        Me.txtTare1P.ReadOnly = True
        Me.txtTare1P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare1P.TabIndex = 4
        '
        'txtTare1
        '
        Me.txtTare1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare1.Location = New System.Drawing.Point(127, 6)
        Me.txtTare1.MaxLength = 4
        Me.txtTare1.Name = "txtTare1"
        Me.txtTare1.Size = New System.Drawing.Size(221, 13)
        Me.txtTare1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "TARE 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.txtTare4P)
        Me.Panel13.Controls.Add(Me.txtTare4)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Location = New System.Drawing.Point(12, 173)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(455, 25)
        Me.Panel13.TabIndex = 18
        '
        'txtTare4P
        '
        Me.txtTare4P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare4P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare4P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare4P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare4P.MaxLength = 4
        Me.txtTare4P.Name = "txtTare4P"
        Me.txtTare4P.ReadOnly = True
        Me.txtTare4P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare4P.TabIndex = 5
        '
        'txtTare4
        '
        Me.txtTare4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare4.Location = New System.Drawing.Point(127, 6)
        Me.txtTare4.MaxLength = 4
        Me.txtTare4.Name = "txtTare4"
        Me.txtTare4.Size = New System.Drawing.Size(221, 13)
        Me.txtTare4.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 25)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "TARE 4"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel11.Controls.Add(Me.txtTare2P)
        Me.Panel11.Controls.Add(Me.txtTare2)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Location = New System.Drawing.Point(12, 117)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(455, 25)
        Me.Panel11.TabIndex = 16
        '
        'txtTare2P
        '
        Me.txtTare2P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare2P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare2P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare2P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare2P.MaxLength = 4
        Me.txtTare2P.Name = "txtTare2P"
        Me.txtTare2P.ReadOnly = True
        Me.txtTare2P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare2P.TabIndex = 5
        '
        'txtTare2
        '
        Me.txtTare2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare2.Location = New System.Drawing.Point(127, 6)
        Me.txtTare2.MaxLength = 4
        Me.txtTare2.Name = "txtTare2"
        Me.txtTare2.Size = New System.Drawing.Size(221, 13)
        Me.txtTare2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 25)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "TARE 2"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel12.Controls.Add(Me.txtTare3P)
        Me.Panel12.Controls.Add(Me.txtTare3)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Location = New System.Drawing.Point(12, 145)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(455, 25)
        Me.Panel12.TabIndex = 17
        '
        'txtTare3P
        '
        Me.txtTare3P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare3P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare3P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare3P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare3P.MaxLength = 4
        Me.txtTare3P.Name = "txtTare3P"
        Me.txtTare3P.ReadOnly = True
        Me.txtTare3P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare3P.TabIndex = 5
        '
        'txtTare3
        '
        Me.txtTare3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare3.Location = New System.Drawing.Point(127, 6)
        Me.txtTare3.MaxLength = 4
        Me.txtTare3.Name = "txtTare3"
        Me.txtTare3.Size = New System.Drawing.Size(221, 13)
        Me.txtTare3.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 25)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "TARE 3"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.txtTare10P)
        Me.Panel4.Controls.Add(Me.txtTare10)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Location = New System.Drawing.Point(12, 341)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(455, 25)
        Me.Panel4.TabIndex = 24
        '
        'txtTare10P
        '
        Me.txtTare10P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare10P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare10P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare10P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare10P.MaxLength = 4
        Me.txtTare10P.Name = "txtTare10P"
        Me.txtTare10P.ReadOnly = True
        Me.txtTare10P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare10P.TabIndex = 5
        '
        'txtTare10
        '
        Me.txtTare10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare10.Location = New System.Drawing.Point(127, 6)
        Me.txtTare10.MaxLength = 4
        Me.txtTare10.Name = "txtTare10"
        Me.txtTare10.Size = New System.Drawing.Size(221, 13)
        Me.txtTare10.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "TARE 10"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.txtTare6P)
        Me.Panel5.Controls.Add(Me.txtTare6)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(12, 229)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(455, 25)
        Me.Panel5.TabIndex = 20
        '
        'txtTare6P
        '
        Me.txtTare6P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare6P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare6P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare6P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare6P.MaxLength = 4
        Me.txtTare6P.Name = "txtTare6P"
        Me.txtTare6P.ReadOnly = True
        Me.txtTare6P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare6P.TabIndex = 4
        '
        'txtTare6
        '
        Me.txtTare6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare6.Location = New System.Drawing.Point(127, 6)
        Me.txtTare6.MaxLength = 4
        Me.txtTare6.Name = "txtTare6"
        Me.txtTare6.Size = New System.Drawing.Size(221, 13)
        Me.txtTare6.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "TARE 6"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.txtTare9P)
        Me.Panel6.Controls.Add(Me.txtTare9)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(12, 313)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(455, 25)
        Me.Panel6.TabIndex = 23
        '
        'txtTare9P
        '
        Me.txtTare9P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare9P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare9P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare9P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare9P.MaxLength = 4
        Me.txtTare9P.Name = "txtTare9P"
        Me.txtTare9P.ReadOnly = True
        Me.txtTare9P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare9P.TabIndex = 5
        '
        'txtTare9
        '
        Me.txtTare9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare9.Location = New System.Drawing.Point(127, 6)
        Me.txtTare9.MaxLength = 4
        Me.txtTare9.Name = "txtTare9"
        Me.txtTare9.Size = New System.Drawing.Size(221, 13)
        Me.txtTare9.TabIndex = 3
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
        Me.Label6.Text = "TARE 9"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Controls.Add(Me.txtTare7P)
        Me.Panel7.Controls.Add(Me.txtTare7)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Location = New System.Drawing.Point(12, 257)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(455, 25)
        Me.Panel7.TabIndex = 21
        '
        'txtTare7P
        '
        Me.txtTare7P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare7P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare7P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare7P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare7P.MaxLength = 4
        Me.txtTare7P.Name = "txtTare7P"
        Me.txtTare7P.ReadOnly = True
        Me.txtTare7P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare7P.TabIndex = 5
        '
        'txtTare7
        '
        Me.txtTare7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare7.Location = New System.Drawing.Point(127, 6)
        Me.txtTare7.MaxLength = 4
        Me.txtTare7.Name = "txtTare7"
        Me.txtTare7.Size = New System.Drawing.Size(221, 13)
        Me.txtTare7.TabIndex = 3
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
        Me.Label7.Text = "TARE 7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Controls.Add(Me.txtTare8P)
        Me.Panel9.Controls.Add(Me.txtTare8)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Location = New System.Drawing.Point(12, 285)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(455, 25)
        Me.Panel9.TabIndex = 22
        '
        'txtTare8P
        '
        Me.txtTare8P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare8P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare8P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare8P.Location = New System.Drawing.Point(354, 6)
        Me.txtTare8P.MaxLength = 4
        Me.txtTare8P.Name = "txtTare8P"
        Me.txtTare8P.ReadOnly = True
        Me.txtTare8P.Size = New System.Drawing.Size(96, 13)
        Me.txtTare8P.TabIndex = 5
        '
        'txtTare8
        '
        Me.txtTare8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare8.Location = New System.Drawing.Point(127, 6)
        Me.txtTare8.MaxLength = 4
        Me.txtTare8.Name = "txtTare8"
        Me.txtTare8.Size = New System.Drawing.Size(221, 13)
        Me.txtTare8.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 25)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "TARE 8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmTare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(477, 415)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnGetArticleCategory)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmTare"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtVATSection As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtVATScale As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnGetArticleCategory As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtTare5P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTare1P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents txtTare4P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtTare2P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents txtTare3P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtTare10P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare10 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtTare6P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare6 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtTare9P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare9 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtTare7P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtTare8P As System.Windows.Forms.TextBox
    Friend WithEvents txtTare8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
