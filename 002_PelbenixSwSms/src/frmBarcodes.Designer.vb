<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarcodes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarcodes))
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtBarcodeNetworkPack2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtBarcodeLocalSale = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtBarcodeNetworkSale = New System.Windows.Forms.TextBox()
        Me.lblBarcodes1 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtBarcodeNetworkPack1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtBarcodeNetworkSuper = New System.Windows.Forms.TextBox()
        Me.lblBarcodes2 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtBarcodeNetworkMix = New System.Windows.Forms.TextBox()
        Me.lblBarcodes3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBarcodesScale = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnGetScale = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtBarcodesSection = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnGetSection = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtBarcodeLocalSuper = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtBarcodeLocalPack2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtBarcodeLocalMix = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtBarcodeLocalPack1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblNetwork = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.txtBarcodeNetworkPack2)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(12, 207)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(455, 25)
        Me.Panel8.TabIndex = 9
        '
        'txtBarcodeNetworkPack2
        '
        Me.txtBarcodeNetworkPack2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeNetworkPack2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeNetworkPack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeNetworkPack2.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeNetworkPack2.MaxLength = 12
        Me.txtBarcodeNetworkPack2.Name = "txtBarcodeNetworkPack2"
        Me.txtBarcodeNetworkPack2.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeNetworkPack2.TabIndex = 1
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
        Me.Label9.Text = "PACK 2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Controls.Add(Me.txtBarcodeLocalSale)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Location = New System.Drawing.Point(12, 262)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(455, 25)
        Me.Panel9.TabIndex = 10
        '
        'txtBarcodeLocalSale
        '
        Me.txtBarcodeLocalSale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeLocalSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeLocalSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeLocalSale.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeLocalSale.MaxLength = 12
        Me.txtBarcodeLocalSale.Name = "txtBarcodeLocalSale"
        Me.txtBarcodeLocalSale.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeLocalSale.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 25)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "SALE"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.txtBarcodeNetworkSale)
        Me.Panel2.Controls.Add(Me.lblBarcodes1)
        Me.Panel2.Location = New System.Drawing.Point(12, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(455, 25)
        Me.Panel2.TabIndex = 5
        '
        'txtBarcodeNetworkSale
        '
        Me.txtBarcodeNetworkSale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeNetworkSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeNetworkSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeNetworkSale.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeNetworkSale.MaxLength = 12
        Me.txtBarcodeNetworkSale.Name = "txtBarcodeNetworkSale"
        Me.txtBarcodeNetworkSale.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeNetworkSale.TabIndex = 1
        '
        'lblBarcodes1
        '
        Me.lblBarcodes1.BackColor = System.Drawing.Color.Transparent
        Me.lblBarcodes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBarcodes1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblBarcodes1.Location = New System.Drawing.Point(3, 0)
        Me.lblBarcodes1.Name = "lblBarcodes1"
        Me.lblBarcodes1.Size = New System.Drawing.Size(113, 25)
        Me.lblBarcodes1.TabIndex = 0
        Me.lblBarcodes1.Text = "SALE"
        Me.lblBarcodes1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.txtBarcodeNetworkPack1)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Location = New System.Drawing.Point(12, 179)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(455, 25)
        Me.Panel13.TabIndex = 8
        '
        'txtBarcodeNetworkPack1
        '
        Me.txtBarcodeNetworkPack1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeNetworkPack1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeNetworkPack1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeNetworkPack1.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeNetworkPack1.MaxLength = 12
        Me.txtBarcodeNetworkPack1.Name = "txtBarcodeNetworkPack1"
        Me.txtBarcodeNetworkPack1.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeNetworkPack1.TabIndex = 1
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
        Me.Label14.Text = "PACK 1"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel11.Controls.Add(Me.txtBarcodeNetworkSuper)
        Me.Panel11.Controls.Add(Me.lblBarcodes2)
        Me.Panel11.Location = New System.Drawing.Point(12, 123)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(455, 25)
        Me.Panel11.TabIndex = 6
        '
        'txtBarcodeNetworkSuper
        '
        Me.txtBarcodeNetworkSuper.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeNetworkSuper.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeNetworkSuper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeNetworkSuper.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeNetworkSuper.MaxLength = 12
        Me.txtBarcodeNetworkSuper.Name = "txtBarcodeNetworkSuper"
        Me.txtBarcodeNetworkSuper.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeNetworkSuper.TabIndex = 1
        '
        'lblBarcodes2
        '
        Me.lblBarcodes2.BackColor = System.Drawing.Color.Transparent
        Me.lblBarcodes2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBarcodes2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblBarcodes2.Location = New System.Drawing.Point(3, 0)
        Me.lblBarcodes2.Name = "lblBarcodes2"
        Me.lblBarcodes2.Size = New System.Drawing.Size(113, 25)
        Me.lblBarcodes2.TabIndex = 0
        Me.lblBarcodes2.Text = "SUPER"
        Me.lblBarcodes2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel12.Controls.Add(Me.txtBarcodeNetworkMix)
        Me.Panel12.Controls.Add(Me.lblBarcodes3)
        Me.Panel12.Location = New System.Drawing.Point(12, 151)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(455, 25)
        Me.Panel12.TabIndex = 7
        '
        'txtBarcodeNetworkMix
        '
        Me.txtBarcodeNetworkMix.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeNetworkMix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeNetworkMix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeNetworkMix.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeNetworkMix.MaxLength = 12
        Me.txtBarcodeNetworkMix.Name = "txtBarcodeNetworkMix"
        Me.txtBarcodeNetworkMix.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeNetworkMix.TabIndex = 1
        '
        'lblBarcodes3
        '
        Me.lblBarcodes3.BackColor = System.Drawing.Color.Transparent
        Me.lblBarcodes3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBarcodes3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblBarcodes3.Location = New System.Drawing.Point(3, 0)
        Me.lblBarcodes3.Name = "lblBarcodes3"
        Me.lblBarcodes3.Size = New System.Drawing.Size(113, 25)
        Me.lblBarcodes3.TabIndex = 0
        Me.lblBarcodes3.Text = "MIXED"
        Me.lblBarcodes3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.txtBarcodesScale)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 25)
        Me.Panel1.TabIndex = 3
        '
        'txtBarcodesScale
        '
        Me.txtBarcodesScale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodesScale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodesScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodesScale.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodesScale.Name = "txtBarcodesScale"
        Me.txtBarcodesScale.ReadOnly = True
        Me.txtBarcodesScale.Size = New System.Drawing.Size(280, 13)
        Me.txtBarcodesScale.TabIndex = 1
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
        'btnGetScale
        '
        Me.btnGetScale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnGetScale.Location = New System.Drawing.Point(434, 40)
        Me.btnGetScale.Name = "btnGetScale"
        Me.btnGetScale.Size = New System.Drawing.Size(33, 20)
        Me.btnGetScale.TabIndex = 4
        Me.btnGetScale.Text = "..."
        Me.btnGetScale.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.txtBarcodesSection)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(12, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 25)
        Me.Panel3.TabIndex = 1
        '
        'txtBarcodesSection
        '
        Me.txtBarcodesSection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodesSection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodesSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodesSection.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodesSection.Name = "txtBarcodesSection"
        Me.txtBarcodesSection.ReadOnly = True
        Me.txtBarcodesSection.Size = New System.Drawing.Size(280, 13)
        Me.txtBarcodesSection.TabIndex = 1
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
        'btnGetSection
        '
        Me.btnGetSection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnGetSection.Location = New System.Drawing.Point(434, 12)
        Me.btnGetSection.Name = "btnGetSection"
        Me.btnGetSection.Size = New System.Drawing.Size(33, 20)
        Me.btnGetSection.TabIndex = 2
        Me.btnGetSection.Text = "..."
        Me.btnGetSection.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.txtBarcodeLocalSuper)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(12, 290)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(455, 25)
        Me.Panel6.TabIndex = 11
        '
        'txtBarcodeLocalSuper
        '
        Me.txtBarcodeLocalSuper.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeLocalSuper.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeLocalSuper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeLocalSuper.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeLocalSuper.MaxLength = 12
        Me.txtBarcodeLocalSuper.Name = "txtBarcodeLocalSuper"
        Me.txtBarcodeLocalSuper.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeLocalSuper.TabIndex = 1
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
        Me.Label6.Text = "SUPER"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Controls.Add(Me.txtBarcodeLocalPack2)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Location = New System.Drawing.Point(12, 374)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(455, 25)
        Me.Panel7.TabIndex = 14
        '
        'txtBarcodeLocalPack2
        '
        Me.txtBarcodeLocalPack2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeLocalPack2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeLocalPack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeLocalPack2.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeLocalPack2.MaxLength = 12
        Me.txtBarcodeLocalPack2.Name = "txtBarcodeLocalPack2"
        Me.txtBarcodeLocalPack2.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeLocalPack2.TabIndex = 1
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
        Me.Label7.Text = "PACK 2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel10
        '
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel10.Controls.Add(Me.txtBarcodeLocalMix)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Location = New System.Drawing.Point(12, 318)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(455, 25)
        Me.Panel10.TabIndex = 12
        '
        'txtBarcodeLocalMix
        '
        Me.txtBarcodeLocalMix.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeLocalMix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeLocalMix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeLocalMix.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeLocalMix.MaxLength = 12
        Me.txtBarcodeLocalMix.Name = "txtBarcodeLocalMix"
        Me.txtBarcodeLocalMix.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeLocalMix.TabIndex = 1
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
        Me.Label8.Text = "MIXED"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel14
        '
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel14.Controls.Add(Me.txtBarcodeLocalPack1)
        Me.Panel14.Controls.Add(Me.Label11)
        Me.Panel14.Location = New System.Drawing.Point(12, 346)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(455, 25)
        Me.Panel14.TabIndex = 13
        '
        'txtBarcodeLocalPack1
        '
        Me.txtBarcodeLocalPack1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBarcodeLocalPack1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcodeLocalPack1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBarcodeLocalPack1.Location = New System.Drawing.Point(128, 6)
        Me.txtBarcodeLocalPack1.MaxLength = 12
        Me.txtBarcodeLocalPack1.Name = "txtBarcodeLocalPack1"
        Me.txtBarcodeLocalPack1.Size = New System.Drawing.Size(320, 13)
        Me.txtBarcodeLocalPack1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 25)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "PACK 1"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 409)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(476, 33)
        Me.pnlDialogResult.TabIndex = 15
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(296, 0)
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
        'lblNetwork
        '
        Me.lblNetwork.BackColor = System.Drawing.Color.Transparent
        Me.lblNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNetwork.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNetwork.Location = New System.Drawing.Point(10, 68)
        Me.lblNetwork.Name = "lblNetwork"
        Me.lblNetwork.Size = New System.Drawing.Size(113, 25)
        Me.lblNetwork.TabIndex = 124
        Me.lblNetwork.Text = "NETWORK"
        Me.lblNetwork.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(10, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "LOCAL"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBarcodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(476, 442)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblNetwork)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnGetSection)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnGetScale)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarcodes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmBarcodes"
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeNetworkPack2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeLocalSale As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeNetworkSale As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcodes1 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeNetworkPack1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeNetworkSuper As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcodes2 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeNetworkMix As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcodes3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodesScale As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnGetScale As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodesSection As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGetSection As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeLocalSuper As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeLocalPack2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeLocalMix As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcodeLocalPack1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblNetwork As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
