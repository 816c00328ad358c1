<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScale))
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.panelScaleSettings = New System.Windows.Forms.Panel()
        Me.panelTickets = New System.Windows.Forms.Panel()
        Me.gbTicketSettings = New System.Windows.Forms.GroupBox()
        Me.chkAutomaticTicketReading = New System.Windows.Forms.CheckBox()
        Me.chkResetTotals = New System.Windows.Forms.CheckBox()
        Me.panelTicketSettings = New System.Windows.Forms.Panel()
        Me.chkInterval = New System.Windows.Forms.CheckBox()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.chkStoreInFile = New System.Windows.Forms.CheckBox()
        Me.gbTicketsFile = New System.Windows.Forms.GroupBox()
        Me.txtTicketFolder = New Pelbenix.Controls.AutoElipsis.TextBoxEllipsis()
        Me.lblTicketType = New System.Windows.Forms.Label()
        Me.btnSetTicketFile = New System.Windows.Forms.Button()
        Me.lblFieldSeparator = New System.Windows.Forms.Label()
        Me.lblFileStructure = New System.Windows.Forms.Label()
        Me.rbTicketsPacking = New System.Windows.Forms.RadioButton()
        Me.txtFileStructure = New System.Windows.Forms.TextBox()
        Me.txtSeparator = New System.Windows.Forms.TextBox()
        Me.lblTicketsFolder = New System.Windows.Forms.Label()
        Me.chkNumberFiles = New System.Windows.Forms.CheckBox()
        Me.gbDecimalPlaces = New System.Windows.Forms.GroupBox()
        Me.lblDPPrice = New System.Windows.Forms.Label()
        Me.lblDPWeight = New System.Windows.Forms.Label()
        Me.Panel71 = New System.Windows.Forms.Panel()
        Me.lblDPPriceGlobal = New System.Windows.Forms.Label()
        Me.txtDPPrice = New System.Windows.Forms.TextBox()
        Me.rbDPPriceGlobal = New System.Windows.Forms.RadioButton()
        Me.rbDPPriceLocal = New System.Windows.Forms.RadioButton()
        Me.Panel70 = New System.Windows.Forms.Panel()
        Me.lblDPWeightGlobal = New System.Windows.Forms.Label()
        Me.txtDPWeight = New System.Windows.Forms.TextBox()
        Me.rbDPWeightGlobal = New System.Windows.Forms.RadioButton()
        Me.rbDPWeightLocal = New System.Windows.Forms.RadioButton()
        Me.gbBasicSettings = New System.Windows.Forms.GroupBox()
        Me.lblScaleName = New System.Windows.Forms.Label()
        Me.txtScaleIpAdress = New System.Windows.Forms.TextBox()
        Me.rbPelravio = New System.Windows.Forms.RadioButton()
        Me.btnGetScaleSection = New System.Windows.Forms.Button()
        Me.txtScaleName = New System.Windows.Forms.TextBox()
        Me.lblScaleIpAddress = New System.Windows.Forms.Label()
        Me.txtScaleSection = New System.Windows.Forms.TextBox()
        Me.btnSetRSPort = New System.Windows.Forms.Button()
        Me.lblScaleNumber = New System.Windows.Forms.Label()
        Me.txtScalePort = New System.Windows.Forms.TextBox()
        Me.rbEuroScale = New System.Windows.Forms.RadioButton()
        Me.lblScaleType = New System.Windows.Forms.Label()
        Me.txtScaleNumber = New System.Windows.Forms.TextBox()
        Me.lblScalePort = New System.Windows.Forms.Label()
        Me.lblScaleSection = New System.Windows.Forms.Label()
        Me.cboDeviceType = New System.Windows.Forms.ComboBox()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.panelScaleSettings.SuspendLayout()
        Me.panelTickets.SuspendLayout()
        Me.gbTicketSettings.SuspendLayout()
        Me.panelTicketSettings.SuspendLayout()
        Me.gbTicketsFile.SuspendLayout()
        Me.gbDecimalPlaces.SuspendLayout()
        Me.Panel71.SuspendLayout()
        Me.Panel70.SuspendLayout()
        Me.gbBasicSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 228)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(634, 33)
        Me.pnlDialogResult.TabIndex = 7
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(454, 0)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(180, 33)
        Me.Panel54.TabIndex = 0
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
        'panelScaleSettings
        '
        Me.panelScaleSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelScaleSettings.Controls.Add(Me.panelTickets)
        Me.panelScaleSettings.Controls.Add(Me.gbDecimalPlaces)
        Me.panelScaleSettings.Controls.Add(Me.gbBasicSettings)
        Me.panelScaleSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelScaleSettings.Location = New System.Drawing.Point(0, 0)
        Me.panelScaleSettings.Name = "panelScaleSettings"
        Me.panelScaleSettings.Size = New System.Drawing.Size(634, 228)
        Me.panelScaleSettings.TabIndex = 10
        '
        'panelTickets
        '
        Me.panelTickets.Controls.Add(Me.gbTicketSettings)
        Me.panelTickets.Controls.Add(Me.chkStoreInFile)
        Me.panelTickets.Controls.Add(Me.gbTicketsFile)
        Me.panelTickets.Location = New System.Drawing.Point(3, 210)
        Me.panelTickets.Name = "panelTickets"
        Me.panelTickets.Size = New System.Drawing.Size(625, 272)
        Me.panelTickets.TabIndex = 55
        Me.panelTickets.Visible = False
        '
        'gbTicketSettings
        '
        Me.gbTicketSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbTicketSettings.Controls.Add(Me.chkAutomaticTicketReading)
        Me.gbTicketSettings.Controls.Add(Me.chkResetTotals)
        Me.gbTicketSettings.Controls.Add(Me.panelTicketSettings)
        Me.gbTicketSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbTicketSettings.Location = New System.Drawing.Point(8, 3)
        Me.gbTicketSettings.Name = "gbTicketSettings"
        Me.gbTicketSettings.Size = New System.Drawing.Size(608, 49)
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
        Me.panelTicketSettings.Size = New System.Drawing.Size(597, 25)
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
        Me.txtInterval.Location = New System.Drawing.Point(516, 3)
        Me.txtInterval.MaxLength = 2
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(65, 20)
        Me.txtInterval.TabIndex = 32
        Me.txtInterval.Text = "60"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkStoreInFile
        '
        Me.chkStoreInFile.AutoSize = True
        Me.chkStoreInFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkStoreInFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStoreInFile.Location = New System.Drawing.Point(18, 54)
        Me.chkStoreInFile.Name = "chkStoreInFile"
        Me.chkStoreInFile.Size = New System.Drawing.Size(133, 17)
        Me.chkStoreInFile.TabIndex = 25
        Me.chkStoreInFile.Text = "Store tickets in file"
        Me.chkStoreInFile.UseVisualStyleBackColor = True
        '
        'gbTicketsFile
        '
        Me.gbTicketsFile.Controls.Add(Me.txtTicketFolder)
        Me.gbTicketsFile.Controls.Add(Me.lblTicketType)
        Me.gbTicketsFile.Controls.Add(Me.btnSetTicketFile)
        Me.gbTicketsFile.Controls.Add(Me.lblFieldSeparator)
        Me.gbTicketsFile.Controls.Add(Me.lblFileStructure)
        Me.gbTicketsFile.Controls.Add(Me.rbTicketsPacking)
        Me.gbTicketsFile.Controls.Add(Me.txtFileStructure)
        Me.gbTicketsFile.Controls.Add(Me.txtSeparator)
        Me.gbTicketsFile.Controls.Add(Me.lblTicketsFolder)
        Me.gbTicketsFile.Controls.Add(Me.chkNumberFiles)
        Me.gbTicketsFile.Enabled = False
        Me.gbTicketsFile.Location = New System.Drawing.Point(7, 57)
        Me.gbTicketsFile.Name = "gbTicketsFile"
        Me.gbTicketsFile.Size = New System.Drawing.Size(609, 211)
        Me.gbTicketsFile.TabIndex = 54
        Me.gbTicketsFile.TabStop = False
        '
        'txtTicketFolder
        '
        Me.txtTicketFolder.AutoEllipsis = Pelbenix.Controls.AutoElipsis.EllipsisFormat.Start
        Me.txtTicketFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTicketFolder.Location = New System.Drawing.Point(18, 39)
        Me.txtTicketFolder.Name = "txtTicketFolder"
        Me.txtTicketFolder.Size = New System.Drawing.Size(530, 20)
        Me.txtTicketFolder.TabIndex = 55
        '
        'lblTicketType
        '
        Me.lblTicketType.AutoSize = True
        Me.lblTicketType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTicketType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTicketType.Location = New System.Drawing.Point(13, 183)
        Me.lblTicketType.Name = "lblTicketType"
        Me.lblTicketType.Size = New System.Drawing.Size(71, 13)
        Me.lblTicketType.TabIndex = 38
        Me.lblTicketType.Text = "TicketType"
        Me.lblTicketType.Visible = False
        '
        'btnSetTicketFile
        '
        Me.btnSetTicketFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetTicketFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetTicketFile.Location = New System.Drawing.Point(554, 39)
        Me.btnSetTicketFile.Name = "btnSetTicketFile"
        Me.btnSetTicketFile.Size = New System.Drawing.Size(33, 20)
        Me.btnSetTicketFile.TabIndex = 27
        Me.btnSetTicketFile.Text = "..."
        Me.btnSetTicketFile.UseVisualStyleBackColor = False
        '
        'lblFieldSeparator
        '
        Me.lblFieldSeparator.AutoSize = True
        Me.lblFieldSeparator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFieldSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldSeparator.Location = New System.Drawing.Point(15, 153)
        Me.lblFieldSeparator.Name = "lblFieldSeparator"
        Me.lblFieldSeparator.Size = New System.Drawing.Size(93, 13)
        Me.lblFieldSeparator.TabIndex = 37
        Me.lblFieldSeparator.Text = "Field Separator"
        '
        'lblFileStructure
        '
        Me.lblFileStructure.AutoSize = True
        Me.lblFileStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFileStructure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileStructure.Location = New System.Drawing.Point(15, 70)
        Me.lblFileStructure.Name = "lblFileStructure"
        Me.lblFileStructure.Size = New System.Drawing.Size(141, 13)
        Me.lblFileStructure.TabIndex = 29
        Me.lblFileStructure.Text = "Text file name structure"
        '
        'rbTicketsPacking
        '
        Me.rbTicketsPacking.AutoSize = True
        Me.rbTicketsPacking.Checked = True
        Me.rbTicketsPacking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbTicketsPacking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTicketsPacking.Location = New System.Drawing.Point(374, 181)
        Me.rbTicketsPacking.Name = "rbTicketsPacking"
        Me.rbTicketsPacking.Size = New System.Drawing.Size(113, 17)
        Me.rbTicketsPacking.TabIndex = 34
        Me.rbTicketsPacking.TabStop = True
        Me.rbTicketsPacking.Text = "Packing tickets"
        Me.rbTicketsPacking.UseVisualStyleBackColor = True
        Me.rbTicketsPacking.Visible = False
        '
        'txtFileStructure
        '
        Me.txtFileStructure.BackColor = System.Drawing.Color.White
        Me.txtFileStructure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFileStructure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFileStructure.Location = New System.Drawing.Point(18, 89)
        Me.txtFileStructure.Name = "txtFileStructure"
        Me.txtFileStructure.Size = New System.Drawing.Size(530, 20)
        Me.txtFileStructure.TabIndex = 28
        Me.txtFileStructure.Text = "%DTE %ORD %SC %SE %SCN %SEN %SH %SHN"
        '
        'txtSeparator
        '
        Me.txtSeparator.BackColor = System.Drawing.Color.White
        Me.txtSeparator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSeparator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSeparator.Location = New System.Drawing.Point(522, 151)
        Me.txtSeparator.MaxLength = 5
        Me.txtSeparator.Name = "txtSeparator"
        Me.txtSeparator.Size = New System.Drawing.Size(65, 20)
        Me.txtSeparator.TabIndex = 36
        Me.txtSeparator.Text = ";"
        Me.txtSeparator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'chkNumberFiles
        '
        Me.chkNumberFiles.AutoSize = True
        Me.chkNumberFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkNumberFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNumberFiles.Location = New System.Drawing.Point(18, 115)
        Me.chkNumberFiles.Name = "chkNumberFiles"
        Me.chkNumberFiles.Size = New System.Drawing.Size(294, 17)
        Me.chkNumberFiles.TabIndex = 30
        Me.chkNumberFiles.Text = "Add Number to files of same order and dif. date"
        Me.chkNumberFiles.UseVisualStyleBackColor = True
        '
        'gbDecimalPlaces
        '
        Me.gbDecimalPlaces.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbDecimalPlaces.Controls.Add(Me.lblDPPrice)
        Me.gbDecimalPlaces.Controls.Add(Me.lblDPWeight)
        Me.gbDecimalPlaces.Controls.Add(Me.Panel71)
        Me.gbDecimalPlaces.Controls.Add(Me.Panel70)
        Me.gbDecimalPlaces.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDecimalPlaces.Location = New System.Drawing.Point(343, 12)
        Me.gbDecimalPlaces.Name = "gbDecimalPlaces"
        Me.gbDecimalPlaces.Size = New System.Drawing.Size(277, 192)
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
        Me.lblDPPrice.Location = New System.Drawing.Point(15, 83)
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
        Me.Panel71.Location = New System.Drawing.Point(14, 93)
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
        Me.Panel70.Size = New System.Drawing.Size(247, 53)
        Me.Panel70.TabIndex = 63
        '
        'lblDPWeightGlobal
        '
        Me.lblDPWeightGlobal.BackColor = System.Drawing.Color.Transparent
        Me.lblDPWeightGlobal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDPWeightGlobal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDPWeightGlobal.Location = New System.Drawing.Point(176, 9)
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
        Me.txtDPWeight.Location = New System.Drawing.Point(176, 28)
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
        'gbBasicSettings
        '
        Me.gbBasicSettings.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.gbBasicSettings.Location = New System.Drawing.Point(12, 12)
        Me.gbBasicSettings.Name = "gbBasicSettings"
        Me.gbBasicSettings.Size = New System.Drawing.Size(325, 192)
        Me.gbBasicSettings.TabIndex = 49
        Me.gbBasicSettings.TabStop = False
        Me.gbBasicSettings.Text = "Basic settings"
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
        Me.rbPelravio.Location = New System.Drawing.Point(219, 54)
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
        Me.txtScaleName.Size = New System.Drawing.Size(170, 20)
        Me.txtScaleName.TabIndex = 1
        Me.txtScaleName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblScaleIpAddress
        '
        Me.lblScaleIpAddress.AutoSize = True
        Me.lblScaleIpAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblScaleIpAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleIpAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScaleIpAddress.Location = New System.Drawing.Point(21, 126)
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
        Me.rbEuroScale.Location = New System.Drawing.Point(211, 44)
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
        Me.txtScaleNumber.Location = New System.Drawing.Point(210, 74)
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
        Me.lblScaleSection.Location = New System.Drawing.Point(21, 152)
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
        Me.cboDeviceType.Size = New System.Drawing.Size(171, 21)
        Me.cboDeviceType.TabIndex = 67
        '
        'frmScale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(634, 261)
        Me.Controls.Add(Me.panelScaleSettings)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scale"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.panelScaleSettings.ResumeLayout(False)
        Me.panelTickets.ResumeLayout(False)
        Me.panelTickets.PerformLayout()
        Me.gbTicketSettings.ResumeLayout(False)
        Me.gbTicketSettings.PerformLayout()
        Me.panelTicketSettings.ResumeLayout(False)
        Me.panelTicketSettings.PerformLayout()
        Me.gbTicketsFile.ResumeLayout(False)
        Me.gbTicketsFile.PerformLayout()
        Me.gbDecimalPlaces.ResumeLayout(False)
        Me.gbDecimalPlaces.PerformLayout()
        Me.Panel71.ResumeLayout(False)
        Me.Panel71.PerformLayout()
        Me.Panel70.ResumeLayout(False)
        Me.Panel70.PerformLayout()
        Me.gbBasicSettings.ResumeLayout(False)
        Me.gbBasicSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents panelScaleSettings As System.Windows.Forms.Panel
    Friend WithEvents chkStoreInFile As System.Windows.Forms.CheckBox
    Friend WithEvents gbTicketSettings As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutomaticTicketReading As System.Windows.Forms.CheckBox
    Friend WithEvents chkResetTotals As System.Windows.Forms.CheckBox
    Friend WithEvents panelTicketSettings As System.Windows.Forms.Panel
    Friend WithEvents chkInterval As System.Windows.Forms.CheckBox
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents gbTicketsFile As System.Windows.Forms.GroupBox
    Friend WithEvents txtTicketFolder As Pelbenix.Controls.AutoElipsis.TextBoxEllipsis
    Friend WithEvents lblTicketType As System.Windows.Forms.Label
    Friend WithEvents btnSetTicketFile As System.Windows.Forms.Button
    Friend WithEvents lblFieldSeparator As System.Windows.Forms.Label
    Friend WithEvents lblFileStructure As System.Windows.Forms.Label
    Friend WithEvents rbTicketsPacking As System.Windows.Forms.RadioButton
    Friend WithEvents txtFileStructure As System.Windows.Forms.TextBox
    Friend WithEvents txtSeparator As System.Windows.Forms.TextBox
    Friend WithEvents lblTicketsFolder As System.Windows.Forms.Label
    Friend WithEvents chkNumberFiles As System.Windows.Forms.CheckBox
    Friend WithEvents gbDecimalPlaces As System.Windows.Forms.GroupBox
    Friend WithEvents lblDPPrice As System.Windows.Forms.Label
    Friend WithEvents lblDPWeight As System.Windows.Forms.Label
    Friend WithEvents Panel71 As System.Windows.Forms.Panel
    Friend WithEvents lblDPPriceGlobal As System.Windows.Forms.Label
    Friend WithEvents txtDPPrice As System.Windows.Forms.TextBox
    Friend WithEvents rbDPPriceGlobal As System.Windows.Forms.RadioButton
    Friend WithEvents rbDPPriceLocal As System.Windows.Forms.RadioButton
    Friend WithEvents Panel70 As System.Windows.Forms.Panel
    Friend WithEvents lblDPWeightGlobal As System.Windows.Forms.Label
    Friend WithEvents txtDPWeight As System.Windows.Forms.TextBox
    Friend WithEvents rbDPWeightGlobal As System.Windows.Forms.RadioButton
    Friend WithEvents rbDPWeightLocal As System.Windows.Forms.RadioButton
    Friend WithEvents gbBasicSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblScaleName As System.Windows.Forms.Label
    Friend WithEvents txtScaleIpAdress As System.Windows.Forms.TextBox
    Friend WithEvents rbPelravio As System.Windows.Forms.RadioButton
    Friend WithEvents btnGetScaleSection As System.Windows.Forms.Button
    Friend WithEvents txtScaleName As System.Windows.Forms.TextBox
    Friend WithEvents lblScaleIpAddress As System.Windows.Forms.Label
    Friend WithEvents txtScaleSection As System.Windows.Forms.TextBox
    Friend WithEvents btnSetRSPort As System.Windows.Forms.Button
    Friend WithEvents lblScaleNumber As System.Windows.Forms.Label
    Friend WithEvents txtScalePort As System.Windows.Forms.TextBox
    Friend WithEvents rbEuroScale As System.Windows.Forms.RadioButton
    Friend WithEvents lblScaleType As System.Windows.Forms.Label
    Friend WithEvents txtScaleNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblScalePort As System.Windows.Forms.Label
    Friend WithEvents lblScaleSection As System.Windows.Forms.Label
    Friend WithEvents panelTickets As System.Windows.Forms.Panel
    Friend WithEvents cboDeviceType As System.Windows.Forms.ComboBox
End Class
