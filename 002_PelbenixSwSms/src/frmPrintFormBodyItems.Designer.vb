Partial Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintFormBodyItems))
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.panelBackground = New System.Windows.Forms.Panel()
        Me.panelWorkSpace = New System.Windows.Forms.Panel()
        Me.panelPrintFormItem = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtTmp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudItemSize = New System.Windows.Forms.NumericUpDown()
        Me.lblPrintFormName = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.pbSendingStatus = New System.Windows.Forms.ProgressBar()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbPrintFormItemProperties = New System.Windows.Forms.GroupBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.lblLabelHeight = New System.Windows.Forms.Label()
        Me.txtLabelHeight = New System.Windows.Forms.TextBox()
        Me.tbCoefWhole = New System.Windows.Forms.TrackBar()
        Me.lblCoef = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.tbCoef = New System.Windows.Forms.TrackBar()
        Me.tbWidth = New System.Windows.Forms.TrackBar()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.lblLabelNumber = New System.Windows.Forms.Label()
        Me.cboLabelNumber = New System.Windows.Forms.ComboBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.lblItemText = New System.Windows.Forms.Label()
        Me.txtItemText = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.lblItemFont = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblLabelType = New System.Windows.Forms.Label()
        Me.cboItemType = New System.Windows.Forms.ComboBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.lblItemAlignment = New System.Windows.Forms.Label()
        Me.cboItemAlignment = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboItems = New System.Windows.Forms.ComboBox()
        Me.lblLabelItem = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblItemHeight = New System.Windows.Forms.Label()
        Me.txtItemHeight = New System.Windows.Forms.TextBox()
        Me.btnEditPrintForm = New System.Windows.Forms.Button()
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblItemWidth = New System.Windows.Forms.Label()
        Me.txtItemWidth = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblItemDescription = New System.Windows.Forms.Label()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblCoorY = New System.Windows.Forms.Label()
        Me.txtItemyPos = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblCoorX = New System.Windows.Forms.Label()
        Me.txtItemxPos = New System.Windows.Forms.TextBox()
        Me.panelTopMenu = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtPrintFormDescription = New System.Windows.Forms.TextBox()
        Me.txtPrintFormName = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnAddPrintForm = New System.Windows.Forms.Button()
        Me.btnRemovePrintFormItem = New System.Windows.Forms.Button()
        Me.PanelPrintFormItemsMenu = New System.Windows.Forms.Panel()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsBtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBtnAddShop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddSection = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFamily = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPLU = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsBtnAddPluS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddPluSDesc9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddWeight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTare = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddDatePacking = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddDateBestBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddDateExpiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddUnitPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTotalWeight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTotalOperations = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTotalPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddTotalText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddFreeText10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddBatchNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddBarcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnSend = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelMain.SuspendLayout()
        Me.panelBackground.SuspendLayout()
        Me.panelWorkSpace.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.nudItemSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbPrintFormItemProperties.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.tbCoefWhole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.panelTopMenu.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.PanelPrintFormItemsMenu.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelMain
        '
        Me.panelMain.BackColor = System.Drawing.Color.Gold
        Me.panelMain.Controls.Add(Me.panelBackground)
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Location = New System.Drawing.Point(0, 0)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Padding = New System.Windows.Forms.Padding(5)
        Me.panelMain.Size = New System.Drawing.Size(1355, 710)
        Me.panelMain.TabIndex = 1
        '
        'panelBackground
        '
        Me.panelBackground.BackColor = System.Drawing.Color.DimGray
        Me.panelBackground.Controls.Add(Me.panelWorkSpace)
        Me.panelBackground.Controls.Add(Me.Panel2)
        Me.panelBackground.Controls.Add(Me.gbPrintFormItemProperties)
        Me.panelBackground.Controls.Add(Me.panelTopMenu)
        Me.panelBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelBackground.Location = New System.Drawing.Point(5, 5)
        Me.panelBackground.Name = "panelBackground"
        Me.panelBackground.Padding = New System.Windows.Forms.Padding(5)
        Me.panelBackground.Size = New System.Drawing.Size(1345, 700)
        Me.panelBackground.TabIndex = 0
        '
        'panelWorkSpace
        '
        Me.panelWorkSpace.AutoScroll = True
        Me.panelWorkSpace.BackColor = System.Drawing.Color.DimGray
        Me.panelWorkSpace.Controls.Add(Me.panelPrintFormItem)
        Me.panelWorkSpace.Controls.Add(Me.Panel15)
        Me.panelWorkSpace.Controls.Add(Me.Panel11)
        Me.panelWorkSpace.Controls.Add(Me.lblPrintFormName)
        Me.panelWorkSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelWorkSpace.Location = New System.Drawing.Point(270, 73)
        Me.panelWorkSpace.Name = "panelWorkSpace"
        Me.panelWorkSpace.Padding = New System.Windows.Forms.Padding(5)
        Me.panelWorkSpace.Size = New System.Drawing.Size(1070, 582)
        Me.panelWorkSpace.TabIndex = 24
        '
        'panelPrintFormItem
        '
        Me.panelPrintFormItem.BackColor = System.Drawing.Color.Gainsboro
        Me.panelPrintFormItem.BackgroundImage = CType(resources.GetObject("panelPrintFormItem.BackgroundImage"), System.Drawing.Image)
        Me.panelPrintFormItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panelPrintFormItem.Location = New System.Drawing.Point(34, 29)
        Me.panelPrintFormItem.Name = "panelPrintFormItem"
        Me.panelPrintFormItem.Size = New System.Drawing.Size(454, 264)
        Me.panelPrintFormItem.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.BackgroundImage = CType(resources.GetObject("Panel15.BackgroundImage"), System.Drawing.Image)
        Me.Panel15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel15.Controls.Add(Me.txtTmp)
        Me.Panel15.Controls.Add(Me.Label5)
        Me.Panel15.Location = New System.Drawing.Point(51, 324)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(247, 75)
        Me.Panel15.TabIndex = 24
        Me.Panel15.Visible = False
        '
        'txtTmp
        '
        Me.txtTmp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTmp.Location = New System.Drawing.Point(85, 30)
        Me.txtTmp.MaxLength = 25
        Me.txtTmp.Name = "txtTmp"
        Me.txtTmp.Size = New System.Drawing.Size(150, 13)
        Me.txtTmp.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 72)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Text"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel11.Controls.Add(Me.Label14)
        Me.Panel11.Controls.Add(Me.nudItemSize)
        Me.Panel11.Location = New System.Drawing.Point(304, 315)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(247, 25)
        Me.Panel11.TabIndex = 20
        Me.Panel11.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 25)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Veľkosť"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudItemSize
        '
        Me.nudItemSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.nudItemSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.nudItemSize.Location = New System.Drawing.Point(87, 6)
        Me.nudItemSize.Name = "nudItemSize"
        Me.nudItemSize.ReadOnly = True
        Me.nudItemSize.Size = New System.Drawing.Size(150, 16)
        Me.nudItemSize.TabIndex = 21
        '
        'lblPrintFormName
        '
        Me.lblPrintFormName.BackColor = System.Drawing.Color.Transparent
        Me.lblPrintFormName.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrintFormName.ForeColor = System.Drawing.Color.Yellow
        Me.lblPrintFormName.Location = New System.Drawing.Point(8, 10)
        Me.lblPrintFormName.Name = "lblPrintFormName"
        Me.lblPrintFormName.Size = New System.Drawing.Size(576, 34)
        Me.lblPrintFormName.TabIndex = 7
        Me.lblPrintFormName.Text = "111"
        Me.lblPrintFormName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPrintFormName.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel18)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(270, 655)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1070, 40)
        Me.Panel2.TabIndex = 23
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.pbSendingStatus)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel18.Size = New System.Drawing.Size(903, 40)
        Me.Panel18.TabIndex = 2
        '
        'pbSendingStatus
        '
        Me.pbSendingStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbSendingStatus.Location = New System.Drawing.Point(10, 10)
        Me.pbSendingStatus.Name = "pbSendingStatus"
        Me.pbSendingStatus.Size = New System.Drawing.Size(883, 20)
        Me.pbSendingStatus.TabIndex = 1
        Me.pbSendingStatus.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnOk)
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(903, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(167, 40)
        Me.Panel3.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnOk.Location = New System.Drawing.Point(4, 10)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 13
        Me.btnOk.Text = "Použiť"
        Me.btnOk.UseVisualStyleBackColor = False
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(85, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Späť"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'gbPrintFormItemProperties
        '
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel19)
        Me.gbPrintFormItemProperties.Controls.Add(Me.tbCoefWhole)
        Me.gbPrintFormItemProperties.Controls.Add(Me.lblCoef)
        Me.gbPrintFormItemProperties.Controls.Add(Me.lblWidth)
        Me.gbPrintFormItemProperties.Controls.Add(Me.tbCoef)
        Me.gbPrintFormItemProperties.Controls.Add(Me.tbWidth)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel17)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel16)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel6)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Button1)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel5)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel14)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel4)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel13)
        Me.gbPrintFormItemProperties.Controls.Add(Me.btnEditPrintForm)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel12)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel1)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel8)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel10)
        Me.gbPrintFormItemProperties.Controls.Add(Me.Panel9)
        Me.gbPrintFormItemProperties.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbPrintFormItemProperties.Location = New System.Drawing.Point(5, 73)
        Me.gbPrintFormItemProperties.Name = "gbPrintFormItemProperties"
        Me.gbPrintFormItemProperties.Size = New System.Drawing.Size(265, 622)
        Me.gbPrintFormItemProperties.TabIndex = 21
        Me.gbPrintFormItemProperties.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.BackgroundImage = CType(resources.GetObject("Panel19.BackgroundImage"), System.Drawing.Image)
        Me.Panel19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel19.Controls.Add(Me.lblLabelHeight)
        Me.Panel19.Controls.Add(Me.txtLabelHeight)
        Me.Panel19.Location = New System.Drawing.Point(9, 68)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(247, 25)
        Me.Panel19.TabIndex = 32
        '
        'lblLabelHeight
        '
        Me.lblLabelHeight.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelHeight.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelHeight.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelHeight.Name = "lblLabelHeight"
        Me.lblLabelHeight.Size = New System.Drawing.Size(76, 25)
        Me.lblLabelHeight.TabIndex = 0
        Me.lblLabelHeight.Text = "Veľkosť"
        Me.lblLabelHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLabelHeight
        '
        Me.txtLabelHeight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabelHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLabelHeight.Location = New System.Drawing.Point(87, 6)
        Me.txtLabelHeight.MaxLength = 2
        Me.txtLabelHeight.Name = "txtLabelHeight"
        Me.txtLabelHeight.Size = New System.Drawing.Size(150, 13)
        Me.txtLabelHeight.TabIndex = 10
        Me.txtLabelHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbCoefWhole
        '
        Me.tbCoefWhole.Location = New System.Drawing.Point(9, 480)
        Me.tbCoefWhole.Maximum = 5
        Me.tbCoefWhole.Minimum = 1
        Me.tbCoefWhole.Name = "tbCoefWhole"
        Me.tbCoefWhole.Size = New System.Drawing.Size(215, 45)
        Me.tbCoefWhole.TabIndex = 31
        Me.tbCoefWhole.Value = 1
        Me.tbCoefWhole.Visible = False
        '
        'lblCoef
        '
        Me.lblCoef.BackColor = System.Drawing.Color.Transparent
        Me.lblCoef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCoef.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCoef.Location = New System.Drawing.Point(217, 443)
        Me.lblCoef.Name = "lblCoef"
        Me.lblCoef.Size = New System.Drawing.Size(37, 25)
        Me.lblCoef.TabIndex = 30
        Me.lblCoef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCoef.Visible = False
        '
        'lblWidth
        '
        Me.lblWidth.BackColor = System.Drawing.Color.Transparent
        Me.lblWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWidth.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblWidth.Location = New System.Drawing.Point(217, 407)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(37, 25)
        Me.lblWidth.TabIndex = 29
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWidth.Visible = False
        '
        'tbCoef
        '
        Me.tbCoef.Location = New System.Drawing.Point(9, 443)
        Me.tbCoef.Maximum = 100
        Me.tbCoef.Minimum = 1
        Me.tbCoef.Name = "tbCoef"
        Me.tbCoef.Size = New System.Drawing.Size(215, 45)
        Me.tbCoef.TabIndex = 28
        Me.tbCoef.Value = 1
        Me.tbCoef.Visible = False
        '
        'tbWidth
        '
        Me.tbWidth.Location = New System.Drawing.Point(9, 407)
        Me.tbWidth.Maximum = 100
        Me.tbWidth.Minimum = 40
        Me.tbWidth.Name = "tbWidth"
        Me.tbWidth.Size = New System.Drawing.Size(215, 45)
        Me.tbWidth.TabIndex = 27
        Me.tbWidth.Value = 40
        Me.tbWidth.Visible = False
        '
        'Panel17
        '
        Me.Panel17.BackgroundImage = CType(resources.GetObject("Panel17.BackgroundImage"), System.Drawing.Image)
        Me.Panel17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel17.Controls.Add(Me.lblLabelNumber)
        Me.Panel17.Controls.Add(Me.cboLabelNumber)
        Me.Panel17.Location = New System.Drawing.Point(9, 10)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(247, 25)
        Me.Panel17.TabIndex = 26
        '
        'lblLabelNumber
        '
        Me.lblLabelNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelNumber.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelNumber.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelNumber.Name = "lblLabelNumber"
        Me.lblLabelNumber.Size = New System.Drawing.Size(76, 25)
        Me.lblLabelNumber.TabIndex = 0
        Me.lblLabelNumber.Text = "Číslo"
        Me.lblLabelNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLabelNumber
        '
        Me.cboLabelNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboLabelNumber.FormattingEnabled = True
        Me.cboLabelNumber.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cboLabelNumber.Location = New System.Drawing.Point(87, 2)
        Me.cboLabelNumber.Name = "cboLabelNumber"
        Me.cboLabelNumber.Size = New System.Drawing.Size(152, 21)
        Me.cboLabelNumber.TabIndex = 18
        '
        'Panel16
        '
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel16.Controls.Add(Me.lblItemText)
        Me.Panel16.Controls.Add(Me.txtItemText)
        Me.Panel16.Location = New System.Drawing.Point(9, 376)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(247, 25)
        Me.Panel16.TabIndex = 25
        '
        'lblItemText
        '
        Me.lblItemText.BackColor = System.Drawing.Color.Transparent
        Me.lblItemText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemText.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemText.Location = New System.Drawing.Point(3, 0)
        Me.lblItemText.Name = "lblItemText"
        Me.lblItemText.Size = New System.Drawing.Size(76, 25)
        Me.lblItemText.TabIndex = 0
        Me.lblItemText.Text = "Text"
        Me.lblItemText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemText
        '
        Me.txtItemText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemText.Location = New System.Drawing.Point(89, 6)
        Me.txtItemText.MaxLength = 25
        Me.txtItemText.Name = "txtItemText"
        Me.txtItemText.Size = New System.Drawing.Size(150, 13)
        Me.txtItemText.TabIndex = 17
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.Controls.Add(Me.cboFontSize)
        Me.Panel6.Controls.Add(Me.lblItemFont)
        Me.Panel6.Location = New System.Drawing.Point(9, 252)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(247, 25)
        Me.Panel6.TabIndex = 24
        '
        'cboFontSize
        '
        Me.cboFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboFontSize.FormattingEnabled = True
        Me.cboFontSize.Location = New System.Drawing.Point(87, 1)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(152, 21)
        Me.cboFontSize.TabIndex = 20
        '
        'lblItemFont
        '
        Me.lblItemFont.BackColor = System.Drawing.Color.Transparent
        Me.lblItemFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemFont.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemFont.Location = New System.Drawing.Point(3, 0)
        Me.lblItemFont.Name = "lblItemFont"
        Me.lblItemFont.Size = New System.Drawing.Size(76, 25)
        Me.lblItemFont.TabIndex = 0
        Me.lblItemFont.Text = "Font"
        Me.lblItemFont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.Location = New System.Drawing.Point(159, 55)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Uložiť"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel5.Controls.Add(Me.lblLabelType)
        Me.Panel5.Controls.Add(Me.cboItemType)
        Me.Panel5.Location = New System.Drawing.Point(9, 39)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(247, 25)
        Me.Panel5.TabIndex = 17
        '
        'lblLabelType
        '
        Me.lblLabelType.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelType.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelType.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelType.Name = "lblLabelType"
        Me.lblLabelType.Size = New System.Drawing.Size(76, 25)
        Me.lblLabelType.TabIndex = 0
        Me.lblLabelType.Text = "Typ"
        Me.lblLabelType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboItemType
        '
        Me.cboItemType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Location = New System.Drawing.Point(87, 2)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(152, 21)
        Me.cboItemType.TabIndex = 18
        '
        'Panel14
        '
        Me.Panel14.BackgroundImage = CType(resources.GetObject("Panel14.BackgroundImage"), System.Drawing.Image)
        Me.Panel14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel14.Controls.Add(Me.lblItemAlignment)
        Me.Panel14.Controls.Add(Me.cboItemAlignment)
        Me.Panel14.Location = New System.Drawing.Point(9, 345)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(247, 25)
        Me.Panel14.TabIndex = 23
        Me.Panel14.Visible = False
        '
        'lblItemAlignment
        '
        Me.lblItemAlignment.BackColor = System.Drawing.Color.Transparent
        Me.lblItemAlignment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemAlignment.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemAlignment.Location = New System.Drawing.Point(3, 0)
        Me.lblItemAlignment.Name = "lblItemAlignment"
        Me.lblItemAlignment.Size = New System.Drawing.Size(76, 25)
        Me.lblItemAlignment.TabIndex = 0
        Me.lblItemAlignment.Text = "Zarovnanie"
        Me.lblItemAlignment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboItemAlignment
        '
        Me.cboItemAlignment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboItemAlignment.FormattingEnabled = True
        Me.cboItemAlignment.Items.AddRange(New Object() {"Vľavo", "Stred", "Vpravo"})
        Me.cboItemAlignment.Location = New System.Drawing.Point(85, 2)
        Me.cboItemAlignment.Name = "cboItemAlignment"
        Me.cboItemAlignment.Size = New System.Drawing.Size(152, 21)
        Me.cboItemAlignment.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.cboItems)
        Me.Panel4.Controls.Add(Me.lblLabelItem)
        Me.Panel4.Location = New System.Drawing.Point(9, 128)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(247, 25)
        Me.Panel4.TabIndex = 17
        '
        'cboItems
        '
        Me.cboItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboItems.FormattingEnabled = True
        Me.cboItems.Location = New System.Drawing.Point(85, 2)
        Me.cboItems.Name = "cboItems"
        Me.cboItems.Size = New System.Drawing.Size(155, 21)
        Me.cboItems.TabIndex = 23
        '
        'lblLabelItem
        '
        Me.lblLabelItem.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelItem.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelItem.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelItem.Name = "lblLabelItem"
        Me.lblLabelItem.Size = New System.Drawing.Size(76, 25)
        Me.lblLabelItem.TabIndex = 0
        Me.lblLabelItem.Text = "Položka"
        Me.lblLabelItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.lblItemHeight)
        Me.Panel13.Controls.Add(Me.txtItemHeight)
        Me.Panel13.Location = New System.Drawing.Point(9, 314)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(247, 25)
        Me.Panel13.TabIndex = 22
        '
        'lblItemHeight
        '
        Me.lblItemHeight.BackColor = System.Drawing.Color.Transparent
        Me.lblItemHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemHeight.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemHeight.Location = New System.Drawing.Point(3, 0)
        Me.lblItemHeight.Name = "lblItemHeight"
        Me.lblItemHeight.Size = New System.Drawing.Size(76, 25)
        Me.lblItemHeight.TabIndex = 0
        Me.lblItemHeight.Text = "Výška"
        Me.lblItemHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemHeight
        '
        Me.txtItemHeight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemHeight.Location = New System.Drawing.Point(85, 6)
        Me.txtItemHeight.Name = "txtItemHeight"
        Me.txtItemHeight.ReadOnly = True
        Me.txtItemHeight.Size = New System.Drawing.Size(152, 13)
        Me.txtItemHeight.TabIndex = 15
        '
        'btnEditPrintForm
        '
        Me.btnEditPrintForm.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnEditPrintForm.Enabled = False
        Me.btnEditPrintForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnEditPrintForm.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditPrintForm.ImageIndex = 2
        Me.btnEditPrintForm.ImageList = Me.imgToolbar
        Me.btnEditPrintForm.Location = New System.Drawing.Point(28, 29)
        Me.btnEditPrintForm.Name = "btnEditPrintForm"
        Me.btnEditPrintForm.Size = New System.Drawing.Size(60, 50)
        Me.btnEditPrintForm.TabIndex = 6
        Me.btnEditPrintForm.Text = "UPRAVIŤ"
        Me.btnEditPrintForm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditPrintForm.UseVisualStyleBackColor = False
        Me.btnEditPrintForm.Visible = False
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolbar.Images.SetKeyName(0, "close_32.png")
        Me.imgToolbar.Images.SetKeyName(1, "add_32.png")
        Me.imgToolbar.Images.SetKeyName(2, "edit_32.png")
        Me.imgToolbar.Images.SetKeyName(3, "delete_32.png")
        Me.imgToolbar.Images.SetKeyName(4, "user_32.png")
        Me.imgToolbar.Images.SetKeyName(5, "group_32.png")
        Me.imgToolbar.Images.SetKeyName(6, "print_32.png")
        Me.imgToolbar.Images.SetKeyName(7, "contacts_32.png")
        Me.imgToolbar.Images.SetKeyName(8, "confirm_32.png")
        Me.imgToolbar.Images.SetKeyName(9, "import_32.png")
        Me.imgToolbar.Images.SetKeyName(10, "mail_32.png")
        Me.imgToolbar.Images.SetKeyName(11, "pictures_32.png")
        Me.imgToolbar.Images.SetKeyName(12, "save_32.png")
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel12.Controls.Add(Me.lblItemWidth)
        Me.Panel12.Controls.Add(Me.txtItemWidth)
        Me.Panel12.Location = New System.Drawing.Point(9, 283)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(247, 25)
        Me.Panel12.TabIndex = 21
        '
        'lblItemWidth
        '
        Me.lblItemWidth.BackColor = System.Drawing.Color.Transparent
        Me.lblItemWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemWidth.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemWidth.Location = New System.Drawing.Point(3, 0)
        Me.lblItemWidth.Name = "lblItemWidth"
        Me.lblItemWidth.Size = New System.Drawing.Size(76, 25)
        Me.lblItemWidth.TabIndex = 0
        Me.lblItemWidth.Text = "Šírka"
        Me.lblItemWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemWidth
        '
        Me.txtItemWidth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemWidth.Location = New System.Drawing.Point(87, 6)
        Me.txtItemWidth.Name = "txtItemWidth"
        Me.txtItemWidth.ReadOnly = True
        Me.txtItemWidth.Size = New System.Drawing.Size(150, 13)
        Me.txtItemWidth.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnZoomIn)
        Me.Panel1.Controls.Add(Me.btnZoomOut)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 583)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 36)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(91, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 25)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Zoom"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnZoomIn
        '
        Me.btnZoomIn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnZoomIn.Location = New System.Drawing.Point(6, 7)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(75, 23)
        Me.btnZoomIn.TabIndex = 3
        Me.btnZoomIn.Text = "-"
        Me.btnZoomIn.UseVisualStyleBackColor = False
        '
        'btnZoomOut
        '
        Me.btnZoomOut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnZoomOut.Location = New System.Drawing.Point(178, 7)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(75, 23)
        Me.btnZoomOut.TabIndex = 2
        Me.btnZoomOut.Text = "+"
        Me.btnZoomOut.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.lblItemDescription)
        Me.Panel8.Controls.Add(Me.txtItemName)
        Me.Panel8.Location = New System.Drawing.Point(9, 159)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(247, 25)
        Me.Panel8.TabIndex = 17
        '
        'lblItemDescription
        '
        Me.lblItemDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblItemDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblItemDescription.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblItemDescription.Location = New System.Drawing.Point(3, 0)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(76, 25)
        Me.lblItemDescription.TabIndex = 0
        Me.lblItemDescription.Text = "Popis"
        Me.lblItemDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemName
        '
        Me.txtItemName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemName.Location = New System.Drawing.Point(87, 6)
        Me.txtItemName.MaxLength = 255
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(150, 13)
        Me.txtItemName.TabIndex = 10
        '
        'Panel10
        '
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel10.Controls.Add(Me.lblCoorY)
        Me.Panel10.Controls.Add(Me.txtItemyPos)
        Me.Panel10.Location = New System.Drawing.Point(9, 221)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(247, 25)
        Me.Panel10.TabIndex = 19
        '
        'lblCoorY
        '
        Me.lblCoorY.BackColor = System.Drawing.Color.Transparent
        Me.lblCoorY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCoorY.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCoorY.Location = New System.Drawing.Point(3, 0)
        Me.lblCoorY.Name = "lblCoorY"
        Me.lblCoorY.Size = New System.Drawing.Size(76, 25)
        Me.lblCoorY.TabIndex = 0
        Me.lblCoorY.Text = "Y"
        Me.lblCoorY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemyPos
        '
        Me.txtItemyPos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemyPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemyPos.Location = New System.Drawing.Point(87, 6)
        Me.txtItemyPos.Name = "txtItemyPos"
        Me.txtItemyPos.Size = New System.Drawing.Size(150, 13)
        Me.txtItemyPos.TabIndex = 12
        '
        'Panel9
        '
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel9.Controls.Add(Me.lblCoorX)
        Me.Panel9.Controls.Add(Me.txtItemxPos)
        Me.Panel9.Location = New System.Drawing.Point(9, 190)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(247, 25)
        Me.Panel9.TabIndex = 18
        '
        'lblCoorX
        '
        Me.lblCoorX.BackColor = System.Drawing.Color.Transparent
        Me.lblCoorX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCoorX.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCoorX.Location = New System.Drawing.Point(3, 0)
        Me.lblCoorX.Name = "lblCoorX"
        Me.lblCoorX.Size = New System.Drawing.Size(76, 25)
        Me.lblCoorX.TabIndex = 0
        Me.lblCoorX.Text = "X"
        Me.lblCoorX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtItemxPos
        '
        Me.txtItemxPos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemxPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtItemxPos.Location = New System.Drawing.Point(87, 6)
        Me.txtItemxPos.Name = "txtItemxPos"
        Me.txtItemxPos.Size = New System.Drawing.Size(150, 13)
        Me.txtItemxPos.TabIndex = 11
        '
        'panelTopMenu
        '
        Me.panelTopMenu.BackColor = System.Drawing.Color.Gray
        Me.panelTopMenu.Controls.Add(Me.Panel7)
        Me.panelTopMenu.Controls.Add(Me.PanelPrintFormItemsMenu)
        Me.panelTopMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTopMenu.Location = New System.Drawing.Point(5, 5)
        Me.panelTopMenu.Name = "panelTopMenu"
        Me.panelTopMenu.Size = New System.Drawing.Size(1335, 68)
        Me.panelTopMenu.TabIndex = 17
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtPrintFormDescription)
        Me.Panel7.Controls.Add(Me.txtPrintFormName)
        Me.Panel7.Controls.Add(Me.btnSave)
        Me.Panel7.Controls.Add(Me.btnAddPrintForm)
        Me.Panel7.Controls.Add(Me.btnRemovePrintFormItem)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(265, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1070, 68)
        Me.Panel7.TabIndex = 1
        '
        'txtPrintFormDescription
        '
        Me.txtPrintFormDescription.BackColor = System.Drawing.Color.Gray
        Me.txtPrintFormDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrintFormDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtPrintFormDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrintFormDescription.ForeColor = System.Drawing.Color.Yellow
        Me.txtPrintFormDescription.Location = New System.Drawing.Point(0, 43)
        Me.txtPrintFormDescription.MaxLength = 250
        Me.txtPrintFormDescription.Name = "txtPrintFormDescription"
        Me.txtPrintFormDescription.ReadOnly = True
        Me.txtPrintFormDescription.Size = New System.Drawing.Size(1070, 25)
        Me.txtPrintFormDescription.TabIndex = 10
        Me.txtPrintFormDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrintFormName
        '
        Me.txtPrintFormName.BackColor = System.Drawing.Color.Gray
        Me.txtPrintFormName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrintFormName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPrintFormName.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrintFormName.ForeColor = System.Drawing.Color.Yellow
        Me.txtPrintFormName.Location = New System.Drawing.Point(0, 0)
        Me.txtPrintFormName.Name = "txtPrintFormName"
        Me.txtPrintFormName.ReadOnly = True
        Me.txtPrintFormName.Size = New System.Drawing.Size(1070, 34)
        Me.txtPrintFormName.TabIndex = 9
        Me.txtPrintFormName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.ImageIndex = 12
        Me.btnSave.ImageList = Me.imgToolbar
        Me.btnSave.Location = New System.Drawing.Point(204, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 50)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "ULOŽIŤ"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnAddPrintForm
        '
        Me.btnAddPrintForm.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddPrintForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnAddPrintForm.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddPrintForm.ImageIndex = 1
        Me.btnAddPrintForm.ImageList = Me.imgToolbar
        Me.btnAddPrintForm.Location = New System.Drawing.Point(6, 12)
        Me.btnAddPrintForm.Name = "btnAddPrintForm"
        Me.btnAddPrintForm.Size = New System.Drawing.Size(60, 50)
        Me.btnAddPrintForm.TabIndex = 5
        Me.btnAddPrintForm.Text = "PRIDAŤ"
        Me.btnAddPrintForm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddPrintForm.UseVisualStyleBackColor = False
        Me.btnAddPrintForm.Visible = False
        '
        'btnRemovePrintFormItem
        '
        Me.btnRemovePrintFormItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemovePrintFormItem.Enabled = False
        Me.btnRemovePrintFormItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnRemovePrintFormItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemovePrintFormItem.ImageIndex = 3
        Me.btnRemovePrintFormItem.ImageList = Me.imgToolbar
        Me.btnRemovePrintFormItem.Location = New System.Drawing.Point(72, 12)
        Me.btnRemovePrintFormItem.Name = "btnRemovePrintFormItem"
        Me.btnRemovePrintFormItem.Size = New System.Drawing.Size(60, 50)
        Me.btnRemovePrintFormItem.TabIndex = 7
        Me.btnRemovePrintFormItem.Text = "ODOBRAŤ"
        Me.btnRemovePrintFormItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemovePrintFormItem.UseVisualStyleBackColor = False
        Me.btnRemovePrintFormItem.Visible = False
        '
        'PanelPrintFormItemsMenu
        '
        Me.PanelPrintFormItemsMenu.Controls.Add(Me.tsMain)
        Me.PanelPrintFormItemsMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelPrintFormItemsMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelPrintFormItemsMenu.Name = "PanelPrintFormItemsMenu"
        Me.PanelPrintFormItemsMenu.Size = New System.Drawing.Size(265, 68)
        Me.PanelPrintFormItemsMenu.TabIndex = 0
        '
        'tsMain
        '
        Me.tsMain.AutoSize = False
        Me.tsMain.BackColor = System.Drawing.Color.LightGray
        Me.tsMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAdd, Me.tsBtnDelete, Me.tsBtnSave, Me.ToolStripSeparator1, Me.tsBtnSend})
        Me.tsMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(265, 68)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsBtnDelete
        '
        Me.tsBtnDelete.AutoSize = False
        Me.tsBtnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnDelete.Enabled = False
        Me.tsBtnDelete.Image = CType(resources.GetObject("tsBtnDelete.Image"), System.Drawing.Image)
        Me.tsBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnDelete.Name = "tsBtnDelete"
        Me.tsBtnDelete.Size = New System.Drawing.Size(60, 48)
        Me.tsBtnDelete.Text = "Odobrať"
        Me.tsBtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnSave
        '
        Me.tsBtnSave.AutoSize = False
        Me.tsBtnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnSave.Image = CType(resources.GetObject("tsBtnSave.Image"), System.Drawing.Image)
        Me.tsBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSave.Name = "tsBtnSave"
        Me.tsBtnSave.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnSave.Text = "Uložiť"
        Me.tsBtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 68)
        '
        'tsBtnAddShop
        '
        Me.tsBtnAddShop.Name = "tsBtnAddShop"
        Me.tsBtnAddShop.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddShop.Text = "Shop"
        '
        'tsBtnAddSection
        '
        Me.tsBtnAddSection.Name = "tsBtnAddSection"
        Me.tsBtnAddSection.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddSection.Text = "Section"
        '
        'tsBtnAddScale
        '
        Me.tsBtnAddScale.Name = "tsBtnAddScale"
        Me.tsBtnAddScale.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddScale.Text = "Scale"
        '
        'tsBtnAddFamily
        '
        Me.tsBtnAddFamily.Name = "tsBtnAddFamily"
        Me.tsBtnAddFamily.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddFamily.Text = "Family"
        '
        'tsBtnAddPLU
        '
        Me.tsBtnAddPLU.Name = "tsBtnAddPLU"
        Me.tsBtnAddPLU.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddPLU.Text = "PLU"
        '
        'tsBtnAddLabel
        '
        Me.tsBtnAddLabel.Name = "tsBtnAddLabel"
        Me.tsBtnAddLabel.Size = New System.Drawing.Size(113, 22)
        Me.tsBtnAddLabel.Text = "Label"
        '
        'tsBtnAdd
        '
        Me.tsBtnAdd.AutoSize = False
        Me.tsBtnAdd.BackColor = System.Drawing.Color.LightGray
        Me.tsBtnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddPluS, Me.tsBtnAddWeight, Me.tsBtnAddTare, Me.tsBtnAddDate, Me.tsBtnAddUnitPrice, Me.tsBtnAddTotal, Me.tsBtnAddFreeText, Me.tsBtnAddBatchNumber, Me.tsBtnAddBarcode})
        Me.tsBtnAdd.Image = CType(resources.GetObject("tsBtnAdd.Image"), System.Drawing.Image)
        Me.tsBtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnAdd.Name = "tsBtnAdd"
        Me.tsBtnAdd.Size = New System.Drawing.Size(61, 48)
        Me.tsBtnAdd.Text = "Pridať"
        Me.tsBtnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnAddPluS
        '
        Me.tsBtnAddPluS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddPluSName, Me.tsBtnAddPluSDesc1, Me.tsBtnAddPluSDesc2, Me.tsBtnAddPluSDesc3, Me.tsBtnAddPluSDesc4, Me.tsBtnAddPluSDesc5, Me.tsBtnAddPluSDesc6, Me.tsBtnAddPluSDesc7, Me.tsBtnAddPluSDesc8, Me.tsBtnAddPluSDesc9})
        Me.tsBtnAddPluS.Name = "tsBtnAddPluS"
        Me.tsBtnAddPluS.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddPluS.Text = "PLU"
        '
        'tsBtnAddPluSName
        '
        Me.tsBtnAddPluSName.Name = "tsBtnAddPluSName"
        Me.tsBtnAddPluSName.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSName.Text = "Názov"
        '
        'tsBtnAddPluSDesc1
        '
        Me.tsBtnAddPluSDesc1.Name = "tsBtnAddPluSDesc1"
        Me.tsBtnAddPluSDesc1.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc1.Text = "Popisný text 1"
        '
        'tsBtnAddPluSDesc2
        '
        Me.tsBtnAddPluSDesc2.Name = "tsBtnAddPluSDesc2"
        Me.tsBtnAddPluSDesc2.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc2.Text = "Popisný text 2"
        '
        'tsBtnAddPluSDesc3
        '
        Me.tsBtnAddPluSDesc3.Name = "tsBtnAddPluSDesc3"
        Me.tsBtnAddPluSDesc3.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc3.Text = "Popisný text 3"
        '
        'tsBtnAddPluSDesc4
        '
        Me.tsBtnAddPluSDesc4.Name = "tsBtnAddPluSDesc4"
        Me.tsBtnAddPluSDesc4.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc4.Text = "Popisný text 4"
        '
        'tsBtnAddPluSDesc5
        '
        Me.tsBtnAddPluSDesc5.Name = "tsBtnAddPluSDesc5"
        Me.tsBtnAddPluSDesc5.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc5.Text = "Popisný text 5"
        '
        'tsBtnAddPluSDesc6
        '
        Me.tsBtnAddPluSDesc6.Name = "tsBtnAddPluSDesc6"
        Me.tsBtnAddPluSDesc6.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc6.Text = "Popisný text 6"
        '
        'tsBtnAddPluSDesc7
        '
        Me.tsBtnAddPluSDesc7.Name = "tsBtnAddPluSDesc7"
        Me.tsBtnAddPluSDesc7.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc7.Text = "Popisný text 7"
        '
        'tsBtnAddPluSDesc8
        '
        Me.tsBtnAddPluSDesc8.Name = "tsBtnAddPluSDesc8"
        Me.tsBtnAddPluSDesc8.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc8.Text = "Popisný text 8"
        '
        'tsBtnAddPluSDesc9
        '
        Me.tsBtnAddPluSDesc9.Name = "tsBtnAddPluSDesc9"
        Me.tsBtnAddPluSDesc9.Size = New System.Drawing.Size(147, 22)
        Me.tsBtnAddPluSDesc9.Text = "Popisný text 9"
        '
        'tsBtnAddWeight
        '
        Me.tsBtnAddWeight.Name = "tsBtnAddWeight"
        Me.tsBtnAddWeight.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddWeight.Text = "Hmotnosť"
        '
        'tsBtnAddTare
        '
        Me.tsBtnAddTare.Name = "tsBtnAddTare"
        Me.tsBtnAddTare.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddTare.Text = "Tara"
        '
        'tsBtnAddDate
        '
        Me.tsBtnAddDate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddDatePacking, Me.tsBtnAddDateBestBefore, Me.tsBtnAddDateExpiry})
        Me.tsBtnAddDate.Name = "tsBtnAddDate"
        Me.tsBtnAddDate.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddDate.Text = "Dátum"
        '
        'tsBtnAddDatePacking
        '
        Me.tsBtnAddDatePacking.Name = "tsBtnAddDatePacking"
        Me.tsBtnAddDatePacking.Size = New System.Drawing.Size(121, 22)
        Me.tsBtnAddDatePacking.Text = "Balenia"
        '
        'tsBtnAddDateBestBefore
        '
        Me.tsBtnAddDateBestBefore.Name = "tsBtnAddDateBestBefore"
        Me.tsBtnAddDateBestBefore.Size = New System.Drawing.Size(121, 22)
        Me.tsBtnAddDateBestBefore.Text = "Spotreby"
        '
        'tsBtnAddDateExpiry
        '
        Me.tsBtnAddDateExpiry.Name = "tsBtnAddDateExpiry"
        Me.tsBtnAddDateExpiry.Size = New System.Drawing.Size(121, 22)
        Me.tsBtnAddDateExpiry.Text = "Expirácie"
        '
        'tsBtnAddUnitPrice
        '
        Me.tsBtnAddUnitPrice.Name = "tsBtnAddUnitPrice"
        Me.tsBtnAddUnitPrice.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddUnitPrice.Text = "Jednotková cena"
        '
        'tsBtnAddTotal
        '
        Me.tsBtnAddTotal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddTotalWeight, Me.tsBtnAddTotalOperations, Me.tsBtnAddTotalPrice, Me.tsBtnAddTotalText})
        Me.tsBtnAddTotal.Name = "tsBtnAddTotal"
        Me.tsBtnAddTotal.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddTotal.Text = "Celkom"
        '
        'tsBtnAddTotalWeight
        '
        Me.tsBtnAddTotalWeight.Name = "tsBtnAddTotalWeight"
        Me.tsBtnAddTotalWeight.Size = New System.Drawing.Size(129, 22)
        Me.tsBtnAddTotalWeight.Text = "Hmotnosť"
        '
        'tsBtnAddTotalOperations
        '
        Me.tsBtnAddTotalOperations.Name = "tsBtnAddTotalOperations"
        Me.tsBtnAddTotalOperations.Size = New System.Drawing.Size(129, 22)
        Me.tsBtnAddTotalOperations.Text = "Operácie"
        '
        'tsBtnAddTotalPrice
        '
        Me.tsBtnAddTotalPrice.Name = "tsBtnAddTotalPrice"
        Me.tsBtnAddTotalPrice.Size = New System.Drawing.Size(129, 22)
        Me.tsBtnAddTotalPrice.Text = "Cena"
        '
        'tsBtnAddTotalText
        '
        Me.tsBtnAddTotalText.Name = "tsBtnAddTotalText"
        Me.tsBtnAddTotalText.Size = New System.Drawing.Size(129, 22)
        Me.tsBtnAddTotalText.Text = "Text"
        Me.tsBtnAddTotalText.Visible = False
        '
        'tsBtnAddFreeText
        '
        Me.tsBtnAddFreeText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddFreeText1, Me.tsBtnAddFreeText2, Me.tsBtnAddFreeText3, Me.tsBtnAddFreeText4, Me.tsBtnAddFreeText5, Me.tsBtnAddFreeText6, Me.tsBtnAddFreeText7, Me.tsBtnAddFreeText8, Me.tsBtnAddFreeText9, Me.tsBtnAddFreeText10})
        Me.tsBtnAddFreeText.Name = "tsBtnAddFreeText"
        Me.tsBtnAddFreeText.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddFreeText.Text = "Voľný text"
        '
        'tsBtnAddFreeText1
        '
        Me.tsBtnAddFreeText1.Name = "tsBtnAddFreeText1"
        Me.tsBtnAddFreeText1.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText1.Text = "Text 1"
        '
        'tsBtnAddFreeText2
        '
        Me.tsBtnAddFreeText2.Name = "tsBtnAddFreeText2"
        Me.tsBtnAddFreeText2.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText2.Text = "Text 2"
        '
        'tsBtnAddFreeText3
        '
        Me.tsBtnAddFreeText3.Name = "tsBtnAddFreeText3"
        Me.tsBtnAddFreeText3.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText3.Text = "Text 3"
        '
        'tsBtnAddFreeText4
        '
        Me.tsBtnAddFreeText4.Name = "tsBtnAddFreeText4"
        Me.tsBtnAddFreeText4.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText4.Text = "Text 4"
        '
        'tsBtnAddFreeText5
        '
        Me.tsBtnAddFreeText5.Name = "tsBtnAddFreeText5"
        Me.tsBtnAddFreeText5.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText5.Text = "Text 5"
        '
        'tsBtnAddFreeText6
        '
        Me.tsBtnAddFreeText6.Name = "tsBtnAddFreeText6"
        Me.tsBtnAddFreeText6.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText6.Text = "Text 6"
        '
        'tsBtnAddFreeText7
        '
        Me.tsBtnAddFreeText7.Name = "tsBtnAddFreeText7"
        Me.tsBtnAddFreeText7.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText7.Text = "Text 7"
        '
        'tsBtnAddFreeText8
        '
        Me.tsBtnAddFreeText8.Name = "tsBtnAddFreeText8"
        Me.tsBtnAddFreeText8.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText8.Text = "Text 8"
        '
        'tsBtnAddFreeText9
        '
        Me.tsBtnAddFreeText9.Name = "tsBtnAddFreeText9"
        Me.tsBtnAddFreeText9.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText9.Text = "Text 9"
        '
        'tsBtnAddFreeText10
        '
        Me.tsBtnAddFreeText10.Name = "tsBtnAddFreeText10"
        Me.tsBtnAddFreeText10.Size = New System.Drawing.Size(110, 22)
        Me.tsBtnAddFreeText10.Text = "Text 10"
        '
        'tsBtnAddBatchNumber
        '
        Me.tsBtnAddBatchNumber.Name = "tsBtnAddBatchNumber"
        Me.tsBtnAddBatchNumber.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddBatchNumber.Text = "Číslo šarže"
        '
        'tsBtnAddBarcode
        '
        Me.tsBtnAddBarcode.Name = "tsBtnAddBarcode"
        Me.tsBtnAddBarcode.Size = New System.Drawing.Size(162, 22)
        Me.tsBtnAddBarcode.Text = "Čiarový kód"
        '
        'tsBtnSend
        '
        Me.tsBtnSend.AutoSize = False
        Me.tsBtnSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSend, Me.tsmiExport})
        Me.tsBtnSend.Image = CType(resources.GetObject("tsBtnSend.Image"), System.Drawing.Image)
        Me.tsBtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSend.Name = "tsBtnSend"
        Me.tsBtnSend.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnSend.Text = "Poslat"
        Me.tsBtnSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsmiSend
        '
        Me.tsmiSend.Name = "tsmiSend"
        Me.tsmiSend.Size = New System.Drawing.Size(152, 22)
        Me.tsmiSend.Text = "Poslať do váhy"
        '
        'tsmiExport
        '
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.Size = New System.Drawing.Size(152, 22)
        Me.tsmiExport.Text = "Export"
        '
        'frmPrintFormBodyItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1355, 710)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPrintFormBodyItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Editor"
        Me.panelMain.ResumeLayout(False)
        Me.panelBackground.ResumeLayout(False)
        Me.panelWorkSpace.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        CType(Me.nudItemSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbPrintFormItemProperties.ResumeLayout(False)
        Me.gbPrintFormItemProperties.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.tbCoefWhole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCoef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.panelTopMenu.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelPrintFormItemsMenu.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
