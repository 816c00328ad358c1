Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblDallazaProductsCaption.Location = New System.Drawing.Point(290, 15)
        Me.lblDallazaProductsCaption.Name = "lblDallazaProductsCaption"
        Me.lblDallazaProductsCaption.Size = New System.Drawing.Size(57, 13)
        Me.lblDallazaProductsCaption.TabIndex = 67
        Me.lblDallazaProductsCaption.Text = "Products"
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.rbDallazaMemoryFixedIngredients)
        Me.Panel51.Controls.Add(Me.rbDallazaMemoryDynamic)
        Me.Panel51.Controls.Add(Me.rbDallazaMemoryProductsOnly)
        Me.Panel51.Controls.Add(Me.rbDallazaMemoryFixedProducts)
        Me.Panel51.Location = New System.Drawing.Point(19, 16)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(257, 79)
        Me.Panel51.TabIndex = 66
        '
        'rbDallazaMemoryFixedIngredients
        '
        Me.rbDallazaMemoryFixedIngredients.AutoSize = True
        Me.rbDallazaMemoryFixedIngredients.Enabled = False
        Me.rbDallazaMemoryFixedIngredients.Location = New System.Drawing.Point(8, 41)
        Me.rbDallazaMemoryFixedIngredients.Name = "rbDallazaMemoryFixedIngredients"
        Me.rbDallazaMemoryFixedIngredients.Size = New System.Drawing.Size(121, 17)
        Me.rbDallazaMemoryFixedIngredients.TabIndex = 54
        Me.rbDallazaMemoryFixedIngredients.TabStop = True
        Me.rbDallazaMemoryFixedIngredients.Text = "Fixed ingredients"
        Me.rbDallazaMemoryFixedIngredients.UseVisualStyleBackColor = True
        '
        'rbDallazaMemoryDynamic
        '
        Me.rbDallazaMemoryDynamic.AutoSize = True
        Me.rbDallazaMemoryDynamic.Location = New System.Drawing.Point(8, 59)
        Me.rbDallazaMemoryDynamic.Name = "rbDallazaMemoryDynamic"
        Me.rbDallazaMemoryDynamic.Size = New System.Drawing.Size(107, 17)
        Me.rbDallazaMemoryDynamic.TabIndex = 55
        Me.rbDallazaMemoryDynamic.TabStop = True
        Me.rbDallazaMemoryDynamic.Text = "Dynamic mode"
        Me.rbDallazaMemoryDynamic.UseVisualStyleBackColor = True
        '
        'rbDallazaMemoryProductsOnly
        '
        Me.rbDallazaMemoryProductsOnly.AutoSize = True
        Me.rbDallazaMemoryProductsOnly.Location = New System.Drawing.Point(8, 5)
        Me.rbDallazaMemoryProductsOnly.Name = "rbDallazaMemoryProductsOnly"
        Me.rbDallazaMemoryProductsOnly.Size = New System.Drawing.Size(102, 17)
        Me.rbDallazaMemoryProductsOnly.TabIndex = 44
        Me.rbDallazaMemoryProductsOnly.TabStop = True
        Me.rbDallazaMemoryProductsOnly.Text = "Products only"
        Me.rbDallazaMemoryProductsOnly.UseVisualStyleBackColor = True
        '
        'rbDallazaMemoryFixedProducts
        '
        Me.rbDallazaMemoryFixedProducts.AutoSize = True
        Me.rbDallazaMemoryFixedProducts.Location = New System.Drawing.Point(8, 23)
        Me.rbDallazaMemoryFixedProducts.Name = "rbDallazaMemoryFixedProducts"
        Me.rbDallazaMemoryFixedProducts.Size = New System.Drawing.Size(108, 17)
        Me.rbDallazaMemoryFixedProducts.TabIndex = 45
        Me.rbDallazaMemoryFixedProducts.TabStop = True
        Me.rbDallazaMemoryFixedProducts.Text = "Fixed products"
        Me.rbDallazaMemoryFixedProducts.UseVisualStyleBackColor = True
        '
        'panelDallaza_Settings
        '
        Me.panelDallaza_Settings.Controls.Add(Me.gbDallazaCodePage)
        Me.panelDallaza_Settings.Location = New System.Drawing.Point(3, 884)
        Me.panelDallaza_Settings.Name = "panelDallaza_Settings"
        Me.panelDallaza_Settings.Size = New System.Drawing.Size(545, 60)
        Me.panelDallaza_Settings.TabIndex = 41
        Me.panelDallaza_Settings.Visible = False
        '
        'gbDallazaCodePage
        '
        Me.gbDallazaCodePage.Controls.Add(Me.lblDallazaCodePage)
        Me.gbDallazaCodePage.Controls.Add(Me.txtCodePage)
        Me.gbDallazaCodePage.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbDallazaCodePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDallazaCodePage.Location = New System.Drawing.Point(0, 0)
        Me.gbDallazaCodePage.Name = "gbDallazaCodePage"
        Me.gbDallazaCodePage.Size = New System.Drawing.Size(545, 47)
        Me.gbDallazaCodePage.TabIndex = 55
        Me.gbDallazaCodePage.TabStop = False
        Me.gbDallazaCodePage.Text = "Encoding"
        '
        'lblDallazaCodePage
        '
        Me.lblDallazaCodePage.AutoSize = True
        Me.lblDallazaCodePage.BackColor = System.Drawing.Color.Transparent
        Me.lblDallazaCodePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaCodePage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDallazaCodePage.Location = New System.Drawing.Point(30, 21)
        Me.lblDallazaCodePage.Name = "lblDallazaCodePage"
        Me.lblDallazaCodePage.Size = New System.Drawing.Size(60, 13)
        Me.lblDallazaCodePage.TabIndex = 53
        Me.lblDallazaCodePage.Text = "Encoding"
        Me.lblDallazaCodePage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodePage
        '
        Me.txtCodePage.BackColor = System.Drawing.Color.White
        Me.txtCodePage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCodePage.Location = New System.Drawing.Point(293, 16)
        Me.txtCodePage.MaxLength = 5
        Me.txtCodePage.Name = "txtCodePage"
        Me.txtCodePage.Size = New System.Drawing.Size(65, 20)
        Me.txtCodePage.TabIndex = 54
        Me.txtCodePage.Text = "1250"
        Me.txtCodePage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panelApply
        '
        Me.panelApply.Controls.Add(Me.btnOk)
        Me.panelApply.Controls.Add(Me.Button2)
        Me.panelApply.Controls.Add(Me.Button1)
        Me.panelApply.Location = New System.Drawing.Point(3, 950)
        Me.panelApply.Name = "panelApply"
        Me.panelApply.Size = New System.Drawing.Size(545, 61)
        Me.panelApply.TabIndex = 54
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(424, 7)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(102, 23)
        Me.btnOk.TabIndex = 38
        Me.btnOk.Text = "&Použiť"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(22, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "START"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(124, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "STOP"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'panelLvContent
        '
        Me.panelLvContent.BackColor = System.Drawing.Color.Gainsboro
        Me.panelLvContent.Controls.Add(Me.lvContent)
        Me.panelLvContent.Controls.Add(Me.panelLabelsDallaza)
        Me.panelLvContent.Controls.Add(Me.panelMemoryDallaza)
        Me.panelLvContent.Location = New System.Drawing.Point(14, 68)
        Me.panelLvContent.Name = "panelLvContent"
        Me.panelLvContent.Size = New System.Drawing.Size(601, 295)
        Me.panelLvContent.TabIndex = 6
        Me.panelLvContent.Visible = False
        '
        'lvContent
        '
        Me.lvContent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lvContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvContent.ContextMenuStrip = Me.cmsLvContent
        Me.lvContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvContent.HideSelection = False
        Me.lvContent.LabelEdit = True
        Me.lvContent.Location = New System.Drawing.Point(600, 0)
        Me.lvContent.Name = "lvContent"
        Me.lvContent.Size = New System.Drawing.Size(1, 295)
        Me.lvContent.TabIndex = 0
        Me.lvContent.UseCompatibleStateImageBehavior = False
        Me.lvContent.Visible = False
        '
        'cmsLvContent
        '
        Me.cmsLvContent.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsLvContent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewAdd, Me.tsmiListViewEdit, Me.tsmiListViewDelete, Me.tsmiListViewDeleteInScale, Me.ToolStripSeparator6, Me.tsmiListViewSend, Me.ToolStripSeparator7, Me.tsmiListViewCopy, Me.tsmiListViewCopySection, Me.tsmiListViewCopyScale, Me.tsmiListViewCopyShop, Me.tsmiListViewCopyFamily, Me.tsmiListViewCopyScaleItem, Me.tsmiListViewPaste, Me.tsmiListViewShare})
        Me.cmsLvContent.Name = "cmsLvContent"
        Me.cmsLvContent.Size = New System.Drawing.Size(158, 406)
        '
        'tsmiListViewAdd
        '
        Me.tsmiListViewAdd.Image = CType(resources.GetObject("tsmiListViewAdd.Image"), System.Drawing.Image)
        Me.tsmiListViewAdd.Name = "tsmiListViewAdd"
        Me.tsmiListViewAdd.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewAdd.Text = "Add"
        '
        'tsmiListViewEdit
        '
        Me.tsmiListViewEdit.Enabled = False
        Me.tsmiListViewEdit.Image = CType(resources.GetObject("tsmiListViewEdit.Image"), System.Drawing.Image)
        Me.tsmiListViewEdit.Name = "tsmiListViewEdit"
        Me.tsmiListViewEdit.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewEdit.Text = "Edit"
        '
        'tsmiListViewDelete
        '
        Me.tsmiListViewDelete.Enabled = False
        Me.tsmiListViewDelete.Image = CType(resources.GetObject("tsmiListViewDelete.Image"), System.Drawing.Image)
        Me.tsmiListViewDelete.Name = "tsmiListViewDelete"
        Me.tsmiListViewDelete.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewDelete.Text = "Delete"
        '
        'tsmiListViewDeleteInScale
        '
        Me.tsmiListViewDeleteInScale.Enabled = False
        Me.tsmiListViewDeleteInScale.Image = CType(resources.GetObject("tsmiListViewDeleteInScale.Image"), System.Drawing.Image)
        Me.tsmiListViewDeleteInScale.Name = "tsmiListViewDeleteInScale"
        Me.tsmiListViewDeleteInScale.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewDeleteInScale.Text = "Delete in scale"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(154, 6)
        '
        'tsmiListViewSend
        '
        Me.tsmiListViewSend.Enabled = False
        Me.tsmiListViewSend.Image = CType(resources.GetObject("tsmiListViewSend.Image"), System.Drawing.Image)
        Me.tsmiListViewSend.Name = "tsmiListViewSend"
        Me.tsmiListViewSend.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewSend.Text = "Send"
        Me.tsmiListViewSend.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(154, 6)
        Me.ToolStripSeparator7.Visible = False
        '
        'tsmiListViewCopy
        '
        Me.tsmiListViewCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopyPLUAll, Me.tsmiListViewCopyPLUSelected, Me.tsmiListViewCopyPluItem})
        Me.tsmiListViewCopy.Enabled = False
        Me.tsmiListViewCopy.Image = CType(resources.GetObject("tsmiListViewCopy.Image"), System.Drawing.Image)
        Me.tsmiListViewCopy.Name = "tsmiListViewCopy"
        Me.tsmiListViewCopy.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopy.Tag = "<PLU><CPY>"
        Me.tsmiListViewCopy.Text = "Copy"
        Me.tsmiListViewCopy.Visible = False
        '
        'tsmiListViewCopyPLUAll
        '
        Me.tsmiListViewCopyPLUAll.Name = "tsmiListViewCopyPLUAll"
        Me.tsmiListViewCopyPLUAll.Size = New System.Drawing.Size(142, 22)
        Me.tsmiListViewCopyPLUAll.Tag = "<PLU><CPY><ALL>"
        Me.tsmiListViewCopyPLUAll.Text = "All PLUs"
        '
        'tsmiListViewCopyPLUSelected
        '
        Me.tsmiListViewCopyPLUSelected.Name = "tsmiListViewCopyPLUSelected"
        Me.tsmiListViewCopyPLUSelected.Size = New System.Drawing.Size(142, 22)
        Me.tsmiListViewCopyPLUSelected.Tag = "<PLU><CPY><SEL>"
        Me.tsmiListViewCopyPLUSelected.Text = "Selected PLU"
        '
        'tsmiListViewCopyPluItem
        '
        Me.tsmiListViewCopyPluItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopyPluItemPrice, Me.tsmiListViewCopyPluItemExpiry, Me.tsmiListViewCopyPluItemLabel, Me.tsmiListViewCopyPluItemDescription, Me.tsmiListViewCopyPluItemVat, Me.tsmiListViewCopyPluItemTare})
        Me.tsmiListViewCopyPluItem.Name = "tsmiListViewCopyPluItem"
        Me.tsmiListViewCopyPluItem.Size = New System.Drawing.Size(142, 22)
        Me.tsmiListViewCopyPluItem.Tag = "<PLU><CPY><ITM>"
        Me.tsmiListViewCopyPluItem.Text = "PLU Item"
        '
        'tsmiListViewCopyPluItemPrice
        '
        Me.tsmiListViewCopyPluItemPrice.Name = "tsmiListViewCopyPluItemPrice"
        Me.tsmiListViewCopyPluItemPrice.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemPrice.Tag = "<PLU><CPY><ITM><PRI>"
        Me.tsmiListViewCopyPluItemPrice.Text = "Price"
        '
        'tsmiListViewCopyPluItemExpiry
        '
        Me.tsmiListViewCopyPluItemExpiry.Name = "tsmiListViewCopyPluItemExpiry"
        Me.tsmiListViewCopyPluItemExpiry.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemExpiry.Tag = "<PLU><CPY><ITM><EXP>"
        Me.tsmiListViewCopyPluItemExpiry.Text = "Expiry"
        '
        'tsmiListViewCopyPluItemLabel
        '
        Me.tsmiListViewCopyPluItemLabel.Name = "tsmiListViewCopyPluItemLabel"
        Me.tsmiListViewCopyPluItemLabel.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemLabel.Tag = "<PLU><CPY><ITM><LBL>"
        Me.tsmiListViewCopyPluItemLabel.Text = "Label"
        '
        'tsmiListViewCopyPluItemDescription
        '
        Me.tsmiListViewCopyPluItemDescription.Name = "tsmiListViewCopyPluItemDescription"
        Me.tsmiListViewCopyPluItemDescription.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemDescription.Tag = "<PLU><CPY><ITM><DSC>"
        Me.tsmiListViewCopyPluItemDescription.Text = "Description"
        '
        'tsmiListViewCopyPluItemVat
        '
        Me.tsmiListViewCopyPluItemVat.Name = "tsmiListViewCopyPluItemVat"
        Me.tsmiListViewCopyPluItemVat.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemVat.Tag = "<PLU><CPY><ITM><VAT>"
        Me.tsmiListViewCopyPluItemVat.Text = "VAT"
        '
        'tsmiListViewCopyPluItemTare
        '
        Me.tsmiListViewCopyPluItemTare.Name = "tsmiListViewCopyPluItemTare"
        Me.tsmiListViewCopyPluItemTare.Size = New System.Drawing.Size(134, 22)
        Me.tsmiListViewCopyPluItemTare.Tag = "<PLU><CPY><ITM><TRE>"
        Me.tsmiListViewCopyPluItemTare.Text = "Tare"
        '
        'tsmiListViewCopySection
        '
        Me.tsmiListViewCopySection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopySectionObject, Me.tsmiListViewCopySectionStructure})
        Me.tsmiListViewCopySection.Enabled = False
        Me.tsmiListViewCopySection.Image = CType(resources.GetObject("tsmiListViewCopySection.Image"), System.Drawing.Image)
        Me.tsmiListViewCopySection.Name = "tsmiListViewCopySection"
        Me.tsmiListViewCopySection.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopySection.Tag = "<SEC><CPY>"
        Me.tsmiListViewCopySection.Text = "Copy"
        Me.tsmiListViewCopySection.Visible = False
        '
        'tsmiListViewCopySectionObject
        '
        Me.tsmiListViewCopySectionObject.Name = "tsmiListViewCopySectionObject"
        Me.tsmiListViewCopySectionObject.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopySectionObject.Tag = "<SEC><CPY><OBJ>"
        Me.tsmiListViewCopySectionObject.Text = "Section"
        '
        'tsmiListViewCopySectionStructure
        '
        Me.tsmiListViewCopySectionStructure.Name = "tsmiListViewCopySectionStructure"
        Me.tsmiListViewCopySectionStructure.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopySectionStructure.Tag = "<SEC><CPY><STR>"
        Me.tsmiListViewCopySectionStructure.Text = "Whole Structure"
        '
        'tsmiListViewCopyScale
        '
        Me.tsmiListViewCopyScale.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopyScaleObject, Me.tsmiListViewCopyScaleStructure})
        Me.tsmiListViewCopyScale.Enabled = False
        Me.tsmiListViewCopyScale.Image = CType(resources.GetObject("tsmiListViewCopyScale.Image"), System.Drawing.Image)
        Me.tsmiListViewCopyScale.Name = "tsmiListViewCopyScale"
        Me.tsmiListViewCopyScale.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopyScale.Tag = "<SCA><CPY>"
        Me.tsmiListViewCopyScale.Text = "Copy"
        Me.tsmiListViewCopyScale.Visible = False
        '
        'tsmiListViewCopyScaleObject
        '
        Me.tsmiListViewCopyScaleObject.Name = "tsmiListViewCopyScaleObject"
        Me.tsmiListViewCopyScaleObject.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyScaleObject.Tag = "<SCA><CPY><OBJ>"
        Me.tsmiListViewCopyScaleObject.Text = "Scale"
        '
        'tsmiListViewCopyScaleStructure
        '
        Me.tsmiListViewCopyScaleStructure.Name = "tsmiListViewCopyScaleStructure"
        Me.tsmiListViewCopyScaleStructure.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyScaleStructure.Tag = "<SCA><CPY><STR>"
        Me.tsmiListViewCopyScaleStructure.Text = "Whole Structure"
        '
        'tsmiListViewCopyShop
        '
        Me.tsmiListViewCopyShop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopyShopObject, Me.tsmiListViewCopyShopStructure})
        Me.tsmiListViewCopyShop.Enabled = False
        Me.tsmiListViewCopyShop.Image = CType(resources.GetObject("tsmiListViewCopyShop.Image"), System.Drawing.Image)
        Me.tsmiListViewCopyShop.Name = "tsmiListViewCopyShop"
        Me.tsmiListViewCopyShop.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopyShop.Tag = "<SHO><CPY>"
        Me.tsmiListViewCopyShop.Text = "Copy"
        Me.tsmiListViewCopyShop.Visible = False
        '
        'tsmiListViewCopyShopObject
        '
        Me.tsmiListViewCopyShopObject.Name = "tsmiListViewCopyShopObject"
        Me.tsmiListViewCopyShopObject.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyShopObject.Tag = "<SHO><CPY><OBJ>"
        Me.tsmiListViewCopyShopObject.Text = "Shop"
        '
        'tsmiListViewCopyShopStructure
        '
        Me.tsmiListViewCopyShopStructure.Name = "tsmiListViewCopyShopStructure"
        Me.tsmiListViewCopyShopStructure.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyShopStructure.Tag = "<SHO><CPY><STR>"
        Me.tsmiListViewCopyShopStructure.Text = "Whole Structure"
        '
        'tsmiListViewCopyFamily
        '
        Me.tsmiListViewCopyFamily.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiListViewCopyFamilyObject, Me.tsmiListViewCopyFamilyStructure})
        Me.tsmiListViewCopyFamily.Enabled = False
        Me.tsmiListViewCopyFamily.Image = CType(resources.GetObject("tsmiListViewCopyFamily.Image"), System.Drawing.Image)
        Me.tsmiListViewCopyFamily.Name = "tsmiListViewCopyFamily"
        Me.tsmiListViewCopyFamily.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopyFamily.Tag = "<FAM><CPY>"
        Me.tsmiListViewCopyFamily.Text = "Copy"
        Me.tsmiListViewCopyFamily.Visible = False
        '
        'tsmiListViewCopyFamilyObject
        '
        Me.tsmiListViewCopyFamilyObject.Name = "tsmiListViewCopyFamilyObject"
        Me.tsmiListViewCopyFamilyObject.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyFamilyObject.Tag = "<FAM><CPY><OBJ>"
        Me.tsmiListViewCopyFamilyObject.Text = "Family"
        '
        'tsmiListViewCopyFamilyStructure
        '
        Me.tsmiListViewCopyFamilyStructure.Name = "tsmiListViewCopyFamilyStructure"
        Me.tsmiListViewCopyFamilyStructure.Size = New System.Drawing.Size(159, 22)
        Me.tsmiListViewCopyFamilyStructure.Tag = "<FAM><CPY><STR>"
        Me.tsmiListViewCopyFamilyStructure.Text = "Whole Structure"
        '
        'tsmiListViewCopyScaleItem
        '
        Me.tsmiListViewCopyScaleItem.Enabled = False
        Me.tsmiListViewCopyScaleItem.Image = CType(resources.GetObject("tsmiListViewCopyScaleItem.Image"), System.Drawing.Image)
        Me.tsmiListViewCopyScaleItem.Name = "tsmiListViewCopyScaleItem"
        Me.tsmiListViewCopyScaleItem.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewCopyScaleItem.Tag = "<SIT><CPY>"
        Me.tsmiListViewCopyScaleItem.Text = "Copy"
        Me.tsmiListViewCopyScaleItem.Visible = False
        '
        'tsmiListViewPaste
        '
        Me.tsmiListViewPaste.Image = CType(resources.GetObject("tsmiListViewPaste.Image"), System.Drawing.Image)
        Me.tsmiListViewPaste.Name = "tsmiListViewPaste"
        Me.tsmiListViewPaste.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewPaste.Tag = ">"
        Me.tsmiListViewPaste.Text = "Paste"
        '
        'tsmiListViewShare
        '
        Me.tsmiListViewShare.Name = "tsmiListViewShare"
        Me.tsmiListViewShare.Size = New System.Drawing.Size(157, 30)
        Me.tsmiListViewShare.Text = "Share"
        Me.tsmiListViewShare.Visible = False
        '
        'panelLabelsDallaza
        '
        Me.panelLabelsDallaza.Controls.Add(Me.TabControl1)
        Me.panelLabelsDallaza.Controls.Add(Me.Panel76)
        Me.panelLabelsDallaza.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelLabelsDallaza.Location = New System.Drawing.Point(200, 0)
        Me.panelLabelsDallaza.Name = "panelLabelsDallaza"
        Me.panelLabelsDallaza.Padding = New System.Windows.Forms.Padding(3)
        Me.panelLabelsDallaza.Size = New System.Drawing.Size(400, 295)
        Me.panelLabelsDallaza.TabIndex = 2
        Me.panelLabelsDallaza.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpTextBlocks)
        Me.TabControl1.Controls.Add(Me.tpPrintFormat)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 39)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(394, 253)
        Me.TabControl1.TabIndex = 27
        '
        'tpTextBlocks
        '
        Me.tpTextBlocks.BackColor = System.Drawing.Color.Gainsboro
        Me.tpTextBlocks.Controls.Add(Me.panelLabelsScaleTextBlocks)
        Me.tpTextBlocks.Controls.Add(Me.panelTextBlocksLinesSettings)
        Me.tpTextBlocks.Location = New System.Drawing.Point(4, 22)
        Me.tpTextBlocks.Name = "tpTextBlocks"
        Me.tpTextBlocks.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTextBlocks.Size = New System.Drawing.Size(386, 227)
        Me.tpTextBlocks.TabIndex = 0
        Me.tpTextBlocks.Text = "Text blocks"
        '
        'panelLabelsScaleTextBlocks
        '
        Me.panelLabelsScaleTextBlocks.AutoScroll = True
        Me.panelLabelsScaleTextBlocks.Controls.Add(Me.btnRefreshDallazaMemoryStatus2)
        Me.panelLabelsScaleTextBlocks.Controls.Add(Me.txtAtualIngLinesNeeded)
        Me.panelLabelsScaleTextBlocks.Controls.Add(Me.Label35)
        Me.panelLabelsScaleTextBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLabelsScaleTextBlocks.Location = New System.Drawing.Point(3, 58)
        Me.panelLabelsScaleTextBlocks.Name = "panelLabelsScaleTextBlocks"
        Me.panelLabelsScaleTextBlocks.Padding = New System.Windows.Forms.Padding(2)
        Me.panelLabelsScaleTextBlocks.Size = New System.Drawing.Size(380, 166)
        Me.panelLabelsScaleTextBlocks.TabIndex = 26
        '
        'btnRefreshDallazaMemoryStatus2
        '
        Me.btnRefreshDallazaMemoryStatus2.BackgroundImage = CType(resources.GetObject("btnRefreshDallazaMemoryStatus2.BackgroundImage"), System.Drawing.Image)
        Me.btnRefreshDallazaMemoryStatus2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefreshDallazaMemoryStatus2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefreshDallazaMemoryStatus2.FlatAppearance.BorderSize = 0
        Me.btnRefreshDallazaMemoryStatus2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshDallazaMemoryStatus2.Location = New System.Drawing.Point(289, 7)
        Me.btnRefreshDallazaMemoryStatus2.Name = "btnRefreshDallazaMemoryStatus2"
        Me.btnRefreshDallazaMemoryStatus2.Size = New System.Drawing.Size(20, 20)
        Me.btnRefreshDallazaMemoryStatus2.TabIndex = 29
        Me.btnRefreshDallazaMemoryStatus2.UseVisualStyleBackColor = True
        Me.btnRefreshDallazaMemoryStatus2.Visible = False
        '
        'txtAtualIngLinesNeeded
        '
        Me.txtAtualIngLinesNeeded.BackColor = System.Drawing.Color.GreenYellow
        Me.txtAtualIngLinesNeeded.Location = New System.Drawing.Point(317, 7)
        Me.txtAtualIngLinesNeeded.MaxLength = 4
        Me.txtAtualIngLinesNeeded.Name = "txtAtualIngLinesNeeded"
        Me.txtAtualIngLinesNeeded.ReadOnly = True
        Me.txtAtualIngLinesNeeded.Size = New System.Drawing.Size(52, 20)
        Me.txtAtualIngLinesNeeded.TabIndex = 27
        Me.txtAtualIngLinesNeeded.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAtualIngLinesNeeded.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(19, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(110, 13)
        Me.Label35.TabIndex = 28
        Me.Label35.Text = "Act. prn. lines needed"
        Me.Label35.Visible = False
        '
        'panelTextBlocksLinesSettings
        '
        Me.panelTextBlocksLinesSettings.AutoScroll = True
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.chkRotate90Deg)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.txtLabelHeight)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.lblbLbelHeight)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.txtYposStart)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.Label43)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.txtFontSize)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.txtSpacing)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.txtXpos)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.lblFontSize)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.lblSpacing)
        Me.panelTextBlocksLinesSettings.Controls.Add(Me.Label37)
        Me.panelTextBlocksLinesSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTextBlocksLinesSettings.Location = New System.Drawing.Point(3, 3)
        Me.panelTextBlocksLinesSettings.Name = "panelTextBlocksLinesSettings"
        Me.panelTextBlocksLinesSettings.Padding = New System.Windows.Forms.Padding(2)
        Me.panelTextBlocksLinesSettings.Size = New System.Drawing.Size(380, 55)
        Me.panelTextBlocksLinesSettings.TabIndex = 27
        '
        'chkRotate90Deg
        '
        Me.chkRotate90Deg.AutoSize = True
        Me.chkRotate90Deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkRotate90Deg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRotate90Deg.Location = New System.Drawing.Point(269, 30)
        Me.chkRotate90Deg.Name = "chkRotate90Deg"
        Me.chkRotate90Deg.Size = New System.Drawing.Size(91, 17)
        Me.chkRotate90Deg.TabIndex = 26
        Me.chkRotate90Deg.Text = "Rotate 90 °"
        Me.chkRotate90Deg.UseVisualStyleBackColor = True
        '
        'txtLabelHeight
        '
        Me.txtLabelHeight.Location = New System.Drawing.Point(322, 6)
        Me.txtLabelHeight.MaxLength = 4
        Me.txtLabelHeight.Name = "txtLabelHeight"
        Me.txtLabelHeight.Size = New System.Drawing.Size(52, 20)
        Me.txtLabelHeight.TabIndex = 9
        Me.txtLabelHeight.Text = "100"
        Me.txtLabelHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblbLbelHeight
        '
        Me.lblbLbelHeight.AutoSize = True
        Me.lblbLbelHeight.Location = New System.Drawing.Point(229, 9)
        Me.lblbLbelHeight.Name = "lblbLbelHeight"
        Me.lblbLbelHeight.Size = New System.Drawing.Size(90, 13)
        Me.lblbLbelHeight.TabIndex = 8
        Me.lblbLbelHeight.Text = "Label height [mm]"
        '
        'txtYposStart
        '
        Me.txtYposStart.Location = New System.Drawing.Point(41, 28)
        Me.txtYposStart.MaxLength = 4
        Me.txtYposStart.Name = "txtYposStart"
        Me.txtYposStart.Size = New System.Drawing.Size(52, 20)
        Me.txtYposStart.TabIndex = 7
        Me.txtYposStart.Text = "400"
        Me.txtYposStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(21, 32)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(14, 13)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "Y"
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(172, 28)
        Me.txtFontSize.MaxLength = 4
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(52, 20)
        Me.txtFontSize.TabIndex = 5
        Me.txtFontSize.Text = "10"
        Me.txtFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSpacing
        '
        Me.txtSpacing.Location = New System.Drawing.Point(172, 5)
        Me.txtSpacing.MaxLength = 4
        Me.txtSpacing.Name = "txtSpacing"
        Me.txtSpacing.Size = New System.Drawing.Size(52, 20)
        Me.txtSpacing.TabIndex = 4
        Me.txtSpacing.Text = "25"
        Me.txtSpacing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXpos
        '
        Me.txtXpos.Location = New System.Drawing.Point(41, 5)
        Me.txtXpos.MaxLength = 4
        Me.txtXpos.Name = "txtXpos"
        Me.txtXpos.Size = New System.Drawing.Size(52, 20)
        Me.txtXpos.TabIndex = 3
        Me.txtXpos.Text = "28"
        Me.txtXpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(99, 31)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(68, 13)
        Me.lblFontSize.TabIndex = 2
        Me.lblFontSize.Text = "FontSize"
        Me.lblFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpacing
        '
        Me.lblSpacing.Location = New System.Drawing.Point(96, 9)
        Me.lblSpacing.Name = "lblSpacing"
        Me.lblSpacing.Size = New System.Drawing.Size(71, 13)
        Me.lblSpacing.TabIndex = 1
        Me.lblSpacing.Text = "Spacing"
        Me.lblSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(14, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "X"
        '
        'tpPrintFormat
        '
        Me.tpPrintFormat.BackColor = System.Drawing.Color.Gainsboro
        Me.tpPrintFormat.Controls.Add(Me.txtPrintFormat_Preview)
        Me.tpPrintFormat.Location = New System.Drawing.Point(4, 22)
        Me.tpPrintFormat.Name = "tpPrintFormat"
        Me.tpPrintFormat.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPrintFormat.Size = New System.Drawing.Size(386, 227)
        Me.tpPrintFormat.TabIndex = 1
        Me.tpPrintFormat.Text = "Print format"
        '
        'txtPrintFormat_Preview
        '
        Me.txtPrintFormat_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrintFormat_Preview.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrintFormat_Preview.Location = New System.Drawing.Point(3, 3)
        Me.txtPrintFormat_Preview.Multiline = True
        Me.txtPrintFormat_Preview.Name = "txtPrintFormat_Preview"
        Me.txtPrintFormat_Preview.ReadOnly = True
        Me.txtPrintFormat_Preview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPrintFormat_Preview.Size = New System.Drawing.Size(380, 221)
        Me.txtPrintFormat_Preview.TabIndex = 0
        '
        'Panel76
        '
        Me.Panel76.Controls.Add(Me.rbDpi_203)
        Me.Panel76.Controls.Add(Me.btnPrintPreview)
        Me.Panel76.Controls.Add(Me.Panel72)
        Me.Panel76.Controls.Add(Me.btnMoveUp)
        Me.Panel76.Controls.Add(Me.btnAdd)
        Me.Panel76.Controls.Add(Me.btnRemove)
        Me.Panel76.Controls.Add(Me.btnMoveDown)
        Me.Panel76.Controls.Add(Me.lblTextBlocks)
        Me.Panel76.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel76.Location = New System.Drawing.Point(3, 3)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(394, 36)
        Me.Panel76.TabIndex = 25
        '
        'rbDpi_203
        '
        Me.rbDpi_203.AutoSize = True
        Me.rbDpi_203.Checked = True
        Me.rbDpi_203.Location = New System.Drawing.Point(184, 7)
        Me.rbDpi_203.Name = "rbDpi_203"
        Me.rbDpi_203.Size = New System.Drawing.Size(137, 17)
        Me.rbDpi_203.TabIndex = 26
        Me.rbDpi_203.TabStop = True
        Me.rbDpi_203.Text = "203 DPI (8 DOTs / mm)"
        Me.rbDpi_203.UseVisualStyleBackColor = True
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintPreview.FlatAppearance.BorderSize = 0
        Me.btnPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintPreview.Image = CType(resources.GetObject("btnPrintPreview.Image"), System.Drawing.Image)
        Me.btnPrintPreview.Location = New System.Drawing.Point(319, 2)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(24, 24)
        Me.btnPrintPreview.TabIndex = 13
        Me.btnPrintPreview.UseVisualStyleBackColor = True
        Me.btnPrintPreview.Visible = False
        '
        'Panel72
        '
        Me.Panel72.BackColor = System.Drawing.Color.Silver
        Me.Panel72.Location = New System.Drawing.Point(10, 31)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(380, 2)
        Me.Panel72.TabIndex = 12
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveUp.FlatAppearance.BorderSize = 0
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.Location = New System.Drawing.Point(104, 3)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(24, 24)
        Me.btnMoveUp.TabIndex = 8
        Me.btnMoveUp.UseVisualStyleBackColor = True
        Me.btnMoveUp.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(340, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(24, 24)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.FlatAppearance.BorderSize = 0
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.Location = New System.Drawing.Point(230, 0)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(24, 24)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.UseVisualStyleBackColor = True
        Me.btnRemove.Visible = False
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveDown.FlatAppearance.BorderSize = 0
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.Location = New System.Drawing.Point(134, 4)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(24, 24)
        Me.btnMoveDown.TabIndex = 7
        Me.btnMoveDown.UseVisualStyleBackColor = True
        Me.btnMoveDown.Visible = False
        '
        'lblTextBlocks
        '
        Me.lblTextBlocks.AutoSize = True
        Me.lblTextBlocks.BackColor = System.Drawing.Color.Transparent
        Me.lblTextBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTextBlocks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTextBlocks.Location = New System.Drawing.Point(7, 8)
        Me.lblTextBlocks.Name = "lblTextBlocks"
        Me.lblTextBlocks.Size = New System.Drawing.Size(81, 13)
        Me.lblTextBlocks.TabIndex = 4
        Me.lblTextBlocks.Text = "Text blocks :"
        Me.lblTextBlocks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelMemoryDallaza
        '
        Me.panelMemoryDallaza.Controls.Add(Me.panelMemoryDallazaPluOverList)
        Me.panelMemoryDallaza.Controls.Add(Me.panelMemoryDallazaStatus)
        Me.panelMemoryDallaza.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelMemoryDallaza.Location = New System.Drawing.Point(0, 0)
        Me.panelMemoryDallaza.Name = "panelMemoryDallaza"
        Me.panelMemoryDallaza.Size = New System.Drawing.Size(200, 295)
        Me.panelMemoryDallaza.TabIndex = 1
        Me.panelMemoryDallaza.Visible = False
        '
        'panelMemoryDallazaPluOverList
        '
        Me.panelMemoryDallazaPluOverList.Controls.Add(Me.lvArticlesOver)
        Me.panelMemoryDallazaPluOverList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMemoryDallazaPluOverList.Location = New System.Drawing.Point(0, 250)
        Me.panelMemoryDallazaPluOverList.Name = "panelMemoryDallazaPluOverList"
        Me.panelMemoryDallazaPluOverList.Padding = New System.Windows.Forms.Padding(2)
        Me.panelMemoryDallazaPluOverList.Size = New System.Drawing.Size(200, 45)
        Me.panelMemoryDallazaPluOverList.TabIndex = 26
        '
        'lvArticlesOver
        '
        Me.lvArticlesOver.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvArticlesOver.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvArticlesOver.HideSelection = False
        Me.lvArticlesOver.Location = New System.Drawing.Point(2, 2)
        Me.lvArticlesOver.Name = "lvArticlesOver"
        Me.lvArticlesOver.Size = New System.Drawing.Size(196, 41)
        Me.lvArticlesOver.TabIndex = 1
        Me.lvArticlesOver.UseCompatibleStateImageBehavior = False
        '
        'panelMemoryDallazaStatus
        '
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Label41)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.txtAtualIngLinesNeeded2)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Button4)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.picDallazaError)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.btnRefreshDallazaMemoryStatus)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaTextsOver)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.rbDallazaModeSelected)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.rbDallazaModeAll)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaAllocation)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaActualTextOver)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Label36)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaIngredients)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaActualIngredientsOcupied)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Label40)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaActualArticlesOcupied)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Panel67)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.prgbPLUs)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.prgbIngredients)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaMaxIngredientsAvailable)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Panel73)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.lblDallazaMaxArticlesAvailable)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Panel69)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Label38)
        Me.panelMemoryDallazaStatus.Controls.Add(Me.Label39)
        Me.panelMemoryDallazaStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelMemoryDallazaStatus.Location = New System.Drawing.Point(0, 0)
        Me.panelMemoryDallazaStatus.Name = "panelMemoryDallazaStatus"
        Me.panelMemoryDallazaStatus.Size = New System.Drawing.Size(200, 250)
        Me.panelMemoryDallazaStatus.TabIndex = 25
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 205)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(110, 13)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "Act. prn. lines needed"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Visible = False
        '
        'txtAtualIngLinesNeeded2
        '
        Me.txtAtualIngLinesNeeded2.BackColor = System.Drawing.Color.GreenYellow
        Me.txtAtualIngLinesNeeded2.Location = New System.Drawing.Point(141, 202)
        Me.txtAtualIngLinesNeeded2.MaxLength = 4
        Me.txtAtualIngLinesNeeded2.Name = "txtAtualIngLinesNeeded2"
        Me.txtAtualIngLinesNeeded2.ReadOnly = True
        Me.txtAtualIngLinesNeeded2.Size = New System.Drawing.Size(52, 20)
        Me.txtAtualIngLinesNeeded2.TabIndex = 29
        Me.txtAtualIngLinesNeeded2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAtualIngLinesNeeded2.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(106, 51)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'picDallazaError
        '
        Me.picDallazaError.BackgroundImage = CType(resources.GetObject("picDallazaError.BackgroundImage"), System.Drawing.Image)
        Me.picDallazaError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDallazaError.Location = New System.Drawing.Point(82, 181)
        Me.picDallazaError.Name = "picDallazaError"
        Me.picDallazaError.Size = New System.Drawing.Size(37, 36)
        Me.picDallazaError.TabIndex = 27
        Me.picDallazaError.TabStop = False
        Me.picDallazaError.Visible = False
        '
        'btnRefreshDallazaMemoryStatus
        '
        Me.btnRefreshDallazaMemoryStatus.BackgroundImage = CType(resources.GetObject("btnRefreshDallazaMemoryStatus.BackgroundImage"), System.Drawing.Image)
        Me.btnRefreshDallazaMemoryStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefreshDallazaMemoryStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefreshDallazaMemoryStatus.FlatAppearance.BorderSize = 0
        Me.btnRefreshDallazaMemoryStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshDallazaMemoryStatus.Location = New System.Drawing.Point(11, 23)
        Me.btnRefreshDallazaMemoryStatus.Name = "btnRefreshDallazaMemoryStatus"
        Me.btnRefreshDallazaMemoryStatus.Size = New System.Drawing.Size(24, 24)
        Me.btnRefreshDallazaMemoryStatus.TabIndex = 12
        Me.btnRefreshDallazaMemoryStatus.UseVisualStyleBackColor = True
        '
        'lblDallazaTextsOver
        '
        Me.lblDallazaTextsOver.AutoSize = True
        Me.lblDallazaTextsOver.BackColor = System.Drawing.Color.Transparent
        Me.lblDallazaTextsOver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaTextsOver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDallazaTextsOver.Location = New System.Drawing.Point(8, 228)
        Me.lblDallazaTextsOver.Name = "lblDallazaTextsOver"
        Me.lblDallazaTextsOver.Size = New System.Drawing.Size(69, 13)
        Me.lblDallazaTextsOver.TabIndex = 23
        Me.lblDallazaTextsOver.Text = "Text over :"
        Me.lblDallazaTextsOver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbDallazaModeSelected
        '
        Me.rbDallazaModeSelected.AutoSize = True
        Me.rbDallazaModeSelected.Location = New System.Drawing.Point(115, 27)
        Me.rbDallazaModeSelected.Name = "rbDallazaModeSelected"
        Me.rbDallazaModeSelected.Size = New System.Drawing.Size(67, 17)
        Me.rbDallazaModeSelected.TabIndex = 26
        Me.rbDallazaModeSelected.Text = "Selected"
        Me.rbDallazaModeSelected.UseVisualStyleBackColor = True
        '
        'rbDallazaModeAll
        '
        Me.rbDallazaModeAll.AutoSize = True
        Me.rbDallazaModeAll.Checked = True
        Me.rbDallazaModeAll.Location = New System.Drawing.Point(115, 6)
        Me.rbDallazaModeAll.Name = "rbDallazaModeAll"
        Me.rbDallazaModeAll.Size = New System.Drawing.Size(36, 17)
        Me.rbDallazaModeAll.TabIndex = 25
        Me.rbDallazaModeAll.TabStop = True
        Me.rbDallazaModeAll.Text = "All"
        Me.rbDallazaModeAll.UseVisualStyleBackColor = True
        '
        'lblDallazaAllocation
        '
        Me.lblDallazaAllocation.AutoSize = True
        Me.lblDallazaAllocation.BackColor = System.Drawing.Color.Transparent
        Me.lblDallazaAllocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaAllocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDallazaAllocation.Location = New System.Drawing.Point(6, 6)
        Me.lblDallazaAllocation.Name = "lblDallazaAllocation"
        Me.lblDallazaAllocation.Size = New System.Drawing.Size(92, 13)
        Me.lblDallazaAllocation.TabIndex = 1
        Me.lblDallazaAllocation.Text = "Memory mode :"
        Me.lblDallazaAllocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDallazaActualTextOver
        '
        Me.lblDallazaActualTextOver.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDallazaActualTextOver.Location = New System.Drawing.Point(115, 229)
        Me.lblDallazaActualTextOver.Name = "lblDallazaActualTextOver"
        Me.lblDallazaActualTextOver.Size = New System.Drawing.Size(76, 15)
        Me.lblDallazaActualTextOver.TabIndex = 24
        Me.lblDallazaActualTextOver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(9, 51)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(39, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "PLU :"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDallazaIngredients
        '
        Me.lblDallazaIngredients.AutoSize = True
        Me.lblDallazaIngredients.BackColor = System.Drawing.Color.Transparent
        Me.lblDallazaIngredients.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDallazaIngredients.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDallazaIngredients.Location = New System.Drawing.Point(9, 120)
        Me.lblDallazaIngredients.Name = "lblDallazaIngredients"
        Me.lblDallazaIngredients.Size = New System.Drawing.Size(78, 13)
        Me.lblDallazaIngredients.TabIndex = 3
        Me.lblDallazaIngredients.Text = "Ingredients :"
        Me.lblDallazaIngredients.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDallazaActualIngredientsOcupied
        '
        Me.lblDallazaActualIngredientsOcupied.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDallazaActualIngredientsOcupied.Location = New System.Drawing.Point(85, 124)
        Me.lblDallazaActualIngredientsOcupied.Name = "lblDallazaActualIngredientsOcupied"
        Me.lblDallazaActualIngredientsOcupied.Size = New System.Drawing.Size(109, 15)
        Me.lblDallazaActualIngredientsOcupied.TabIndex = 18
        Me.lblDallazaActualIngredientsOcupied.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(3, 106)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(90, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "Data in scale :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Visible = False
        '
        'lblDallazaActualArticlesOcupied
        '
        Me.lblDallazaActualArticlesOcupied.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDallazaActualArticlesOcupied.Location = New System.Drawing.Point(85, 55)
        Me.lblDallazaActualArticlesOcupied.Name = "lblDallazaActualArticlesOcupied"
        Me.lblDallazaActualArticlesOcupied.Size = New System.Drawing.Size(109, 15)
        Me.lblDallazaActualArticlesOcupied.TabIndex = 17
        Me.lblDallazaActualArticlesOcupied.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel67
        '
        Me.Panel67.BackColor = System.Drawing.Color.Silver
        Me.Panel67.Location = New System.Drawing.Point(11, 198)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(180, 2)
        Me.Panel67.TabIndex = 11
        '
        'prgbPLUs
        '
        Me.prgbPLUs.Location = New System.Drawing.Point(11, 72)
        Me.prgbPLUs.Name = "prgbPLUs"
        Me.prgbPLUs.Size = New System.Drawing.Size(184, 23)
        Me.prgbPLUs.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgbPLUs.TabIndex = 13
        '
        'prgbIngredients
        '
        Me.prgbIngredients.Location = New System.Drawing.Point(11, 142)
        Me.prgbIngredients.Name = "prgbIngredients"
        Me.prgbIngredients.Size = New System.Drawing.Size(184, 23)
        Me.prgbIngredients.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgbIngredients.TabIndex = 14
        '
        'lblDallazaMaxIngredientsAvailable
        '
        Me.lblDallazaMaxIngredientsAvailable.Location = New System.Drawing.Point(83, 166)
        Me.lblDallazaMaxIngredientsAvailable.Name = "lblDallazaMaxIngredientsAvailable"
        Me.lblDallazaMaxIngredientsAvailable.Size = New System.Drawing.Size(111, 15)
        Me.lblDallazaMaxIngredientsAvailable.TabIndex = 15
        Me.lblDallazaMaxIngredientsAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel73
        '
        Me.Panel73.BackColor = System.Drawing.Color.Silver
        Me.Panel73.Controls.Add(Me.Panel74)
        Me.Panel73.Location = New System.Drawing.Point(167, 120)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel73.Size = New System.Drawing.Size(182, 19)
        Me.Panel73.TabIndex = 22
        Me.Panel73.Visible = False
        '
        'Panel74
        '
        Me.Panel74.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel74.Controls.Add(Me.panelPrgbIngredients)
        Me.Panel74.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel74.Location = New System.Drawing.Point(1, 1)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel74.Size = New System.Drawing.Size(180, 17)
        Me.Panel74.TabIndex = 22
        '
        'panelPrgbIngredients
        '
        Me.panelPrgbIngredients.BackColor = System.Drawing.Color.GreenYellow
        Me.panelPrgbIngredients.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelPrgbIngredients.Location = New System.Drawing.Point(1, 1)
        Me.panelPrgbIngredients.Name = "panelPrgbIngredients"
        Me.panelPrgbIngredients.Padding = New System.Windows.Forms.Padding(1)
        Me.panelPrgbIngredients.Size = New System.Drawing.Size(1, 15)
        Me.panelPrgbIngredients.TabIndex = 22
        '
        'lblDallazaMaxArticlesAvailable
        '
        Me.lblDallazaMaxArticlesAvailable.Location = New System.Drawing.Point(83, 95)
        Me.lblDallazaMaxArticlesAvailable.Name = "lblDallazaMaxArticlesAvailable"
        Me.lblDallazaMaxArticlesAvailable.Size = New System.Drawing.Size(111, 15)
        Me.lblDallazaMaxArticlesAvailable.TabIndex = 16
        Me.lblDallazaMaxArticlesAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.Silver
        Me.Panel69.Controls.Add(Me.panelBackPrgbPLU)
        Me.Panel69.Location = New System.Drawing.Point(167, 97)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel69.Size = New System.Drawing.Size(182, 19)
        Me.Panel69.TabIndex = 21
        Me.Panel69.Visible = False
        '
        'panelBackPrgbPLU
        '
        Me.panelBackPrgbPLU.BackColor = System.Drawing.Color.Gainsboro
        Me.panelBackPrgbPLU.Controls.Add(Me.panelPrgbPLU)
        Me.panelBackPrgbPLU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelBackPrgbPLU.Location = New System.Drawing.Point(1, 1)
        Me.panelBackPrgbPLU.Name = "panelBackPrgbPLU"
        Me.panelBackPrgbPLU.Padding = New System.Windows.Forms.Padding(1)
        Me.panelBackPrgbPLU.Size = New System.Drawing.Size(180, 17)
        Me.panelBackPrgbPLU.TabIndex = 22
        '
        'panelPrgbPLU
        '
        Me.panelPrgbPLU.BackColor = System.Drawing.Color.GreenYellow
        Me.panelPrgbPLU.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelPrgbPLU.Location = New System.Drawing.Point(1, 1)
        Me.panelPrgbPLU.Name = "panelPrgbPLU"
        Me.panelPrgbPLU.Padding = New System.Windows.Forms.Padding(1)
        Me.panelPrgbPLU.Size = New System.Drawing.Size(1, 15)
        Me.panelPrgbPLU.TabIndex = 22
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(10, 166)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 15)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "1"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10, 95)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 15)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "1"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsAgenda
        '
        Me.tsAgenda.AutoSize = False
        Me.tsAgenda.BackgroundImage = CType(resources.GetObject("tsAgenda.BackgroundImage"), System.Drawing.Image)
        Me.tsAgenda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsAgenda.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsAgenda.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsAgenda.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel4, Me.tsLblScaleNameAgenda, Me.ToolStripSeparator37, Me.tsBtnReports, Me.tsBtnEdit, Me.tsBtnAdd, Me.tsBtnSend, Me.tsBtnFind, Me.ToolStripSeparator2, Me.tsBtnDelete, Me.ToolStripSeparator4, Me.tsBtnCopy, Me.tsBtnPaste, Me.tsBtnShare, Me.ToolStripSeparator3, Me.ToolStripSeparator5, Me.tsbtReadArticles, Me.tsbtExportArticles, Me.tsSeparatorReadPLu, Me.tsBtnBatchOperations, Me.tsSeparatorBatchOper, Me.tsBtnPrint, Me.tsBtnCreateDemoShop, Me.ToolStripButton1})
        Me.tsAgenda.Location = New System.Drawing.Point(0, 0)
        Me.tsAgenda.Name = "tsAgenda"
        Me.tsAgenda.Size = New System.Drawing.Size(633, 50)
        Me.tsAgenda.TabIndex = 10
        Me.tsAgenda.Text = "ToolStrip1"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.AutoSize = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(15, 47)
        '
        'tsLblScaleNameAgenda
        '
        Me.tsLblScaleNameAgenda.AutoSize = False
        Me.tsLblScaleNameAgenda.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsLblScaleNameAgenda.Name = "tsLblScaleNameAgenda"
        Me.tsLblScaleNameAgenda.Size = New System.Drawing.Size(181, 47)
        Me.tsLblScaleNameAgenda.Text = "-"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 50)
        '
        'tsBtnReports
        '
        Me.tsBtnReports.AutoSize = False
        Me.tsBtnReports.BackgroundImage = CType(resources.GetObject("tsBtnReports.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnReports.Image = CType(resources.GetObject("tsBtnReports.Image"), System.Drawing.Image)
        Me.tsBtnReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnReports.Name = "tsBtnReports"
        Me.tsBtnReports.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnReports.Text = "Reports"
        Me.tsBtnReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnReports.Visible = False
        '
        'tsBtnEdit
        '
        Me.tsBtnEdit.AutoSize = False
        Me.tsBtnEdit.BackgroundImage = CType(resources.GetObject("tsBtnEdit.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnEdit.Enabled = False
        Me.tsBtnEdit.Image = CType(resources.GetObject("tsBtnEdit.Image"), System.Drawing.Image)
        Me.tsBtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnEdit.Name = "tsBtnEdit"
        Me.tsBtnEdit.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnEdit.Text = "Edit"
        Me.tsBtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnAdd
        '
        Me.tsBtnAdd.AutoSize = False
        Me.tsBtnAdd.BackgroundImage = CType(resources.GetObject("tsBtnAdd.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAddShop, Me.tsBtnAddSection, Me.tsBtnAddScale, Me.tsBtnAddFamily, Me.tsBtnAddPLU, Me.tsBtnAddING, Me.tsBtnAddCustomer, Me.tsBtnAddLabel})
        Me.tsBtnAdd.Image = CType(resources.GetObject("tsBtnAdd.Image"), System.Drawing.Image)
        Me.tsBtnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnAdd.Name = "tsBtnAdd"
        Me.tsBtnAdd.Size = New System.Drawing.Size(61, 48)
        Me.tsBtnAdd.Text = "Add"
        Me.tsBtnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnAddShop
        '
        Me.tsBtnAddShop.Name = "tsBtnAddShop"
        Me.tsBtnAddShop.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddShop.Text = "Shop"
        '
        'tsBtnAddSection
        '
        Me.tsBtnAddSection.Name = "tsBtnAddSection"
        Me.tsBtnAddSection.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddSection.Text = "Section"
        '
        'tsBtnAddScale
        '
        Me.tsBtnAddScale.Name = "tsBtnAddScale"
        Me.tsBtnAddScale.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddScale.Text = "Scale"
        '
        'tsBtnAddFamily
        '
        Me.tsBtnAddFamily.Name = "tsBtnAddFamily"
        Me.tsBtnAddFamily.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddFamily.Text = "Family"
        '
        'tsBtnAddPLU
        '
        Me.tsBtnAddPLU.Name = "tsBtnAddPLU"
        Me.tsBtnAddPLU.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddPLU.Text = "PLU"
        '
        'tsBtnAddING
        '
        Me.tsBtnAddING.Name = "tsBtnAddING"
        Me.tsBtnAddING.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddING.Text = "Ingredient"
        '
        'tsBtnAddCustomer
        '
        Me.tsBtnAddCustomer.Name = "tsBtnAddCustomer"
        Me.tsBtnAddCustomer.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddCustomer.Text = "Customer"
        '
        'tsBtnAddLabel
        '
        Me.tsBtnAddLabel.Name = "tsBtnAddLabel"
        Me.tsBtnAddLabel.Size = New System.Drawing.Size(128, 22)
        Me.tsBtnAddLabel.Text = "Label"
    End Sub
End Class
