Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.panelMain.Location = New System.Drawing.Point(0, 50)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(1344, 749)
        Me.panelMain.TabIndex = 5
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lvProgress)
        Me.SplitContainer2.Panel2MinSize = 120
        Me.SplitContainer2.Size = New System.Drawing.Size(1344, 749)
        Me.SplitContainer2.SplitterDistance = 617
        Me.SplitContainer2.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.panelTicketsNavigator)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvNavigator)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1MinSize = 250
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelAgenda)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelTickets)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelContent)
        Me.SplitContainer1.Size = New System.Drawing.Size(1344, 617)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 0
        '
        'panelTicketsNavigator
        '
        Me.panelTicketsNavigator.BackColor = System.Drawing.Color.Gainsboro
        Me.panelTicketsNavigator.Location = New System.Drawing.Point(3, 169)
        Me.panelTicketsNavigator.Name = "panelTicketsNavigator"
        Me.panelTicketsNavigator.Size = New System.Drawing.Size(244, 320)
        Me.panelTicketsNavigator.TabIndex = 2
        '
        'tvNavigator
        '
        Me.tvNavigator.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tvNavigator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvNavigator.HideSelection = False
        Me.tvNavigator.ImageKey = "Section"
        Me.tvNavigator.Indent = 25
        Me.tvNavigator.ItemHeight = 16
        Me.tvNavigator.Location = New System.Drawing.Point(0, 35)
        Me.tvNavigator.Name = "tvNavigator"
        Me.tvNavigator.Size = New System.Drawing.Size(250, 128)
        Me.tvNavigator.StateImageList = Me.imgTreeView
        Me.tvNavigator.TabIndex = 0
        '
        'imgTreeView
        '
        Me.imgTreeView.ImageStream = CType(resources.GetObject("imgTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTreeView.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTreeView.Images.SetKeyName(0, "Shop")
        Me.imgTreeView.Images.SetKeyName(1, "Section")
        Me.imgTreeView.Images.SetKeyName(2, "EuroScale")
        Me.imgTreeView.Images.SetKeyName(3, "Family")
        Me.imgTreeView.Images.SetKeyName(4, "Common")
        Me.imgTreeView.Images.SetKeyName(5, "Pelravio32x32.png")
        Me.imgTreeView.Images.SetKeyName(6, "cashier.png")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.OliveDrab
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(250, 35)
        Me.Panel2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "NAVIGATOR"
        '
        'panelAgenda
        '
        Me.panelAgenda.Controls.Add(Me.panelScaleSettings)
        Me.panelAgenda.Controls.Add(Me.panelLvContent)
        Me.panelAgenda.Controls.Add(Me.tsAgenda)
        Me.panelAgenda.Controls.Add(Me.panelPackingData)
        Me.panelAgenda.Controls.Add(Me.panelDirectKeysEuroscale)
        Me.panelAgenda.Controls.Add(Me.panelDirectKeysPelravio)
        Me.panelAgenda.Location = New System.Drawing.Point(19, 41)
        Me.panelAgenda.Name = "panelAgenda"
        Me.panelAgenda.Size = New System.Drawing.Size(633, 570)
        Me.panelAgenda.TabIndex = 11
        '
        'panelScaleSettings
        '
        Me.panelScaleSettings.AutoScroll = True
        Me.panelScaleSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelScaleSettings.Controls.Add(Me.FlowLayoutPanel1)
        Me.panelScaleSettings.Location = New System.Drawing.Point(44, 53)
        Me.panelScaleSettings.Name = "panelScaleSettings"
        Me.panelScaleSettings.Size = New System.Drawing.Size(580, 417)
        Me.panelScaleSettings.TabIndex = 9
        Me.panelScaleSettings.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.gbBasicSettings)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbDecimalPlaces)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbTicketSettings)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelEuroscaleTickets)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelSendOptions)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbDallaza_MemoryMode)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelDallaza_Settings)
        Me.FlowLayoutPanel1.Controls.Add(Me.panelApply)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(560, 1000)
        Me.FlowLayoutPanel1.TabIndex = 52
        '
        'gbBasicSettings
        '
        Me.gbBasicSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbBasicSettings.Controls.Add(Me.panelRegionalChars)
        Me.gbBasicSettings.Controls.Add(Me.lblScaleName)
        Me.gbBasicSettings.Controls.Add(Me.txtScaleIpAdress)
        Me.gbBasicSettings.Controls.Add(Me.rbPelravio)
        Me.gbBasicSettings.Controls.Add(Me.btnGetScaleSection)
        Me.gbBasicSettings.Controls.Add(Me.txtScaleName)
        Me.gbBasicSettings.Controls.Add(Me.lblScaleIpAddress)
        Me.gbBasicSettings.Controls.Add(Me.txtScaleSection)
        Me.gbBasicSettings.Controls.Add(Me.btnSetRSPort)
        Me.gbBasicSettings.Controls.Add(Me.lblScaleNumber)
        Me.gbBasicSettings.Controls.Add(Me.txtScalePort)
        Me.gbBasicSettings.Controls.Add(Me.rbEuroScale)
        Me.gbBasicSettings.Controls.Add(Me.lblScaleType)
        Me.gbBasicSettings.Controls.Add(Me.txtScaleNumber)
        Me.gbBasicSettings.Controls.Add(Me.lblScalePort)
        Me.gbBasicSettings.Controls.Add(Me.lblScaleSection)
        Me.gbBasicSettings.Controls.Add(Me.cboDeviceType)
        Me.gbBasicSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbBasicSettings.Location = New System.Drawing.Point(3, 3)
        Me.gbBasicSettings.Name = "gbBasicSettings"
        Me.gbBasicSettings.Size = New System.Drawing.Size(542, 192)
        Me.gbBasicSettings.TabIndex = 49
        Me.gbBasicSettings.TabStop = False
        Me.gbBasicSettings.Text = "Basic settings"
        '
        'panelRegionalChars
        '
        Me.panelRegionalChars.Controls.Add(Me.chkRemoveChars)
        Me.panelRegionalChars.Controls.Add(Me.chkRemoveChars_Makcene)
        Me.panelRegionalChars.Controls.Add(Me.chkRemoveChars_Dlzne)
        Me.panelRegionalChars.Location = New System.Drawing.Point(285, 13)
        Me.panelRegionalChars.Name = "panelRegionalChars"
        Me.panelRegionalChars.Size = New System.Drawing.Size(247, 76)
        Me.panelRegionalChars.TabIndex = 51
        '
        'chkRemoveChars
        '
        Me.chkRemoveChars.AutoSize = True
        Me.chkRemoveChars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkRemoveChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRemoveChars.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRemoveChars.Location = New System.Drawing.Point(3, 7)
        Me.chkRemoveChars.Name = "chkRemoveChars"
        Me.chkRemoveChars.Size = New System.Drawing.Size(156, 17)
        Me.chkRemoveChars.TabIndex = 48
        Me.chkRemoveChars.Text = "Remove national chars"
        Me.chkRemoveChars.UseVisualStyleBackColor = False
        '
        'chkRemoveChars_Makcene
        '
        Me.chkRemoveChars_Makcene.AutoSize = True
        Me.chkRemoveChars_Makcene.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkRemoveChars_Makcene.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRemoveChars_Makcene.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRemoveChars_Makcene.Location = New System.Drawing.Point(3, 51)
        Me.chkRemoveChars_Makcene.Name = "chkRemoveChars_Makcene"
        Me.chkRemoveChars_Makcene.Size = New System.Drawing.Size(156, 17)
        Me.chkRemoveChars_Makcene.TabIndex = 50
        Me.chkRemoveChars_Makcene.Text = "Remove national chars"
        Me.chkRemoveChars_Makcene.UseVisualStyleBackColor = False
        '
        'chkRemoveChars_Dlzne
        '
        Me.chkRemoveChars_Dlzne.AutoSize = True
        Me.chkRemoveChars_Dlzne.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkRemoveChars_Dlzne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRemoveChars_Dlzne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRemoveChars_Dlzne.Location = New System.Drawing.Point(3, 29)
        Me.chkRemoveChars_Dlzne.Name = "chkRemoveChars_Dlzne"
        Me.chkRemoveChars_Dlzne.Size = New System.Drawing.Size(156, 17)
        Me.chkRemoveChars_Dlzne.TabIndex = 49
        Me.chkRemoveChars_Dlzne.Text = "Remove national chars"
        Me.chkRemoveChars_Dlzne.UseVisualStyleBackColor = False
        '
        'lblScaleName
        '
        Me.lblScaleName.AutoSize = True
        Me.lblScaleName.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleName.Location = New System.Drawing.Point(21, 23)
        Me.lblScaleName.Name = "lblScaleName"
        Me.lblScaleName.Size = New System.Drawing.Size(42, 13)
        Me.lblScaleName.TabIndex = 0
        Me.lblScaleName.Text = "NAME"
        Me.lblScaleName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScaleIpAdress
        '
        Me.txtScaleIpAdress.BackColor = System.Drawing.Color.White
        Me.txtScaleIpAdress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScaleIpAdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScaleIpAdress.Location = New System.Drawing.Point(105, 126)
        Me.txtScaleIpAdress.MaxLength = 15
        Me.txtScaleIpAdress.Name = "txtScaleIpAdress"
        Me.txtScaleIpAdress.Size = New System.Drawing.Size(170, 20)
        Me.txtScaleIpAdress.TabIndex = 1
        Me.txtScaleIpAdress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbPelravio
        '
        Me.rbPelravio.AutoSize = True
        Me.rbPelravio.BackColor = System.Drawing.Color.Transparent
        Me.rbPelravio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbPelravio.ForeColor = System.Drawing.Color.Black
        Me.rbPelravio.Location = New System.Drawing.Point(211, 54)
        Me.rbPelravio.Name = "rbPelravio"
        Me.rbPelravio.Size = New System.Drawing.Size(57, 17)
        Me.rbPelravio.TabIndex = 2
        Me.rbPelravio.Text = "Pelravio"
        Me.rbPelravio.UseVisualStyleBackColor = False
        Me.rbPelravio.Visible = False
        '
        'btnGetScaleSection
        '
        Me.btnGetScaleSection.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetScaleSection.Location = New System.Drawing.Point(282, 152)
        Me.btnGetScaleSection.Name = "btnGetScaleSection"
        Me.btnGetScaleSection.Size = New System.Drawing.Size(33, 20)
        Me.btnGetScaleSection.TabIndex = 41
        Me.btnGetScaleSection.Text = "..."
        Me.btnGetScaleSection.UseVisualStyleBackColor = False
        '
        'txtScaleName
        '
        Me.txtScaleName.BackColor = System.Drawing.Color.White
        Me.txtScaleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScaleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScaleName.Location = New System.Drawing.Point(105, 21)
        Me.txtScaleName.MaxLength = 250
        Me.txtScaleName.Name = "txtScaleName"
        Me.txtScaleName.Size = New System.Drawing.Size(171, 20)
        Me.txtScaleName.TabIndex = 1
        Me.txtScaleName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblScaleIpAddress
        '
        Me.lblScaleIpAddress.AutoSize = True
        Me.lblScaleIpAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleIpAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleIpAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleIpAddress.Location = New System.Drawing.Point(21, 128)
        Me.lblScaleIpAddress.Name = "lblScaleIpAddress"
        Me.lblScaleIpAddress.Size = New System.Drawing.Size(73, 13)
        Me.lblScaleIpAddress.TabIndex = 0
        Me.lblScaleIpAddress.Text = "IP ADRESS"
        Me.lblScaleIpAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScaleSection
        '
        Me.txtScaleSection.BackColor = System.Drawing.Color.White
        Me.txtScaleSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScaleSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScaleSection.Location = New System.Drawing.Point(105, 152)
        Me.txtScaleSection.MaxLength = 250
        Me.txtScaleSection.Name = "txtScaleSection"
        Me.txtScaleSection.ReadOnly = True
        Me.txtScaleSection.Size = New System.Drawing.Size(170, 20)
        Me.txtScaleSection.TabIndex = 1
        Me.txtScaleSection.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSetRSPort
        '
        Me.btnSetRSPort.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetRSPort.Location = New System.Drawing.Point(282, 100)
        Me.btnSetRSPort.Name = "btnSetRSPort"
        Me.btnSetRSPort.Size = New System.Drawing.Size(33, 20)
        Me.btnSetRSPort.TabIndex = 47
        Me.btnSetRSPort.Text = "..."
        Me.btnSetRSPort.UseVisualStyleBackColor = False
        '
        'lblScaleNumber
        '
        Me.lblScaleNumber.AutoSize = True
        Me.lblScaleNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleNumber.Location = New System.Drawing.Point(21, 76)
        Me.lblScaleNumber.Name = "lblScaleNumber"
        Me.lblScaleNumber.Size = New System.Drawing.Size(60, 13)
        Me.lblScaleNumber.TabIndex = 0
        Me.lblScaleNumber.Text = "NUMBER"
        Me.lblScaleNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScalePort
        '
        Me.txtScalePort.BackColor = System.Drawing.Color.White
        Me.txtScalePort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScalePort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScalePort.Location = New System.Drawing.Point(105, 100)
        Me.txtScalePort.MaxLength = 5
        Me.txtScalePort.Name = "txtScalePort"
        Me.txtScalePort.Size = New System.Drawing.Size(170, 20)
        Me.txtScalePort.TabIndex = 1
        Me.txtScalePort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbEuroScale
        '
        Me.rbEuroScale.AutoSize = True
        Me.rbEuroScale.BackColor = System.Drawing.Color.Transparent
        Me.rbEuroScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbEuroScale.ForeColor = System.Drawing.Color.Black
        Me.rbEuroScale.Location = New System.Drawing.Point(211, 38)
        Me.rbEuroScale.Name = "rbEuroScale"
        Me.rbEuroScale.Size = New System.Drawing.Size(83, 17)
        Me.rbEuroScale.TabIndex = 1
        Me.rbEuroScale.Text = "EuroScale"
        Me.rbEuroScale.UseVisualStyleBackColor = False
        Me.rbEuroScale.Visible = False
        '
        'lblScaleType
        '
        Me.lblScaleType.AutoSize = True
        Me.lblScaleType.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleType.Location = New System.Drawing.Point(21, 48)
        Me.lblScaleType.Name = "lblScaleType"
        Me.lblScaleType.Size = New System.Drawing.Size(39, 13)
        Me.lblScaleType.TabIndex = 0
        Me.lblScaleType.Text = "TYPE"
        Me.lblScaleType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScaleNumber
        '
        Me.txtScaleNumber.BackColor = System.Drawing.Color.White
        Me.txtScaleNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScaleNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScaleNumber.Location = New System.Drawing.Point(210, 72)
        Me.txtScaleNumber.MaxLength = 2
        Me.txtScaleNumber.Name = "txtScaleNumber"
        Me.txtScaleNumber.Size = New System.Drawing.Size(65, 20)
        Me.txtScaleNumber.TabIndex = 1
        Me.txtScaleNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblScalePort
        '
        Me.lblScalePort.AutoSize = True
        Me.lblScalePort.BackColor = System.Drawing.Color.Transparent
        Me.lblScalePort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScalePort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScalePort.Location = New System.Drawing.Point(21, 102)
        Me.lblScalePort.Name = "lblScalePort"
        Me.lblScalePort.Size = New System.Drawing.Size(41, 13)
        Me.lblScalePort.TabIndex = 0
        Me.lblScalePort.Text = "PORT"
        Me.lblScalePort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblScaleSection
        '
        Me.lblScaleSection.AutoSize = True
        Me.lblScaleSection.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleSection.Location = New System.Drawing.Point(21, 155)
        Me.lblScaleSection.Name = "lblScaleSection"
        Me.lblScaleSection.Size = New System.Drawing.Size(61, 13)
        Me.lblScaleSection.TabIndex = 0
        Me.lblScaleSection.Text = "SECTION"
        Me.lblScaleSection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDeviceType
        '
        Me.cboDeviceType.FormattingEnabled = True
        Me.cboDeviceType.Location = New System.Drawing.Point(105, 45)
        Me.cboDeviceType.Name = "cboDeviceType"
        Me.cboDeviceType.Size = New System.Drawing.Size(170, 21)
        Me.cboDeviceType.TabIndex = 52
        '
        'gbDecimalPlaces
        '
        Me.gbDecimalPlaces.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbDecimalPlaces.Controls.Add(Me.lblDPPrice)
        Me.gbDecimalPlaces.Controls.Add(Me.lblDPWeight)
        Me.gbDecimalPlaces.Controls.Add(Me.Panel71)
        Me.gbDecimalPlaces.Controls.Add(Me.Panel70)
        Me.gbDecimalPlaces.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDecimalPlaces.Location = New System.Drawing.Point(3, 201)
        Me.gbDecimalPlaces.Name = "gbDecimalPlaces"
        Me.gbDecimalPlaces.Size = New System.Drawing.Size(542, 87)
        Me.gbDecimalPlaces.TabIndex = 53
        Me.gbDecimalPlaces.TabStop = False
        Me.gbDecimalPlaces.Text = "Decimal places"
        '
        'lblDPPrice
        '
        Me.lblDPPrice.AutoSize = True
        Me.lblDPPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblDPPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDPPrice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDPPrice.Location = New System.Drawing.Point(286, 16)
        Me.lblDPPrice.Name = "lblDPPrice"
        Me.lblDPPrice.Size = New System.Drawing.Size(39, 13)
        Me.lblDPPrice.TabIndex = 66
        Me.lblDPPrice.Text = "TYPE"
        Me.lblDPPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDPWeight
        '
        Me.lblDPWeight.AutoSize = True
        Me.lblDPWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblDPWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDPWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDPWeight.Location = New System.Drawing.Point(16, 17)
        Me.lblDPWeight.Name = "lblDPWeight"
        Me.lblDPWeight.Size = New System.Drawing.Size(39, 13)
        Me.lblDPWeight.TabIndex = 65
        Me.lblDPWeight.Text = "TYPE"
        Me.lblDPWeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel71
        '
        Me.Panel71.Controls.Add(Me.lblDPPriceGlobal)
        Me.Panel71.Controls.Add(Me.txtDPPrice)
        Me.Panel71.Controls.Add(Me.rbDPPriceGlobal)
        Me.Panel71.Controls.Add(Me.rbDPPriceLocal)
        Me.Panel71.Location = New System.Drawing.Point(285, 26)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(247, 53)
        Me.Panel71.TabIndex = 64
        '
        'lblDPPriceGlobal
        '
        Me.lblDPPriceGlobal.BackColor = System.Drawing.Color.Transparent
        Me.lblDPPriceGlobal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDPPriceGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDPPriceGlobal.Location = New System.Drawing.Point(176, 10)
        Me.lblDPPriceGlobal.Name = "lblDPPriceGlobal"
        Me.lblDPPriceGlobal.Size = New System.Drawing.Size(65, 13)
        Me.lblDPPriceGlobal.TabIndex = 54
        Me.lblDPPriceGlobal.Text = "-"
        Me.lblDPPriceGlobal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDPPrice
        '
        Me.txtDPPrice.BackColor = System.Drawing.Color.White
        Me.txtDPPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDPPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDPPrice.Location = New System.Drawing.Point(176, 28)
        Me.txtDPPrice.MaxLength = 2
        Me.txtDPPrice.Name = "txtDPPrice"
        Me.txtDPPrice.Size = New System.Drawing.Size(65, 20)
        Me.txtDPPrice.TabIndex = 52
        Me.txtDPPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbDPPriceGlobal
        '
        Me.rbDPPriceGlobal.AutoSize = True
        Me.rbDPPriceGlobal.Location = New System.Drawing.Point(8, 8)
        Me.rbDPPriceGlobal.Name = "rbDPPriceGlobal"
        Me.rbDPPriceGlobal.Size = New System.Drawing.Size(93, 17)
        Me.rbDPPriceGlobal.TabIndex = 44
        Me.rbDPPriceGlobal.TabStop = True
        Me.rbDPPriceGlobal.Text = "Global price"
        Me.rbDPPriceGlobal.UseVisualStyleBackColor = True
        '
        'rbDPPriceLocal
        '
        Me.rbDPPriceLocal.AutoSize = True
        Me.rbDPPriceLocal.Location = New System.Drawing.Point(8, 28)
        Me.rbDPPriceLocal.Name = "rbDPPriceLocal"
        Me.rbDPPriceLocal.Size = New System.Drawing.Size(88, 17)
        Me.rbDPPriceLocal.TabIndex = 45
        Me.rbDPPriceLocal.TabStop = True
        Me.rbDPPriceLocal.Text = "Local price"
        Me.rbDPPriceLocal.UseVisualStyleBackColor = True
        '
        'Panel70
        '
        Me.Panel70.Controls.Add(Me.lblDPWeightGlobal)
        Me.Panel70.Controls.Add(Me.txtDPWeight)
        Me.Panel70.Controls.Add(Me.rbDPWeightGlobal)
        Me.Panel70.Controls.Add(Me.rbDPWeightLocal)
        Me.Panel70.Location = New System.Drawing.Point(14, 26)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(260, 53)
        Me.Panel70.TabIndex = 63
        '
        'lblDPWeightGlobal
        '
        Me.lblDPWeightGlobal.BackColor = System.Drawing.Color.Transparent
        Me.lblDPWeightGlobal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDPWeightGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDPWeightGlobal.Location = New System.Drawing.Point(181, 9)
        Me.lblDPWeightGlobal.Name = "lblDPWeightGlobal"
        Me.lblDPWeightGlobal.Size = New System.Drawing.Size(65, 13)
        Me.lblDPWeightGlobal.TabIndex = 53
        Me.lblDPWeightGlobal.Text = "-"
        Me.lblDPWeightGlobal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDPWeight
        '
        Me.txtDPWeight.BackColor = System.Drawing.Color.White
        Me.txtDPWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDPWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDPWeight.Location = New System.Drawing.Point(181, 28)
        Me.txtDPWeight.MaxLength = 2
        Me.txtDPWeight.Name = "txtDPWeight"
        Me.txtDPWeight.Size = New System.Drawing.Size(65, 20)
        Me.txtDPWeight.TabIndex = 52
        Me.txtDPWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbDPWeightGlobal
        '
        Me.rbDPWeightGlobal.AutoSize = True
        Me.rbDPWeightGlobal.Location = New System.Drawing.Point(8, 9)
        Me.rbDPWeightGlobal.Name = "rbDPWeightGlobal"
        Me.rbDPWeightGlobal.Size = New System.Drawing.Size(102, 17)
        Me.rbDPWeightGlobal.TabIndex = 44
        Me.rbDPWeightGlobal.TabStop = True
        Me.rbDPWeightGlobal.Text = "Global weight"
        Me.rbDPWeightGlobal.UseVisualStyleBackColor = True
        '
        'rbDPWeightLocal
        '
        Me.rbDPWeightLocal.AutoSize = True
        Me.rbDPWeightLocal.Location = New System.Drawing.Point(8, 28)
        Me.rbDPWeightLocal.Name = "rbDPWeightLocal"
        Me.rbDPWeightLocal.Size = New System.Drawing.Size(97, 17)
        Me.rbDPWeightLocal.TabIndex = 45
        Me.rbDPWeightLocal.TabStop = True
        Me.rbDPWeightLocal.Text = "Local weight"
        Me.rbDPWeightLocal.UseVisualStyleBackColor = True
        '
        'gbTicketSettings
        '
        Me.gbTicketSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbTicketSettings.Controls.Add(Me.chkAutomaticTicketReading)
        Me.gbTicketSettings.Controls.Add(Me.chkResetTotals)
        Me.gbTicketSettings.Controls.Add(Me.panelTicketSettings)
        Me.gbTicketSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbTicketSettings.Location = New System.Drawing.Point(3, 294)
        Me.gbTicketSettings.Name = "gbTicketSettings"
        Me.gbTicketSettings.Size = New System.Drawing.Size(542, 49)
        Me.gbTicketSettings.TabIndex = 50
        Me.gbTicketSettings.TabStop = False
        '
        'chkAutomaticTicketReading
        '
        Me.chkAutomaticTicketReading.AutoSize = True
        Me.chkAutomaticTicketReading.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkAutomaticTicketReading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAutomaticTicketReading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutomaticTicketReading.Location = New System.Drawing.Point(10, -1)
        Me.chkAutomaticTicketReading.Name = "chkAutomaticTicketReading"
        Me.chkAutomaticTicketReading.Size = New System.Drawing.Size(164, 17)
        Me.chkAutomaticTicketReading.TabIndex = 24
        Me.chkAutomaticTicketReading.Text = "Automatic ticket reading"
        Me.chkAutomaticTicketReading.UseVisualStyleBackColor = False
        '
        'chkResetTotals
        '
        Me.chkResetTotals.AutoSize = True
        Me.chkResetTotals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkResetTotals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkResetTotals.Location = New System.Drawing.Point(211, -1)
        Me.chkResetTotals.Name = "chkResetTotals"
        Me.chkResetTotals.Size = New System.Drawing.Size(206, 17)
        Me.chkResetTotals.TabIndex = 35
        Me.chkResetTotals.Text = "Reset numbering / Erase Totals"
        Me.chkResetTotals.UseVisualStyleBackColor = True
        Me.chkResetTotals.Visible = False
        '
        'panelTicketSettings
        '
        Me.panelTicketSettings.Controls.Add(Me.chkInterval)
        Me.panelTicketSettings.Controls.Add(Me.txtInterval)
        Me.panelTicketSettings.Location = New System.Drawing.Point(5, 20)
        Me.panelTicketSettings.Name = "panelTicketSettings"
        Me.panelTicketSettings.Size = New System.Drawing.Size(527, 25)
        Me.panelTicketSettings.TabIndex = 39
        '
        'chkInterval
        '
        Me.chkInterval.AutoSize = True
        Me.chkInterval.Enabled = False
        Me.chkInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkInterval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInterval.Location = New System.Drawing.Point(16, 4)
        Me.chkInterval.Name = "chkInterval"
        Me.chkInterval.Size = New System.Drawing.Size(87, 17)
        Me.chkInterval.TabIndex = 39
        Me.chkInterval.Text = "Interval [s]"
        Me.chkInterval.UseVisualStyleBackColor = True
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.White
        Me.txtInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterval.Enabled = False
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtInterval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtInterval.Location = New System.Drawing.Point(456, 3)
        Me.txtInterval.MaxLength = 2
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(65, 20)
        Me.txtInterval.TabIndex = 32
        Me.txtInterval.Text = "60"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panelEuroscaleTickets
        '
        Me.panelEuroscaleTickets.Controls.Add(Me.chkDefaultScale)
        Me.panelEuroscaleTickets.Controls.Add(Me.chkStoreInFile)
        Me.panelEuroscaleTickets.Controls.Add(Me.gbTicketsFile)
        Me.panelEuroscaleTickets.Location = New System.Drawing.Point(3, 349)
        Me.panelEuroscaleTickets.Name = "panelEuroscaleTickets"
        Me.panelEuroscaleTickets.Size = New System.Drawing.Size(545, 326)
        Me.panelEuroscaleTickets.TabIndex = 51
        '
        'chkDefaultScale
        '
        Me.chkDefaultScale.AutoSize = True
        Me.chkDefaultScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDefaultScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDefaultScale.Location = New System.Drawing.Point(29, 298)
        Me.chkDefaultScale.Name = "chkDefaultScale"
        Me.chkDefaultScale.Size = New System.Drawing.Size(101, 17)
        Me.chkDefaultScale.TabIndex = 59
        Me.chkDefaultScale.Text = "Default scale"
        Me.chkDefaultScale.UseVisualStyleBackColor = True
        '
        'chkStoreInFile
        '
        Me.chkStoreInFile.AutoSize = True
        Me.chkStoreInFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkStoreInFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStoreInFile.Location = New System.Drawing.Point(11, 2)
        Me.chkStoreInFile.Name = "chkStoreInFile"
        Me.chkStoreInFile.Size = New System.Drawing.Size(133, 17)
        Me.chkStoreInFile.TabIndex = 25
        Me.chkStoreInFile.Text = "Store tickets in file"
        Me.chkStoreInFile.UseVisualStyleBackColor = True
        '
        'gbTicketsFile
        '
        Me.gbTicketsFile.Controls.Add(Me.panelTextFileTypePDA)
        Me.gbTicketsFile.Controls.Add(Me.panelTextFiletypeV1)
        Me.gbTicketsFile.Controls.Add(Me.GroupBox1)
        Me.gbTicketsFile.Controls.Add(Me.txtTicketFolder)
        Me.gbTicketsFile.Controls.Add(Me.btnSetTicketFile)
        Me.gbTicketsFile.Controls.Add(Me.lblTicketsFolder)
        Me.gbTicketsFile.Enabled = False
        Me.gbTicketsFile.Location = New System.Drawing.Point(0, 4)
        Me.gbTicketsFile.Name = "gbTicketsFile"
        Me.gbTicketsFile.Size = New System.Drawing.Size(542, 290)
        Me.gbTicketsFile.TabIndex = 54
        Me.gbTicketsFile.TabStop = False
        '
        'panelTextFileTypePDA
        '
        Me.panelTextFileTypePDA.Controls.Add(Me.Label34)
        Me.panelTextFileTypePDA.Controls.Add(Me.txtTextFileName)
        Me.panelTextFileTypePDA.Location = New System.Drawing.Point(62, 116)
        Me.panelTextFileTypePDA.Name = "panelTextFileTypePDA"
        Me.panelTextFileTypePDA.Size = New System.Drawing.Size(518, 150)
        Me.panelTextFileTypePDA.TabIndex = 62
        Me.panelTextFileTypePDA.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(3, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(87, 13)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "Text file name"
        '
        'txtTextFileName
        '
        Me.txtTextFileName.BackColor = System.Drawing.Color.White
        Me.txtTextFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTextFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTextFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTextFileName.Location = New System.Drawing.Point(6, 28)
        Me.txtTextFileName.Name = "txtTextFileName"
        Me.txtTextFileName.Size = New System.Drawing.Size(469, 20)
        Me.txtTextFileName.TabIndex = 30
        '
        'panelTextFiletypeV1
        '
        Me.panelTextFiletypeV1.Controls.Add(Me.lblFileStructure)
        Me.panelTextFiletypeV1.Controls.Add(Me.chkUseEan13)
        Me.panelTextFiletypeV1.Controls.Add(Me.chkNumberFiles)
        Me.panelTextFiletypeV1.Controls.Add(Me.txtCheckDigits)
        Me.panelTextFiletypeV1.Controls.Add(Me.txtSeparator)
        Me.panelTextFiletypeV1.Controls.Add(Me.chkUseCheckDigits)
        Me.panelTextFiletypeV1.Controls.Add(Me.txtFileStructure)
        Me.panelTextFiletypeV1.Controls.Add(Me.rbTicketsPacking)
        Me.panelTextFiletypeV1.Controls.Add(Me.lblTicketType)
        Me.panelTextFiletypeV1.Controls.Add(Me.lblFieldSeparator)
        Me.panelTextFiletypeV1.Location = New System.Drawing.Point(18, 124)
        Me.panelTextFiletypeV1.Name = "panelTextFiletypeV1"
        Me.panelTextFiletypeV1.Size = New System.Drawing.Size(518, 150)
        Me.panelTextFiletypeV1.TabIndex = 61
        Me.panelTextFiletypeV1.Visible = False
        '
        'lblFileStructure
        '
        Me.lblFileStructure.AutoSize = True
        Me.lblFileStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFileStructure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileStructure.Location = New System.Drawing.Point(3, 9)
        Me.lblFileStructure.Name = "lblFileStructure"
        Me.lblFileStructure.Size = New System.Drawing.Size(141, 13)
        Me.lblFileStructure.TabIndex = 29
        Me.lblFileStructure.Text = "Text file name structure"
        '
        'chkUseEan13
        '
        Me.chkUseEan13.AutoSize = True
        Me.chkUseEan13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUseEan13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseEan13.Location = New System.Drawing.Point(6, 69)
        Me.chkUseEan13.Name = "chkUseEan13"
        Me.chkUseEan13.Size = New System.Drawing.Size(230, 17)
        Me.chkUseEan13.TabIndex = 58
        Me.chkUseEan13.Text = "Use product EAN13 instead of PLU "
        Me.chkUseEan13.UseVisualStyleBackColor = True
        '
        'chkNumberFiles
        '
        Me.chkNumberFiles.AutoSize = True
        Me.chkNumberFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkNumberFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNumberFiles.Location = New System.Drawing.Point(6, 54)
        Me.chkNumberFiles.Name = "chkNumberFiles"
        Me.chkNumberFiles.Size = New System.Drawing.Size(294, 17)
        Me.chkNumberFiles.TabIndex = 30
        Me.chkNumberFiles.Text = "Add Number to files of same order and dif. date"
        Me.chkNumberFiles.UseVisualStyleBackColor = True
        '
        'txtCheckDigits
        '
        Me.txtCheckDigits.BackColor = System.Drawing.Color.White
        Me.txtCheckDigits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCheckDigits.Enabled = False
        Me.txtCheckDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCheckDigits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCheckDigits.Location = New System.Drawing.Point(449, 116)
        Me.txtCheckDigits.MaxLength = 12
        Me.txtCheckDigits.Name = "txtCheckDigits"
        Me.txtCheckDigits.Size = New System.Drawing.Size(65, 20)
        Me.txtCheckDigits.TabIndex = 57
        Me.txtCheckDigits.Text = "0"
        Me.txtCheckDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSeparator
        '
        Me.txtSeparator.BackColor = System.Drawing.Color.White
        Me.txtSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSeparator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSeparator.Location = New System.Drawing.Point(449, 90)
        Me.txtSeparator.MaxLength = 5
        Me.txtSeparator.Name = "txtSeparator"
        Me.txtSeparator.Size = New System.Drawing.Size(65, 20)
        Me.txtSeparator.TabIndex = 36
        Me.txtSeparator.Text = ";"
        Me.txtSeparator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkUseCheckDigits
        '
        Me.chkUseCheckDigits.AutoSize = True
        Me.chkUseCheckDigits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUseCheckDigits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseCheckDigits.Location = New System.Drawing.Point(6, 117)
        Me.chkUseCheckDigits.Name = "chkUseCheckDigits"
        Me.chkUseCheckDigits.Size = New System.Drawing.Size(161, 17)
        Me.chkUseCheckDigits.TabIndex = 56
        Me.chkUseCheckDigits.Text = "Use internal check digit"
        Me.chkUseCheckDigits.UseVisualStyleBackColor = True
        '
        'txtFileStructure
        '
        Me.txtFileStructure.BackColor = System.Drawing.Color.White
        Me.txtFileStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFileStructure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFileStructure.Location = New System.Drawing.Point(6, 28)
        Me.txtFileStructure.Name = "txtFileStructure"
        Me.txtFileStructure.Size = New System.Drawing.Size(469, 20)
        Me.txtFileStructure.TabIndex = 28
        Me.txtFileStructure.Text = "%DTE %ORD %SC %SE %SCN %SEN %SH %SHN"
        '
        'rbTicketsPacking
        '
        Me.rbTicketsPacking.AutoSize = True
        Me.rbTicketsPacking.Checked = True
        Me.rbTicketsPacking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbTicketsPacking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTicketsPacking.Location = New System.Drawing.Point(362, 141)
        Me.rbTicketsPacking.Name = "rbTicketsPacking"
        Me.rbTicketsPacking.Size = New System.Drawing.Size(113, 17)
        Me.rbTicketsPacking.TabIndex = 34
        Me.rbTicketsPacking.TabStop = True
        Me.rbTicketsPacking.Text = "Packing tickets"
        Me.rbTicketsPacking.UseVisualStyleBackColor = True
        Me.rbTicketsPacking.Visible = False
        '
        'lblTicketType
        '
        Me.lblTicketType.AutoSize = True
        Me.lblTicketType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTicketType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTicketType.Location = New System.Drawing.Point(1, 143)
        Me.lblTicketType.Name = "lblTicketType"
        Me.lblTicketType.Size = New System.Drawing.Size(71, 13)
        Me.lblTicketType.TabIndex = 38
        Me.lblTicketType.Text = "TicketType"
        Me.lblTicketType.Visible = False
        '
        'lblFieldSeparator
        '
        Me.lblFieldSeparator.AutoSize = True
        Me.lblFieldSeparator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFieldSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldSeparator.Location = New System.Drawing.Point(3, 92)
        Me.lblFieldSeparator.Name = "lblFieldSeparator"
        Me.lblFieldSeparator.Size = New System.Drawing.Size(93, 13)
        Me.lblFieldSeparator.TabIndex = 37
        Me.lblFieldSeparator.Text = "Field Separator"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbTextFileType_PDA)
        Me.GroupBox1.Controls.Add(Me.rbTextFileType_V1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(18, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(508, 50)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text file type"
        '
        'rbTextFileType_PDA
        '
        Me.rbTextFileType_PDA.AutoSize = True
        Me.rbTextFileType_PDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbTextFileType_PDA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTextFileType_PDA.Location = New System.Drawing.Point(279, 20)
        Me.rbTextFileType_PDA.Name = "rbTextFileType_PDA"
        Me.rbTextFileType_PDA.Size = New System.Drawing.Size(82, 17)
        Me.rbTextFileType_PDA.TabIndex = 36
        Me.rbTextFileType_PDA.Text = "Type PDA"
        Me.rbTextFileType_PDA.UseVisualStyleBackColor = True
        '
        'rbTextFileType_V1
        '
        Me.rbTextFileType_V1.AutoSize = True
        Me.rbTextFileType_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbTextFileType_V1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTextFileType_V1.Location = New System.Drawing.Point(37, 21)
        Me.rbTextFileType_V1.Name = "rbTextFileType_V1"
        Me.rbTextFileType_V1.Size = New System.Drawing.Size(72, 17)
        Me.rbTextFileType_V1.TabIndex = 35
        Me.rbTextFileType_V1.Text = "Type V1"
        Me.rbTextFileType_V1.UseVisualStyleBackColor = True
        '
        'txtTicketFolder
        '
        Me.txtTicketFolder.AutoEllipsis = Pelbenix.Controls.AutoElipsis.EllipsisFormat.Middle
        Me.txtTicketFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTicketFolder.Location = New System.Drawing.Point(18, 39)
        Me.txtTicketFolder.Name = "txtTicketFolder"
        Me.txtTicketFolder.Size = New System.Drawing.Size(469, 20)
        Me.txtTicketFolder.TabIndex = 55
        '
        'btnSetTicketFile
        '
        Me.btnSetTicketFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetTicketFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetTicketFile.Location = New System.Drawing.Point(493, 39)
        Me.btnSetTicketFile.Name = "btnSetTicketFile"
        Me.btnSetTicketFile.Size = New System.Drawing.Size(33, 20)
        Me.btnSetTicketFile.TabIndex = 27
        Me.btnSetTicketFile.Text = "..."
        Me.btnSetTicketFile.UseVisualStyleBackColor = False
        '
        'lblTicketsFolder
        '
        Me.lblTicketsFolder.AutoSize = True
        Me.lblTicketsFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTicketsFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTicketsFolder.Location = New System.Drawing.Point(15, 19)
        Me.lblTicketsFolder.Name = "lblTicketsFolder"
        Me.lblTicketsFolder.Size = New System.Drawing.Size(42, 13)
        Me.lblTicketsFolder.TabIndex = 31
        Me.lblTicketsFolder.Text = "Folder"
        '
        'panelSendOptions
        '
        Me.panelSendOptions.Controls.Add(Me.chkUseOnlyCodeNumbers)
        Me.panelSendOptions.Controls.Add(Me.chkCheckItemBeforeSend)
        Me.panelSendOptions.Location = New System.Drawing.Point(3, 681)
        Me.panelSendOptions.Name = "panelSendOptions"
        Me.panelSendOptions.Size = New System.Drawing.Size(545, 51)
        Me.panelSendOptions.TabIndex = 41
        '
        'chkUseOnlyCodeNumbers
        '
        Me.chkUseOnlyCodeNumbers.AutoSize = True
        Me.chkUseOnlyCodeNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUseOnlyCodeNumbers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseOnlyCodeNumbers.Location = New System.Drawing.Point(29, 7)
        Me.chkUseOnlyCodeNumbers.Name = "chkUseOnlyCodeNumbers"
        Me.chkUseOnlyCodeNumbers.Size = New System.Drawing.Size(216, 17)
        Me.chkUseOnlyCodeNumbers.TabIndex = 57
        Me.chkUseOnlyCodeNumbers.Text = "Use only code numbers (not PLU)"
        Me.chkUseOnlyCodeNumbers.UseVisualStyleBackColor = True
        '
        'chkCheckItemBeforeSend
        '
        Me.chkCheckItemBeforeSend.AutoSize = True
        Me.chkCheckItemBeforeSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCheckItemBeforeSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCheckItemBeforeSend.Location = New System.Drawing.Point(29, 28)
        Me.chkCheckItemBeforeSend.Name = "chkCheckItemBeforeSend"
        Me.chkCheckItemBeforeSend.Size = New System.Drawing.Size(226, 17)
        Me.chkCheckItemBeforeSend.TabIndex = 58
        Me.chkCheckItemBeforeSend.Text = "Check item before sending to scale"
        Me.chkCheckItemBeforeSend.UseVisualStyleBackColor = True
        '
        'gbDallaza_MemoryMode
        '
        Me.gbDallaza_MemoryMode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbDallaza_MemoryMode.Controls.Add(Me.chkDontCreateIngredientsSpaces)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.chkReassignPluNumbers)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.txtPrinterLineLength)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.lblPrinterLineLength)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.chkDecodeIngredientsToWords)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.txtDallazaMemoryIngredientsCount)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.txtDallazaMemoryProductsCount)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.lblDallazaIngredientsCaption)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.lblDallazaProductsCaption)
        Me.gbDallaza_MemoryMode.Controls.Add(Me.Panel51)
        Me.gbDallaza_MemoryMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDallaza_MemoryMode.Location = New System.Drawing.Point(3, 738)
        Me.gbDallaza_MemoryMode.Name = "gbDallaza_MemoryMode"
        Me.gbDallaza_MemoryMode.Size = New System.Drawing.Size(542, 140)
        Me.gbDallaza_MemoryMode.TabIndex = 54
        Me.gbDallaza_MemoryMode.TabStop = False
        Me.gbDallaza_MemoryMode.Text = "Memory Allocation mode"
        '
        'chkDontCreateIngredientsSpaces
        '
        Me.chkDontCreateIngredientsSpaces.AutoSize = True
        Me.chkDontCreateIngredientsSpaces.Enabled = False
        Me.chkDontCreateIngredientsSpaces.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDontCreateIngredientsSpaces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDontCreateIngredientsSpaces.Location = New System.Drawing.Point(55, 98)
        Me.chkDontCreateIngredientsSpaces.Name = "chkDontCreateIngredientsSpaces"
        Me.chkDontCreateIngredientsSpaces.Size = New System.Drawing.Size(268, 17)
        Me.chkDontCreateIngredientsSpaces.TabIndex = 74
        Me.chkDontCreateIngredientsSpaces.Text = "Dont create spaces (Only for TCS Printers)"
        Me.chkDontCreateIngredientsSpaces.UseVisualStyleBackColor = True
        '
        'chkReassignPluNumbers
        '
        Me.chkReassignPluNumbers.AutoSize = True
        Me.chkReassignPluNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkReassignPluNumbers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReassignPluNumbers.Location = New System.Drawing.Point(382, 32)
        Me.chkReassignPluNumbers.Name = "chkReassignPluNumbers"
        Me.chkReassignPluNumbers.Size = New System.Drawing.Size(157, 17)
        Me.chkReassignPluNumbers.TabIndex = 73
        Me.chkReassignPluNumbers.Text = "Reassign PLU numbers"
        Me.chkReassignPluNumbers.UseVisualStyleBackColor = True
        '
        'txtPrinterLineLength
        '
        Me.txtPrinterLineLength.BackColor = System.Drawing.Color.White
        Me.txtPrinterLineLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrinterLineLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrinterLineLength.Location = New System.Drawing.Point(445, 114)
        Me.txtPrinterLineLength.MaxLength = 4
        Me.txtPrinterLineLength.Name = "txtPrinterLineLength"
        Me.txtPrinterLineLength.Size = New System.Drawing.Size(65, 20)
        Me.txtPrinterLineLength.TabIndex = 71
        Me.txtPrinterLineLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrinterLineLength
        '
        Me.lblPrinterLineLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrinterLineLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrinterLineLength.Location = New System.Drawing.Point(253, 118)
        Me.lblPrinterLineLength.Name = "lblPrinterLineLength"
        Me.lblPrinterLineLength.Size = New System.Drawing.Size(186, 13)
        Me.lblPrinterLineLength.TabIndex = 72
        Me.lblPrinterLineLength.Text = "Printer line length (chars)"
        Me.lblPrinterLineLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDecodeIngredientsToWords
        '
        Me.chkDecodeIngredientsToWords.AutoSize = True
        Me.chkDecodeIngredientsToWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDecodeIngredientsToWords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDecodeIngredientsToWords.Location = New System.Drawing.Point(27, 117)
        Me.chkDecodeIngredientsToWords.Name = "chkDecodeIngredientsToWords"
        Me.chkDecodeIngredientsToWords.Size = New System.Drawing.Size(190, 17)
        Me.chkDecodeIngredientsToWords.TabIndex = 70
        Me.chkDecodeIngredientsToWords.Text = "Decode ingredients as words"
        Me.chkDecodeIngredientsToWords.UseVisualStyleBackColor = True
        '
        'txtDallazaMemoryIngredientsCount
        '
        Me.txtDallazaMemoryIngredientsCount.BackColor = System.Drawing.Color.White
        Me.txtDallazaMemoryIngredientsCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDallazaMemoryIngredientsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDallazaMemoryIngredientsCount.Location = New System.Drawing.Point(293, 70)
        Me.txtDallazaMemoryIngredientsCount.MaxLength = 4
        Me.txtDallazaMemoryIngredientsCount.Name = "txtDallazaMemoryIngredientsCount"
        Me.txtDallazaMemoryIngredientsCount.Size = New System.Drawing.Size(65, 20)
        Me.txtDallazaMemoryIngredientsCount.TabIndex = 68
        Me.txtDallazaMemoryIngredientsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDallazaMemoryProductsCount
        '
        Me.txtDallazaMemoryProductsCount.BackColor = System.Drawing.Color.White
        Me.txtDallazaMemoryProductsCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDallazaMemoryProductsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDallazaMemoryProductsCount.Location = New System.Drawing.Point(293, 31)
        Me.txtDallazaMemoryProductsCount.MaxLength = 4
        Me.txtDallazaMemoryProductsCount.Name = "txtDallazaMemoryProductsCount"
        Me.txtDallazaMemoryProductsCount.Size = New System.Drawing.Size(65, 20)
        Me.txtDallazaMemoryProductsCount.TabIndex = 52
        Me.txtDallazaMemoryProductsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDallazaIngredientsCaption
        '
        Me.lblDallazaIngredientsCaption.AutoSize = True
        Me.lblDallazaIngredientsCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaIngredientsCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDallazaIngredientsCaption.Location = New System.Drawing.Point(290, 54)
        Me.lblDallazaIngredientsCaption.Name = "lblDallazaIngredientsCaption"
        Me.lblDallazaIngredientsCaption.Size = New System.Drawing.Size(70, 13)
        Me.lblDallazaIngredientsCaption.TabIndex = 69
        Me.lblDallazaIngredientsCaption.Text = "Ingredients"
        '
        'lblDallazaProductsCaption
        '
        Me.lblDallazaProductsCaption.AutoSize = True
        Me.lblDallazaProductsCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaProductsCaption.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

End Class
