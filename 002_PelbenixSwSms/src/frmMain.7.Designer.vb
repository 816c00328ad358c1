Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tsTicketsData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsLblScaleNameTickets, Me.ToolStripSeparator34, Me.tsLblOrderGlobal, Me.tsTxtOrderGlobal, Me.tsBtnClearOrderGlobal, Me.tsLblOrderLocal, Me.tsTxtOrderLocal, Me.tsBtnClearOrderLocal, Me.tsSeparatorOrderGlobal, Me.tsSeparatorOrderLocal, Me.tsLblBatchGlobal, Me.tsTxtBatchGlobal, Me.tsBtnClearBatchGlobal, Me.tsLblBatchLocal, Me.tsTxtBatchLocal, Me.tsBtnClearBatchLocal, Me.tsSeparatorBatchGlobal, Me.tsSeparatorBatchLocal, Me.tsBtnApply})
        Me.tsTicketsData.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsTicketsData.Location = New System.Drawing.Point(0, 0)
        Me.tsTicketsData.Name = "tsTicketsData"
        Me.tsTicketsData.Size = New System.Drawing.Size(1481, 50)
        Me.tsTicketsData.TabIndex = 2
        Me.tsTicketsData.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(15, 47)
        '
        'tsLblScaleNameTickets
        '
        Me.tsLblScaleNameTickets.AutoSize = False
        Me.tsLblScaleNameTickets.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsLblScaleNameTickets.Name = "tsLblScaleNameTickets"
        Me.tsLblScaleNameTickets.Size = New System.Drawing.Size(150, 47)
        Me.tsLblScaleNameTickets.Text = "-"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(6, 50)
        '
        'tsLblOrderGlobal
        '
        Me.tsLblOrderGlobal.Name = "tsLblOrderGlobal"
        Me.tsLblOrderGlobal.Size = New System.Drawing.Size(51, 47)
        Me.tsLblOrderGlobal.Text = "Order G."
        '
        'tsTxtOrderGlobal
        '
        Me.tsTxtOrderGlobal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsTxtOrderGlobal.Name = "tsTxtOrderGlobal"
        Me.tsTxtOrderGlobal.Size = New System.Drawing.Size(110, 50)
        ' Mono gives an empty ToolStripTextBox no width: the designed width is kept as its minimum.
        Me.tsTxtOrderGlobal.TextBox.MinimumSize = New System.Drawing.Size(110, 0)
        Me.tsTxtOrderGlobal.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsBtnClearOrderGlobal
        '
        Me.tsBtnClearOrderGlobal.AutoSize = False
        Me.tsBtnClearOrderGlobal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnClearOrderGlobal.Enabled = False
        Me.tsBtnClearOrderGlobal.Image = CType(resources.GetObject("tsBtnClearOrderGlobal.Image"), System.Drawing.Image)
        Me.tsBtnClearOrderGlobal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClearOrderGlobal.Name = "tsBtnClearOrderGlobal"
        Me.tsBtnClearOrderGlobal.Size = New System.Drawing.Size(47, 47)
        Me.tsBtnClearOrderGlobal.Text = "ToolStripButton5"
        '
        'tsLblOrderLocal
        '
        Me.tsLblOrderLocal.Name = "tsLblOrderLocal"
        Me.tsLblOrderLocal.Size = New System.Drawing.Size(49, 47)
        Me.tsLblOrderLocal.Text = "Order L."
        '
        'tsTxtOrderLocal
        '
        Me.tsTxtOrderLocal.BackColor = System.Drawing.Color.GreenYellow
        Me.tsTxtOrderLocal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsTxtOrderLocal.Name = "tsTxtOrderLocal"
        Me.tsTxtOrderLocal.Size = New System.Drawing.Size(110, 50)
        Me.tsTxtOrderLocal.TextBox.MinimumSize = New System.Drawing.Size(110, 0)
        Me.tsTxtOrderLocal.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsBtnClearOrderLocal
        '
        Me.tsBtnClearOrderLocal.AutoSize = False
        Me.tsBtnClearOrderLocal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnClearOrderLocal.Enabled = False
        Me.tsBtnClearOrderLocal.Image = CType(resources.GetObject("tsBtnClearOrderLocal.Image"), System.Drawing.Image)
        Me.tsBtnClearOrderLocal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClearOrderLocal.Name = "tsBtnClearOrderLocal"
        Me.tsBtnClearOrderLocal.Size = New System.Drawing.Size(47, 47)
        Me.tsBtnClearOrderLocal.Text = "ToolStripButton5"
        '
        'tsSeparatorOrderGlobal
        '
        Me.tsSeparatorOrderGlobal.Name = "tsSeparatorOrderGlobal"
        Me.tsSeparatorOrderGlobal.Size = New System.Drawing.Size(6, 50)
        '
        'tsSeparatorOrderLocal
        '
        Me.tsSeparatorOrderLocal.Name = "tsSeparatorOrderLocal"
        Me.tsSeparatorOrderLocal.Size = New System.Drawing.Size(6, 50)
        '
        'tsLblBatchGlobal
        '
        Me.tsLblBatchGlobal.Name = "tsLblBatchGlobal"
        Me.tsLblBatchGlobal.Size = New System.Drawing.Size(51, 47)
        Me.tsLblBatchGlobal.Text = "Batch G."
        '
        'tsTxtBatchGlobal
        '
        Me.tsTxtBatchGlobal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsTxtBatchGlobal.Name = "tsTxtBatchGlobal"
        Me.tsTxtBatchGlobal.Size = New System.Drawing.Size(150, 50)
        Me.tsTxtBatchGlobal.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        Me.tsTxtBatchGlobal.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsBtnClearBatchGlobal
        '
        Me.tsBtnClearBatchGlobal.AutoSize = False
        Me.tsBtnClearBatchGlobal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnClearBatchGlobal.Enabled = False
        Me.tsBtnClearBatchGlobal.Image = CType(resources.GetObject("tsBtnClearBatchGlobal.Image"), System.Drawing.Image)
        Me.tsBtnClearBatchGlobal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClearBatchGlobal.Name = "tsBtnClearBatchGlobal"
        Me.tsBtnClearBatchGlobal.Size = New System.Drawing.Size(47, 47)
        Me.tsBtnClearBatchGlobal.Text = "ToolStripButton7"
        '
        'tsLblBatchLocal
        '
        Me.tsLblBatchLocal.Name = "tsLblBatchLocal"
        Me.tsLblBatchLocal.Size = New System.Drawing.Size(49, 47)
        Me.tsLblBatchLocal.Text = "Batch L."
        '
        'tsTxtBatchLocal
        '
        Me.tsTxtBatchLocal.BackColor = System.Drawing.Color.GreenYellow
        Me.tsTxtBatchLocal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsTxtBatchLocal.Name = "tsTxtBatchLocal"
        Me.tsTxtBatchLocal.Size = New System.Drawing.Size(150, 50)
        Me.tsTxtBatchLocal.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        Me.tsTxtBatchLocal.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tsBtnClearBatchLocal
        '
        Me.tsBtnClearBatchLocal.AutoSize = False
        Me.tsBtnClearBatchLocal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnClearBatchLocal.Enabled = False
        Me.tsBtnClearBatchLocal.Image = CType(resources.GetObject("tsBtnClearBatchLocal.Image"), System.Drawing.Image)
        Me.tsBtnClearBatchLocal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClearBatchLocal.Name = "tsBtnClearBatchLocal"
        Me.tsBtnClearBatchLocal.Size = New System.Drawing.Size(47, 47)
        Me.tsBtnClearBatchLocal.Text = "ToolStripButton7"
        '
        'tsSeparatorBatchGlobal
        '
        Me.tsSeparatorBatchGlobal.Name = "tsSeparatorBatchGlobal"
        Me.tsSeparatorBatchGlobal.Size = New System.Drawing.Size(6, 50)
        '
        'tsSeparatorBatchLocal
        '
        Me.tsSeparatorBatchLocal.Name = "tsSeparatorBatchLocal"
        Me.tsSeparatorBatchLocal.Size = New System.Drawing.Size(6, 50)
        '
        'tsBtnApply
        '
        Me.tsBtnApply.Enabled = False
        Me.tsBtnApply.Image = CType(resources.GetObject("tsBtnApply.Image"), System.Drawing.Image)
        Me.tsBtnApply.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnApply.Name = "tsBtnApply"
        Me.tsBtnApply.Size = New System.Drawing.Size(74, 47)
        Me.tsBtnApply.Text = "Apply"
        '
        'panelContent
        '
        Me.panelContent.BackColor = System.Drawing.Color.OliveDrab
        Me.panelContent.BackgroundImage = CType(resources.GetObject("panelContent.BackgroundImage"), System.Drawing.Image)
        Me.panelContent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panelContent.Controls.Add(Me.lblContent)
        Me.panelContent.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelContent.Location = New System.Drawing.Point(0, 0)
        Me.panelContent.Name = "panelContent"
        Me.panelContent.Size = New System.Drawing.Size(1090, 35)
        Me.panelContent.TabIndex = 2
        '
        'lblContent
        '
        Me.lblContent.AutoSize = True
        Me.lblContent.BackColor = System.Drawing.Color.Transparent
        Me.lblContent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblContent.ForeColor = System.Drawing.Color.White
        Me.lblContent.Location = New System.Drawing.Point(15, 8)
        Me.lblContent.Name = "lblContent"
        Me.lblContent.Size = New System.Drawing.Size(15, 20)
        Me.lblContent.TabIndex = 0
        Me.lblContent.Text = "-"
        '
        'lvProgress
        '
        Me.lvProgress.BackColor = System.Drawing.Color.Gainsboro
        Me.lvProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProgress.HideSelection = False
        Me.lvProgress.Location = New System.Drawing.Point(0, 0)
        Me.lvProgress.Name = "lvProgress"
        Me.lvProgress.Size = New System.Drawing.Size(1344, 128)
        Me.lvProgress.TabIndex = 0
        Me.lvProgress.UseCompatibleStateImageBehavior = False
        '
        'tsBtnLOCATOR
        '
        Me.tsBtnLOCATOR.Name = "tsBtnLOCATOR"
        Me.tsBtnLOCATOR.Size = New System.Drawing.Size(23, 23)
        '
        'cmsScaleItems
        '
        Me.cmsScaleItems.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsScaleItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleItemEdit, Me.ToolStripSeparator17, Me.cmsiScaleItemSend, Me.ToolStripSeparator23, Me.cmsiScaleItemCopy, Me.cmsiScaleItemPaste, Me.cmsiScaleItemShare})
        Me.cmsScaleItems.Name = "cmsScaleItems"
        Me.cmsScaleItems.Size = New System.Drawing.Size(112, 166)
        '
        'cmsiScaleItemEdit
        '
        Me.cmsiScaleItemEdit.Image = CType(resources.GetObject("cmsiScaleItemEdit.Image"), System.Drawing.Image)
        Me.cmsiScaleItemEdit.Name = "cmsiScaleItemEdit"
        Me.cmsiScaleItemEdit.Size = New System.Drawing.Size(111, 30)
        Me.cmsiScaleItemEdit.Tag = "<SIT><EDT>"
        Me.cmsiScaleItemEdit.Text = "Edit"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(108, 6)
        '
        'cmsiScaleItemSend
        '
        Me.cmsiScaleItemSend.Image = CType(resources.GetObject("cmsiScaleItemSend.Image"), System.Drawing.Image)
        Me.cmsiScaleItemSend.Name = "cmsiScaleItemSend"
        Me.cmsiScaleItemSend.Size = New System.Drawing.Size(111, 30)
        Me.cmsiScaleItemSend.Tag = "<SIT><SND>"
        Me.cmsiScaleItemSend.Text = "Send"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(108, 6)
        '
        'cmsiScaleItemCopy
        '
        Me.cmsiScaleItemCopy.Image = CType(resources.GetObject("cmsiScaleItemCopy.Image"), System.Drawing.Image)
        Me.cmsiScaleItemCopy.Name = "cmsiScaleItemCopy"
        Me.cmsiScaleItemCopy.Size = New System.Drawing.Size(111, 30)
        Me.cmsiScaleItemCopy.Tag = "<SIT><CPY>"
        Me.cmsiScaleItemCopy.Text = "Copy"
        '
        'cmsiScaleItemPaste
        '
        Me.cmsiScaleItemPaste.Image = CType(resources.GetObject("cmsiScaleItemPaste.Image"), System.Drawing.Image)
        Me.cmsiScaleItemPaste.Name = "cmsiScaleItemPaste"
        Me.cmsiScaleItemPaste.Size = New System.Drawing.Size(111, 30)
        Me.cmsiScaleItemPaste.Tag = "<SIT><PST>"
        Me.cmsiScaleItemPaste.Text = "Paste"
        '
        'cmsiScaleItemShare
        '
        Me.cmsiScaleItemShare.Name = "cmsiScaleItemShare"
        Me.cmsiScaleItemShare.Size = New System.Drawing.Size(111, 30)
        Me.cmsiScaleItemShare.Tag = "<SIT><SHA>"
        Me.cmsiScaleItemShare.Text = "Share"
        Me.cmsiScaleItemShare.Visible = False
        '
        'cmsScalePLU
        '
        Me.cmsScalePLU.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsScalePLU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalePluAdd, Me.ToolStripSeparator18, Me.cmsiScalePluSend, Me.ToolStripSeparator24, Me.cmsiScalePluCopy, Me.cmsiScalePluPaste, Me.cmsiScalePluShare, Me.SeparatorToolStripMenuItem, Me.cmsiScalePluDelete})
        Me.cmsScalePLU.Name = "cmsScalePLU"
        Me.cmsScalePLU.Size = New System.Drawing.Size(189, 224)
        '
        'cmsiScalePluAdd
        '
        Me.cmsiScalePluAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalePluAddPlu, Me.cmsiScalePluAddFamily})
        Me.cmsiScalePluAdd.Image = CType(resources.GetObject("cmsiScalePluAdd.Image"), System.Drawing.Image)
        Me.cmsiScalePluAdd.Name = "cmsiScalePluAdd"
        Me.cmsiScalePluAdd.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluAdd.Tag = "<SPL><ADD>"
        Me.cmsiScalePluAdd.Text = "Add"
        '
        'cmsiScalePluAddPlu
        '
        Me.cmsiScalePluAddPlu.Name = "cmsiScalePluAddPlu"
        Me.cmsiScalePluAddPlu.Size = New System.Drawing.Size(109, 22)
        Me.cmsiScalePluAddPlu.Tag = "<SPL><ADD><PLU>"
        Me.cmsiScalePluAddPlu.Text = "PLU"
        '
        'cmsiScalePluAddFamily
        '
        Me.cmsiScalePluAddFamily.Name = "cmsiScalePluAddFamily"
        Me.cmsiScalePluAddFamily.Size = New System.Drawing.Size(109, 22)
        Me.cmsiScalePluAddFamily.Tag = "<SPL><ADD><FAM>"
        Me.cmsiScalePluAddFamily.Text = "Family"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(185, 6)
        '
        'cmsiScalePluSend
        '
        Me.cmsiScalePluSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalePluSendAll, Me.cmsiScalePluSendSel, Me.cmsiScalePluSendMod, Me.cmsiScalePluSendCsvExt})
        Me.cmsiScalePluSend.Image = CType(resources.GetObject("cmsiScalePluSend.Image"), System.Drawing.Image)
        Me.cmsiScalePluSend.Name = "cmsiScalePluSend"
        Me.cmsiScalePluSend.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluSend.Tag = "<SPL><SND>"
        Me.cmsiScalePluSend.Text = "Send"
        '
        'cmsiScalePluSendAll
        '
        Me.cmsiScalePluSendAll.Name = "cmsiScalePluSendAll"
        Me.cmsiScalePluSendAll.Size = New System.Drawing.Size(180, 22)
        Me.cmsiScalePluSendAll.Tag = "<SPL><SND><ALL>"
        Me.cmsiScalePluSendAll.Text = "All"
        '
        'cmsiScalePluSendSel
        '
        Me.cmsiScalePluSendSel.Name = "cmsiScalePluSendSel"
        Me.cmsiScalePluSendSel.Size = New System.Drawing.Size(180, 22)
        Me.cmsiScalePluSendSel.Tag = "<SPL><SND><SEL>"
        Me.cmsiScalePluSendSel.Text = "Selected"
        '
        'cmsiScalePluSendMod
        '
        Me.cmsiScalePluSendMod.Name = "cmsiScalePluSendMod"
        Me.cmsiScalePluSendMod.Size = New System.Drawing.Size(180, 22)
        Me.cmsiScalePluSendMod.Tag = "<SPL><SND><MOD>"
        Me.cmsiScalePluSendMod.Text = "Modified"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(185, 6)
        '
        'cmsiScalePluCopy
        '
        Me.cmsiScalePluCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalePluCopyAll, Me.cmsiScalePluCopySel})
        Me.cmsiScalePluCopy.Image = CType(resources.GetObject("cmsiScalePluCopy.Image"), System.Drawing.Image)
        Me.cmsiScalePluCopy.Name = "cmsiScalePluCopy"
        Me.cmsiScalePluCopy.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluCopy.Tag = "<SPL><CPY>"
        Me.cmsiScalePluCopy.Text = "Copy"
        Me.cmsiScalePluCopy.Visible = False
        '
        'cmsiScalePluCopyAll
        '
        Me.cmsiScalePluCopyAll.Name = "cmsiScalePluCopyAll"
        Me.cmsiScalePluCopyAll.Size = New System.Drawing.Size(118, 22)
        Me.cmsiScalePluCopyAll.Tag = "<SPL><CPY><ALL>"
        Me.cmsiScalePluCopyAll.Text = "All"
        '
        'cmsiScalePluCopySel
        '
        Me.cmsiScalePluCopySel.Name = "cmsiScalePluCopySel"
        Me.cmsiScalePluCopySel.Size = New System.Drawing.Size(118, 22)
        Me.cmsiScalePluCopySel.Tag = "<SPL><CPY><SEL>"
        Me.cmsiScalePluCopySel.Text = "Selected"
        '
        'cmsiScalePluPaste
        '
        Me.cmsiScalePluPaste.Image = CType(resources.GetObject("cmsiScalePluPaste.Image"), System.Drawing.Image)
        Me.cmsiScalePluPaste.Name = "cmsiScalePluPaste"
        Me.cmsiScalePluPaste.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluPaste.Tag = "<SPL><PST>"
        Me.cmsiScalePluPaste.Text = "Paste"
        '
        'cmsiScalePluShare
        '
        Me.cmsiScalePluShare.Name = "cmsiScalePluShare"
        Me.cmsiScalePluShare.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluShare.Tag = "<SPL><SHA>"
        Me.cmsiScalePluShare.Text = "Share"
        Me.cmsiScalePluShare.Visible = False
        '
        'SeparatorToolStripMenuItem
        '
        Me.SeparatorToolStripMenuItem.Name = "SeparatorToolStripMenuItem"
        Me.SeparatorToolStripMenuItem.Size = New System.Drawing.Size(185, 6)
        '
        'cmsiScalePluDelete
        '
        Me.cmsiScalePluDelete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalePluSelected, Me.cmsiScalePluDeleteAll})
        Me.cmsiScalePluDelete.Name = "cmsiScalePluDelete"
        Me.cmsiScalePluDelete.Size = New System.Drawing.Size(188, 30)
        Me.cmsiScalePluDelete.Text = "Delete"
        '
        'cmsiScalePluSelected
        '
        Me.cmsiScalePluSelected.Name = "cmsiScalePluSelected"
        Me.cmsiScalePluSelected.Size = New System.Drawing.Size(118, 22)
        Me.cmsiScalePluSelected.Text = "Selected"
        '
        'cmsiScalePluDeleteAll
        '
        Me.cmsiScalePluDeleteAll.Name = "cmsiScalePluDeleteAll"
        Me.cmsiScalePluDeleteAll.Size = New System.Drawing.Size(118, 22)
        Me.cmsiScalePluDeleteAll.Text = "All"
        '
        'cmsScale
        '
        Me.cmsScale.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsScale.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleAdd, Me.cmsiScaleEdit, Me.cmsiScaleDelete, Me.ToolStripSeparator19, Me.cmsiScaleSend, Me.ToolStripSeparator25, Me.cmsiScaleRead, Me.tsSeparatorRead, Me.cmsiScaleCopy, Me.cmsiScalePaste, Me.cmsiScaleShare})
        Me.cmsScale.Name = "cmsScale"
        Me.cmsScale.Size = New System.Drawing.Size(116, 262)
        '
        'cmsiScaleAdd
        '
        Me.cmsiScaleAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleAddPlu, Me.cmsiScaleAddFamily, Me.cmsiScaleAddCustomer, Me.cmsiScaleAddIngredient, Me.cmsiScaleAddLabel})
        Me.cmsiScaleAdd.Image = CType(resources.GetObject("cmsiScaleAdd.Image"), System.Drawing.Image)
        Me.cmsiScaleAdd.Name = "cmsiScaleAdd"
        Me.cmsiScaleAdd.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleAdd.Tag = "<SCA><ADD>"
        Me.cmsiScaleAdd.Text = "Add"
        '
        'cmsiScaleAddPlu
        '
        Me.cmsiScaleAddPlu.Name = "cmsiScaleAddPlu"
        Me.cmsiScaleAddPlu.Size = New System.Drawing.Size(128, 22)
        Me.cmsiScaleAddPlu.Tag = "<SCA><ADD><PLU>"
        Me.cmsiScaleAddPlu.Text = "PLU"
        '
        'cmsiScaleAddFamily
        '
        Me.cmsiScaleAddFamily.Name = "cmsiScaleAddFamily"
        Me.cmsiScaleAddFamily.Size = New System.Drawing.Size(128, 22)
        Me.cmsiScaleAddFamily.Tag = "<SCA><ADD><FAM>"
        Me.cmsiScaleAddFamily.Text = "Family"
        '
        'cmsiScaleAddCustomer
        '
        Me.cmsiScaleAddCustomer.Name = "cmsiScaleAddCustomer"
        Me.cmsiScaleAddCustomer.Size = New System.Drawing.Size(128, 22)
        Me.cmsiScaleAddCustomer.Text = "Customer"
        '
        'cmsiScaleAddIngredient
        '
        Me.cmsiScaleAddIngredient.Name = "cmsiScaleAddIngredient"
        Me.cmsiScaleAddIngredient.Size = New System.Drawing.Size(128, 22)
        Me.cmsiScaleAddIngredient.Text = "Ingredient"
        '
        'cmsiScaleAddLabel
        '
        Me.cmsiScaleAddLabel.Name = "cmsiScaleAddLabel"
        Me.cmsiScaleAddLabel.Size = New System.Drawing.Size(128, 22)
        Me.cmsiScaleAddLabel.Tag = "<SCA><ADD><LAB>"
        Me.cmsiScaleAddLabel.Text = "Label"
        '
        'cmsiScaleEdit
        '
        Me.cmsiScaleEdit.Image = CType(resources.GetObject("cmsiScaleEdit.Image"), System.Drawing.Image)
        Me.cmsiScaleEdit.Name = "cmsiScaleEdit"
        Me.cmsiScaleEdit.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleEdit.Tag = "<SCA><EDT>"
        Me.cmsiScaleEdit.Text = "Edit"
        '
        'cmsiScaleDelete
        '
        Me.cmsiScaleDelete.Image = CType(resources.GetObject("cmsiScaleDelete.Image"), System.Drawing.Image)
        Me.cmsiScaleDelete.Name = "cmsiScaleDelete"
        Me.cmsiScaleDelete.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleDelete.Tag = "<SCA><DEL>"
        Me.cmsiScaleDelete.Text = "Delete"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiScaleSend
        '
        Me.cmsiScaleSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleSendAll, Me.ToolStripSeparator8, Me.cmsiScaleSendPlu, Me.cmsiScaleSendCustomers, Me.cmsiScaleSendIngredients, Me.ToolStripSeparator9, Me.cmsiScaleSendTare, Me.cmsiScaleSendVat, Me.cmsiScaleSendBarcodes, Me.cmsiScaleSendHel, Me.cmsiScaleSendOff, Me.cmsiScaleSendKeys})
        Me.cmsiScaleSend.Image = CType(resources.GetObject("cmsiScaleSend.Image"), System.Drawing.Image)
        Me.cmsiScaleSend.Name = "cmsiScaleSend"
        Me.cmsiScaleSend.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleSend.Tag = "<SCA><SND>"
        Me.cmsiScaleSend.Text = "Send"
        '
        'cmsiScaleSendAll
        '
        Me.cmsiScaleSendAll.Name = "cmsiScaleSendAll"
        Me.cmsiScaleSendAll.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendAll.Tag = "<SCA><SND><ALL>"
        Me.cmsiScaleSendAll.Text = "All"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiScaleSendPlu
        '
        Me.cmsiScaleSendPlu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleSendPluAll, Me.cmsiScaleSendPluSel, Me.cmsiScaleSendPluMod})
        Me.cmsiScaleSendPlu.Name = "cmsiScaleSendPlu"
        Me.cmsiScaleSendPlu.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendPlu.Tag = "<SCA><SND><PLU>"
        Me.cmsiScaleSendPlu.Text = "PLU"
        '
        'cmsiScaleSendPluAll
        '
        Me.cmsiScaleSendPluAll.Name = "cmsiScaleSendPluAll"
        Me.cmsiScaleSendPluAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendPluAll.Tag = "<SCA><SND><PLU><ALL>"
        Me.cmsiScaleSendPluAll.Text = "All"
        '
        'cmsiScaleSendPluSel
        '
        Me.cmsiScaleSendPluSel.Name = "cmsiScaleSendPluSel"
        Me.cmsiScaleSendPluSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendPluSel.Tag = "<SCA><SND><PLU><SEL>"
        Me.cmsiScaleSendPluSel.Text = "Selected"
        '
        'cmsiScaleSendPluMod
        '
        Me.cmsiScaleSendPluMod.Name = "cmsiScaleSendPluMod"
        Me.cmsiScaleSendPluMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendPluMod.Tag = "<SCA><SND><PLU><MOD>"
        Me.cmsiScaleSendPluMod.Text = "Modified"
        '
        'cmsiScaleSendCustomers
        '
        Me.cmsiScaleSendCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleSendCustomersAll, Me.cmsiScaleSendCustomersSel, Me.cmsiScaleSendCustomersMod})
        Me.cmsiScaleSendCustomers.Name = "cmsiScaleSendCustomers"
        Me.cmsiScaleSendCustomers.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendCustomers.Text = "Customers"
        '
        'cmsiScaleSendCustomersAll
        '
        Me.cmsiScaleSendCustomersAll.Name = "cmsiScaleSendCustomersAll"
        Me.cmsiScaleSendCustomersAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendCustomersAll.Text = "All"
        '
        'cmsiScaleSendCustomersSel
        '
        Me.cmsiScaleSendCustomersSel.Name = "cmsiScaleSendCustomersSel"
        Me.cmsiScaleSendCustomersSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendCustomersSel.Text = "Selected"
        '
        'cmsiScaleSendCustomersMod
        '
        Me.cmsiScaleSendCustomersMod.Name = "cmsiScaleSendCustomersMod"
        Me.cmsiScaleSendCustomersMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendCustomersMod.Text = "Modified"
        '
        'cmsiScaleSendIngredients
        '
        Me.cmsiScaleSendIngredients.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleSendIngredientsAll, Me.cmsiScaleSendIngredientsSel, Me.cmsiScaleSendIngredientsMod})
        Me.cmsiScaleSendIngredients.Name = "cmsiScaleSendIngredients"
        Me.cmsiScaleSendIngredients.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendIngredients.Text = "Ingredients"
        '
        'cmsiScaleSendIngredientsAll
        '
        Me.cmsiScaleSendIngredientsAll.Name = "cmsiScaleSendIngredientsAll"
        Me.cmsiScaleSendIngredientsAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendIngredientsAll.Text = "All"
        '
        'cmsiScaleSendIngredientsSel
        '
        Me.cmsiScaleSendIngredientsSel.Name = "cmsiScaleSendIngredientsSel"
        Me.cmsiScaleSendIngredientsSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendIngredientsSel.Text = "Selected"
        '
        'cmsiScaleSendIngredientsMod
        '
        Me.cmsiScaleSendIngredientsMod.Name = "cmsiScaleSendIngredientsMod"
        Me.cmsiScaleSendIngredientsMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiScaleSendIngredientsMod.Text = "Modified"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiScaleSendTare
        '
        Me.cmsiScaleSendTare.Name = "cmsiScaleSendTare"
        Me.cmsiScaleSendTare.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendTare.Tag = "<SCA><SND><TAR>"
        Me.cmsiScaleSendTare.Text = "TARE"
        '
        'cmsiScaleSendVat
        '
        Me.cmsiScaleSendVat.Name = "cmsiScaleSendVat"
        Me.cmsiScaleSendVat.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendVat.Tag = "<SCA><SND><VAT>"
        Me.cmsiScaleSendVat.Text = "VAT"
        '
        'cmsiScaleSendBarcodes
        '
        Me.cmsiScaleSendBarcodes.Name = "cmsiScaleSendBarcodes"
        Me.cmsiScaleSendBarcodes.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendBarcodes.Tag = "<SCA><SND><BAR>"
        Me.cmsiScaleSendBarcodes.Text = "Barcodes"
        '
        'cmsiScaleSendHel
        '
        Me.cmsiScaleSendHel.Name = "cmsiScaleSendHel"
        Me.cmsiScaleSendHel.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendHel.Tag = "<SCA><SND><HEL>"
        Me.cmsiScaleSendHel.Text = "Headings and Legends"
        '
        'cmsiScaleSendOff
        '
        Me.cmsiScaleSendOff.Name = "cmsiScaleSendOff"
        Me.cmsiScaleSendOff.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendOff.Tag = "<SCA><SND><OFF>"
        Me.cmsiScaleSendOff.Text = "Offers"
        '
        'cmsiScaleSendKeys
        '
        Me.cmsiScaleSendKeys.Name = "cmsiScaleSendKeys"
        Me.cmsiScaleSendKeys.Size = New System.Drawing.Size(194, 22)
        Me.cmsiScaleSendKeys.Tag = "<SCA><SND><KEY>"
        Me.cmsiScaleSendKeys.Text = "Keys"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiScaleRead
        '
        Me.cmsiScaleRead.Image = CType(resources.GetObject("cmsiScaleRead.Image"), System.Drawing.Image)
        Me.cmsiScaleRead.Name = "cmsiScaleRead"
        Me.cmsiScaleRead.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleRead.Tag = "<SCA><REA>"
        Me.cmsiScaleRead.Text = "Read"
        '
        'tsSeparatorRead
        '
        Me.tsSeparatorRead.Name = "tsSeparatorRead"
        Me.tsSeparatorRead.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiScaleCopy
        '
        Me.cmsiScaleCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleCopyScale, Me.cmsiScaleCopyStructure})
        Me.cmsiScaleCopy.Name = "cmsiScaleCopy"
        Me.cmsiScaleCopy.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleCopy.Tag = "<SCA><CPY>"
        Me.cmsiScaleCopy.Text = "Copy"
        '
        'cmsiScaleCopyScale
        '
        Me.cmsiScaleCopyScale.Name = "cmsiScaleCopyScale"
        Me.cmsiScaleCopyScale.Size = New System.Drawing.Size(159, 22)
        Me.cmsiScaleCopyScale.Tag = "<SCA><CPY><OBJ>"
        Me.cmsiScaleCopyScale.Text = "Scale"
        '
        'cmsiScaleCopyStructure
        '
        Me.cmsiScaleCopyStructure.Name = "cmsiScaleCopyStructure"
        Me.cmsiScaleCopyStructure.Size = New System.Drawing.Size(159, 22)
        Me.cmsiScaleCopyStructure.Tag = "<SCA><CPY><STR>"
        Me.cmsiScaleCopyStructure.Text = "Whole Structure"
        '
        'cmsiScalePaste
        '
        Me.cmsiScalePaste.Name = "cmsiScalePaste"
        Me.cmsiScalePaste.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScalePaste.Tag = "<SCA><PST>"
        Me.cmsiScalePaste.Text = "Paste"
        '
        'cmsiScaleShare
        '
        Me.cmsiScaleShare.Name = "cmsiScaleShare"
        Me.cmsiScaleShare.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScaleShare.Tag = "<SCA><SHA>"
        Me.cmsiScaleShare.Text = "Share"
        Me.cmsiScaleShare.Visible = False
        '
        'cmsCommon
        '
        Me.cmsCommon.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsCommon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonAdd, Me.ToolStripSeparator20, Me.cmsiCommonSend, Me.ToolStripSeparator26, Me.cmsiCommonCopy, Me.cmsiCommonPaste, Me.cmsiCommonShare})
        Me.cmsCommon.Name = "cmsScale"
        Me.cmsCommon.Size = New System.Drawing.Size(112, 166)
        '
        'cmsiCommonAdd
        '
        Me.cmsiCommonAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonAddPlu})
        Me.cmsiCommonAdd.Image = CType(resources.GetObject("cmsiCommonAdd.Image"), System.Drawing.Image)
        Me.cmsiCommonAdd.Name = "cmsiCommonAdd"
        Me.cmsiCommonAdd.Size = New System.Drawing.Size(111, 30)
        Me.cmsiCommonAdd.Tag = "<COM><ADD>"
        Me.cmsiCommonAdd.Text = "Add"
        '
        'cmsiCommonAddPlu
        '
        Me.cmsiCommonAddPlu.Name = "cmsiCommonAddPlu"
        Me.cmsiCommonAddPlu.Size = New System.Drawing.Size(95, 22)
        Me.cmsiCommonAddPlu.Tag = "<COM><ADD><PLU>"
        Me.cmsiCommonAddPlu.Text = "PLU"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(108, 6)
        '
        'cmsiCommonSend
        '
        Me.cmsiCommonSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendAll, Me.ToolStripSeparator10, Me.cmsiCommonSendPlu, Me.ToolStripSeparator11, Me.cmsiCommonSendVat, Me.cmsiCommonSendBar, Me.cmsiCommonSendHel, Me.cmsiCommonSendOff, Me.cmsiCommonSendKey})
        Me.cmsiCommonSend.Image = CType(resources.GetObject("cmsiCommonSend.Image"), System.Drawing.Image)
        Me.cmsiCommonSend.Name = "cmsiCommonSend"
        Me.cmsiCommonSend.Size = New System.Drawing.Size(111, 30)
        Me.cmsiCommonSend.Tag = "<COM><SND>"
        Me.cmsiCommonSend.Text = "Send"
        '
        'cmsiCommonSendAll
        '
        Me.cmsiCommonSendAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendAllSec, Me.cmsiCommonSendAllEsc, Me.cmsiCommonSendAllSsc})
        Me.cmsiCommonSendAll.Name = "cmsiCommonSendAll"
        Me.cmsiCommonSendAll.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendAll.Tag = "<COM><SND><ALL>"
        Me.cmsiCommonSendAll.Text = "All"
        '
        'cmsiCommonSendAllSec
        '
        Me.cmsiCommonSendAllSec.Name = "cmsiCommonSendAllSec"
        Me.cmsiCommonSendAllSec.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendAllSec.Tag = "<COM><SND><ALL><SEC>"
        Me.cmsiCommonSendAllSec.Text = "To Section"
        Me.cmsiCommonSendAllSec.Visible = False
        '
        'cmsiCommonSendAllEsc
        '
        Me.cmsiCommonSendAllEsc.Name = "cmsiCommonSendAllEsc"
        Me.cmsiCommonSendAllEsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendAllEsc.Tag = "<COM><SND><ALL><ESC>"
        Me.cmsiCommonSendAllEsc.Text = "To Every Scale"
        '
        'cmsiCommonSendAllSsc
        '
        Me.cmsiCommonSendAllSsc.Name = "cmsiCommonSendAllSsc"
        Me.cmsiCommonSendAllSsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendAllSsc.Tag = "<COM><SND><ALL><SSC>"
        Me.cmsiCommonSendAllSsc.Text = "To Selected Scales"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiCommonSendPlu
        '
        Me.cmsiCommonSendPlu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendPluAll, Me.cmsiCommonSendPluSel, Me.cmsiCommonSendPluMod})
        Me.cmsiCommonSendPlu.Name = "cmsiCommonSendPlu"
        Me.cmsiCommonSendPlu.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendPlu.Tag = "<COM><SND><PLU>"
        Me.cmsiCommonSendPlu.Text = "PLU"
        '
        'cmsiCommonSendPluAll
        '
        Me.cmsiCommonSendPluAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendPluAllToSection, Me.cmsiCommonSendPluAllToEveryScale, Me.cmsiCommonSendPluAllToSelScale})
        Me.cmsiCommonSendPluAll.Name = "cmsiCommonSendPluAll"
        Me.cmsiCommonSendPluAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiCommonSendPluAll.Tag = "<COM><SND><PLU><ALL>"
        Me.cmsiCommonSendPluAll.Text = "All"
        '
        'cmsiCommonSendPluAllToSection
        '
        Me.cmsiCommonSendPluAllToSection.Name = "cmsiCommonSendPluAllToSection"
        Me.cmsiCommonSendPluAllToSection.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluAllToSection.Tag = "<COM><SND><PLU><ALL><SEC>"
        Me.cmsiCommonSendPluAllToSection.Text = "To Section"
        Me.cmsiCommonSendPluAllToSection.Visible = False
        '
        'cmsiCommonSendPluAllToEveryScale
        '
        Me.cmsiCommonSendPluAllToEveryScale.Name = "cmsiCommonSendPluAllToEveryScale"
        Me.cmsiCommonSendPluAllToEveryScale.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluAllToEveryScale.Tag = "<COM><SND><PLU><ALL><ESC>"
        Me.cmsiCommonSendPluAllToEveryScale.Text = "To Every Scale"
        '
        'cmsiCommonSendPluAllToSelScale
        '
        Me.cmsiCommonSendPluAllToSelScale.Name = "cmsiCommonSendPluAllToSelScale"
        Me.cmsiCommonSendPluAllToSelScale.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluAllToSelScale.Tag = "<COM><SND><PLU><ALL><SSC>"
        Me.cmsiCommonSendPluAllToSelScale.Text = "To Selected Scales"
        '
        'cmsiCommonSendPluSel
        '
        Me.cmsiCommonSendPluSel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendPluSelToSection, Me.cmsiCommonSendPluSelToEveryScale, Me.cmsiCommonSendPluSelToSelScales})
        Me.cmsiCommonSendPluSel.Name = "cmsiCommonSendPluSel"
        Me.cmsiCommonSendPluSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiCommonSendPluSel.Tag = "<COM><SND><PLU><SEL>"
        Me.cmsiCommonSendPluSel.Text = "Selected"
        '
        'cmsiCommonSendPluSelToSection
        '
        Me.cmsiCommonSendPluSelToSection.Name = "cmsiCommonSendPluSelToSection"
        Me.cmsiCommonSendPluSelToSection.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluSelToSection.Tag = "<COM><SND><PLU><SEL><SEC>"
        Me.cmsiCommonSendPluSelToSection.Text = "To Section"
        Me.cmsiCommonSendPluSelToSection.Visible = False
        '
        'cmsiCommonSendPluSelToEveryScale
        '
        Me.cmsiCommonSendPluSelToEveryScale.Name = "cmsiCommonSendPluSelToEveryScale"
        Me.cmsiCommonSendPluSelToEveryScale.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluSelToEveryScale.Tag = "<COM><SND><PLU><SEL><ESC>"
        Me.cmsiCommonSendPluSelToEveryScale.Text = "To Every Scale"
        '
        'cmsiCommonSendPluSelToSelScales
        '
        Me.cmsiCommonSendPluSelToSelScales.Name = "cmsiCommonSendPluSelToSelScales"
        Me.cmsiCommonSendPluSelToSelScales.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluSelToSelScales.Tag = "<COM><SND><PLU><SEL><SSC>"
        Me.cmsiCommonSendPluSelToSelScales.Text = "To Selected Scales"
        '
        'cmsiCommonSendPluMod
        '
        Me.cmsiCommonSendPluMod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendPluModToSection, Me.cmsiCommonSendPluModToEveryScale, Me.cmsiCommonSendPluModToSelScales})
        Me.cmsiCommonSendPluMod.Name = "cmsiCommonSendPluMod"
        Me.cmsiCommonSendPluMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiCommonSendPluMod.Tag = "<COM><SND><PLU><MOD>"
        Me.cmsiCommonSendPluMod.Text = "Modified"
        '
        'cmsiCommonSendPluModToSection
        '
        Me.cmsiCommonSendPluModToSection.Name = "cmsiCommonSendPluModToSection"
        Me.cmsiCommonSendPluModToSection.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluModToSection.Tag = "<COM><SND><PLU><MOD><SEC>"
        Me.cmsiCommonSendPluModToSection.Text = "To Section"
        Me.cmsiCommonSendPluModToSection.Visible = False
        '
        'cmsiCommonSendPluModToEveryScale
        '
        Me.cmsiCommonSendPluModToEveryScale.Name = "cmsiCommonSendPluModToEveryScale"
        Me.cmsiCommonSendPluModToEveryScale.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluModToEveryScale.Tag = "<COM><SND><PLU><MOD><ESC>"
        Me.cmsiCommonSendPluModToEveryScale.Text = "To Every Scale"
        '
        'cmsiCommonSendPluModToSelScales
        '
        Me.cmsiCommonSendPluModToSelScales.Name = "cmsiCommonSendPluModToSelScales"
        Me.cmsiCommonSendPluModToSelScales.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendPluModToSelScales.Tag = "<COM><SND><PLU><MOD><SSC>"
        Me.cmsiCommonSendPluModToSelScales.Text = "To Selected Scales"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiCommonSendVat
        '
        Me.cmsiCommonSendVat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendVatSec, Me.cmsiCommonSendVatEsc, Me.cmsiCommonSendVatSsc})
        Me.cmsiCommonSendVat.Name = "cmsiCommonSendVat"
        Me.cmsiCommonSendVat.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendVat.Tag = "<COM><SND><VAT>"
        Me.cmsiCommonSendVat.Text = "VAT"
        '
        'cmsiCommonSendVatSec
        '
        Me.cmsiCommonSendVatSec.Name = "cmsiCommonSendVatSec"
        Me.cmsiCommonSendVatSec.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendVatSec.Tag = "<COM><SND><VAT><SEC>"
        Me.cmsiCommonSendVatSec.Text = "To Section"
        Me.cmsiCommonSendVatSec.Visible = False
        '
        'cmsiCommonSendVatEsc
        '
        Me.cmsiCommonSendVatEsc.Name = "cmsiCommonSendVatEsc"
        Me.cmsiCommonSendVatEsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendVatEsc.Tag = "<COM><SND><VAT><ESC>"
        Me.cmsiCommonSendVatEsc.Text = "To Every Scale"
        '
        'cmsiCommonSendVatSsc
        '
        Me.cmsiCommonSendVatSsc.Name = "cmsiCommonSendVatSsc"
        Me.cmsiCommonSendVatSsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendVatSsc.Tag = "<COM><SND><VAT><SSC>"
        Me.cmsiCommonSendVatSsc.Text = "To Selected Scales"
        '
        'cmsiCommonSendBar
        '
        Me.cmsiCommonSendBar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendBarSec, Me.cmsiCommonSendBarEsc, Me.cmsiCommonSendBarSsc})
        Me.cmsiCommonSendBar.Name = "cmsiCommonSendBar"
        Me.cmsiCommonSendBar.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendBar.Tag = "<COM><SND><BAR>"
        Me.cmsiCommonSendBar.Text = "Barcodes"
        '
        'cmsiCommonSendBarSec
        '
        Me.cmsiCommonSendBarSec.Name = "cmsiCommonSendBarSec"
        Me.cmsiCommonSendBarSec.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendBarSec.Tag = "<COM><SND><BAR><SEC>"
        Me.cmsiCommonSendBarSec.Text = "To Section"
        Me.cmsiCommonSendBarSec.Visible = False
        '
        'cmsiCommonSendBarEsc
        '
        Me.cmsiCommonSendBarEsc.Name = "cmsiCommonSendBarEsc"
        Me.cmsiCommonSendBarEsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendBarEsc.Tag = "<COM><SND><BAR><ESC>"
        Me.cmsiCommonSendBarEsc.Text = "To Every Scale"
        '
        'cmsiCommonSendBarSsc
        '
        Me.cmsiCommonSendBarSsc.Name = "cmsiCommonSendBarSsc"
        Me.cmsiCommonSendBarSsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendBarSsc.Tag = "<COM><SND><BAR><SSC>"
        Me.cmsiCommonSendBarSsc.Text = "To Selected Scales"
        '
        'cmsiCommonSendHel
        '
        Me.cmsiCommonSendHel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendHelSec, Me.cmsiCommonSendHelEsc, Me.cmsiCommonSendHelSsc})
        Me.cmsiCommonSendHel.Name = "cmsiCommonSendHel"
        Me.cmsiCommonSendHel.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendHel.Tag = "<COM><SND><HEL>"
        Me.cmsiCommonSendHel.Text = "Headings and Legends"
        '
        'cmsiCommonSendHelSec
        '
        Me.cmsiCommonSendHelSec.Name = "cmsiCommonSendHelSec"
        Me.cmsiCommonSendHelSec.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendHelSec.Tag = "<COM><SND><HEL><SEC>"
        Me.cmsiCommonSendHelSec.Text = "To Section"
        Me.cmsiCommonSendHelSec.Visible = False
        '
        'cmsiCommonSendHelEsc
        '
        Me.cmsiCommonSendHelEsc.Name = "cmsiCommonSendHelEsc"
        Me.cmsiCommonSendHelEsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendHelEsc.Tag = "<COM><SND><HEL><ESC>"
        Me.cmsiCommonSendHelEsc.Text = "To Every Scale"
        '
        'cmsiCommonSendHelSsc
        '
        Me.cmsiCommonSendHelSsc.Name = "cmsiCommonSendHelSsc"
        Me.cmsiCommonSendHelSsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendHelSsc.Tag = "<COM><SND><HEL><SSC>"
        Me.cmsiCommonSendHelSsc.Text = "To Selected Scales"
        '
        'cmsiCommonSendOff
        '
        Me.cmsiCommonSendOff.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendOffSec, Me.cmsiCommonSendOffEsc, Me.cmsiCommonSendOffSsc})
        Me.cmsiCommonSendOff.Name = "cmsiCommonSendOff"
        Me.cmsiCommonSendOff.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendOff.Tag = "<COM><SND><OFF>"
        Me.cmsiCommonSendOff.Text = "Offers"
        '
        'cmsiCommonSendOffSec
        '
        Me.cmsiCommonSendOffSec.Name = "cmsiCommonSendOffSec"
        Me.cmsiCommonSendOffSec.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendOffSec.Tag = "<COM><SND><OFF><SEC>"
        Me.cmsiCommonSendOffSec.Text = "To Section"
        Me.cmsiCommonSendOffSec.Visible = False
        '
        'cmsiCommonSendOffEsc
        '
        Me.cmsiCommonSendOffEsc.Name = "cmsiCommonSendOffEsc"
        Me.cmsiCommonSendOffEsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendOffEsc.Tag = "<COM><SND><OFF><ESC>"
        Me.cmsiCommonSendOffEsc.Text = "To Every Scale"
        '
        'cmsiCommonSendOffSsc
        '
        Me.cmsiCommonSendOffSsc.Name = "cmsiCommonSendOffSsc"
        Me.cmsiCommonSendOffSsc.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendOffSsc.Tag = "<COM><SND><OFF><SSC>"
        Me.cmsiCommonSendOffSsc.Text = "To Selected Scales"
        '
        'cmsiCommonSendKey
        '
        Me.cmsiCommonSendKey.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonSendKeySection, Me.cmsiCommonSendKeyEveryScale, Me.cmsiCommonSendKeySelected})
        Me.cmsiCommonSendKey.Name = "cmsiCommonSendKey"
        Me.cmsiCommonSendKey.Size = New System.Drawing.Size(194, 22)
        Me.cmsiCommonSendKey.Tag = "<COM><SND><KEY>"
        Me.cmsiCommonSendKey.Text = "Keys"
        Me.cmsiCommonSendKey.Visible = False
        '
        'cmsiCommonSendKeySection
        '
        Me.cmsiCommonSendKeySection.Name = "cmsiCommonSendKeySection"
        Me.cmsiCommonSendKeySection.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendKeySection.Tag = "<COM><SND><KEY><SEC>"
        Me.cmsiCommonSendKeySection.Text = "To Section"
        Me.cmsiCommonSendKeySection.Visible = False
        '
        'cmsiCommonSendKeyEveryScale
        '
        Me.cmsiCommonSendKeyEveryScale.Name = "cmsiCommonSendKeyEveryScale"
        Me.cmsiCommonSendKeyEveryScale.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendKeyEveryScale.Tag = "<COM><SND><KEY><ESC>"
        Me.cmsiCommonSendKeyEveryScale.Text = "To Every Scale"
        '
        'cmsiCommonSendKeySelected
        '
        Me.cmsiCommonSendKeySelected.Name = "cmsiCommonSendKeySelected"
        Me.cmsiCommonSendKeySelected.Size = New System.Drawing.Size(168, 22)
        Me.cmsiCommonSendKeySelected.Tag = "<COM><SND><KEY><SSC>"
        Me.cmsiCommonSendKeySelected.Text = "To Selected Scales"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(108, 6)
        '
        'cmsiCommonCopy
        '
        Me.cmsiCommonCopy.Image = CType(resources.GetObject("cmsiCommonCopy.Image"), System.Drawing.Image)
        Me.cmsiCommonCopy.Name = "cmsiCommonCopy"
        Me.cmsiCommonCopy.Size = New System.Drawing.Size(111, 30)
        Me.cmsiCommonCopy.Tag = "<COM><CPY>"
        Me.cmsiCommonCopy.Text = "Copy"
        '
        'cmsiCommonPaste
        '
        Me.cmsiCommonPaste.Image = CType(resources.GetObject("cmsiCommonPaste.Image"), System.Drawing.Image)
        Me.cmsiCommonPaste.Name = "cmsiCommonPaste"
        Me.cmsiCommonPaste.Size = New System.Drawing.Size(111, 30)
        Me.cmsiCommonPaste.Tag = "<COM><PST>"
        Me.cmsiCommonPaste.Text = "Paste"
        '
        'cmsiCommonShare
        '
        Me.cmsiCommonShare.Name = "cmsiCommonShare"
        Me.cmsiCommonShare.Size = New System.Drawing.Size(111, 30)
        Me.cmsiCommonShare.Tag = "<COM><SHA>"
        Me.cmsiCommonShare.Text = "Share"
        Me.cmsiCommonShare.Visible = False
        '
        'cmsSection
        '
        Me.cmsSection.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsSection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionAdd, Me.cmsiSectionEdit, Me.cmsiSectionDelete, Me.ToolStripSeparator16, Me.cmsiSectionSend, Me.ToolStripSeparator22, Me.cmsiSectionCopy, Me.cmsiSectionPaste, Me.cmsiSectionShare})
        Me.cmsSection.Name = "cmsSection"
        Me.cmsSection.Size = New System.Drawing.Size(116, 226)
        '
        'cmsiSectionAdd
        '
        Me.cmsiSectionAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionAddScale})
        Me.cmsiSectionAdd.Image = CType(resources.GetObject("cmsiSectionAdd.Image"), System.Drawing.Image)
        Me.cmsiSectionAdd.Name = "cmsiSectionAdd"
        Me.cmsiSectionAdd.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionAdd.Tag = "<SEC><ADD>"
        Me.cmsiSectionAdd.Text = "Add"
        '
        'cmsiSectionAddScale
        '
        Me.cmsiSectionAddScale.Image = CType(resources.GetObject("cmsiSectionAddScale.Image"), System.Drawing.Image)
        Me.cmsiSectionAddScale.Name = "cmsiSectionAddScale"
        Me.cmsiSectionAddScale.Size = New System.Drawing.Size(101, 22)
        Me.cmsiSectionAddScale.Tag = "<SEC><ADD><SCA>"
        Me.cmsiSectionAddScale.Text = "Scale"
        '
        'cmsiSectionEdit
        '
        Me.cmsiSectionEdit.Image = CType(resources.GetObject("cmsiSectionEdit.Image"), System.Drawing.Image)
        Me.cmsiSectionEdit.Name = "cmsiSectionEdit"
        Me.cmsiSectionEdit.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionEdit.Tag = "<SEC><EDT>"
        Me.cmsiSectionEdit.Text = "Edit"
        '
        'cmsiSectionDelete
        '
        Me.cmsiSectionDelete.Image = CType(resources.GetObject("cmsiSectionDelete.Image"), System.Drawing.Image)
        Me.cmsiSectionDelete.Name = "cmsiSectionDelete"
        Me.cmsiSectionDelete.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionDelete.Tag = "<SEC><DEL>"
        Me.cmsiSectionDelete.Text = "Delete"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiSectionSend
        '
        Me.cmsiSectionSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionSendES, Me.cmsiSectionSendSS})
        Me.cmsiSectionSend.Image = CType(resources.GetObject("cmsiSectionSend.Image"), System.Drawing.Image)
        Me.cmsiSectionSend.Name = "cmsiSectionSend"
        Me.cmsiSectionSend.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionSend.Tag = "<SEC><SND>"
        Me.cmsiSectionSend.Text = "Send"
        '
        'cmsiSectionSendES
        '
        Me.cmsiSectionSendES.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionSendESAll, Me.ToolStripSeparator12, Me.cmsiSectionSendESPlu, Me.ToolStripSeparator13, Me.cmsiSectionSendESVat, Me.cmsiSectionSendESBarcodes, Me.cmsiSectionSendESHel, Me.cmsiSectionSendESOff, Me.cmsiSectionSendESKeys})
        Me.cmsiSectionSendES.Name = "cmsiSectionSendES"
        Me.cmsiSectionSendES.Size = New System.Drawing.Size(153, 22)
        Me.cmsiSectionSendES.Tag = "<SEC><SND><ESC>"
        Me.cmsiSectionSendES.Text = "Every Scale"
        '
        'cmsiSectionSendESAll
        '
        Me.cmsiSectionSendESAll.Name = "cmsiSectionSendESAll"
        Me.cmsiSectionSendESAll.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESAll.Tag = "<SEC><SND><ESC><ALL>"
        Me.cmsiSectionSendESAll.Text = "All"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiSectionSendESPlu
        '
        Me.cmsiSectionSendESPlu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionSendESPluAll, Me.cmsiSectionSendESPluSel, Me.cmsiSectionSendESPluMod})
        Me.cmsiSectionSendESPlu.Name = "cmsiSectionSendESPlu"
        Me.cmsiSectionSendESPlu.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESPlu.Tag = "<SEC><SND><ESC><PLU>"
        Me.cmsiSectionSendESPlu.Text = "PLU"
        '
        'cmsiSectionSendESPluAll
        '
        Me.cmsiSectionSendESPluAll.Name = "cmsiSectionSendESPluAll"
        Me.cmsiSectionSendESPluAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendESPluAll.Tag = "<SEC><SND><ESC><PLU><ALL>"
        Me.cmsiSectionSendESPluAll.Text = "All"
        '
        'cmsiSectionSendESPluSel
        '
        Me.cmsiSectionSendESPluSel.Name = "cmsiSectionSendESPluSel"
        Me.cmsiSectionSendESPluSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendESPluSel.Tag = "<SEC><SND><ESC><PLU><SEL>"
        Me.cmsiSectionSendESPluSel.Text = "Selected"
        '
        'cmsiSectionSendESPluMod
        '
        Me.cmsiSectionSendESPluMod.Name = "cmsiSectionSendESPluMod"
        Me.cmsiSectionSendESPluMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendESPluMod.Tag = "<SEC><SND><ESC><PLU><MOD>"
        Me.cmsiSectionSendESPluMod.Text = "Modified"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiSectionSendESVat
        '
        Me.cmsiSectionSendESVat.Name = "cmsiSectionSendESVat"
        Me.cmsiSectionSendESVat.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESVat.Tag = "<SEC><SND><ESC><VAT>"
        Me.cmsiSectionSendESVat.Text = "VAT"
        '
        'cmsiSectionSendESBarcodes
        '
        Me.cmsiSectionSendESBarcodes.Name = "cmsiSectionSendESBarcodes"
        Me.cmsiSectionSendESBarcodes.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESBarcodes.Tag = "<SEC><SND><ESC><BAR>"
        Me.cmsiSectionSendESBarcodes.Text = "Barcodes"
        '
        'cmsiSectionSendESHel
        '
        Me.cmsiSectionSendESHel.Name = "cmsiSectionSendESHel"
        Me.cmsiSectionSendESHel.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESHel.Tag = "<SEC><SND><ESC><HEL>"
        Me.cmsiSectionSendESHel.Text = "Headings and Legends"
        '
        'cmsiSectionSendESOff
        '
        Me.cmsiSectionSendESOff.Name = "cmsiSectionSendESOff"
        Me.cmsiSectionSendESOff.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESOff.Tag = "<SEC><SND><ESC><OFF>"
        Me.cmsiSectionSendESOff.Text = "Offers"
        '
        'cmsiSectionSendESKeys
        '
        Me.cmsiSectionSendESKeys.Name = "cmsiSectionSendESKeys"
        Me.cmsiSectionSendESKeys.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendESKeys.Tag = "<SEC><SND><ESC><KEY>"
        Me.cmsiSectionSendESKeys.Text = "Keys"
        '
        'cmsiSectionSendSS
        '
        Me.cmsiSectionSendSS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionSendSSAll, Me.ToolStripSeparator14, Me.cmsiSectionSendSSPlu, Me.ToolStripSeparator15, Me.cmsiSectionSendSSVat, Me.cmsiSectionSendSSBarcodes, Me.cmsiSectionSendSSHel, Me.cmsiSectionSendSSOff, Me.cmsiSectionSendSSKeys})
        Me.cmsiSectionSendSS.Name = "cmsiSectionSendSS"
        Me.cmsiSectionSendSS.Size = New System.Drawing.Size(153, 22)
        Me.cmsiSectionSendSS.Tag = "<SEC><SND><SSC>"
        Me.cmsiSectionSendSS.Text = "Selected Scales"
        '
        'cmsiSectionSendSSAll
        '
        Me.cmsiSectionSendSSAll.Name = "cmsiSectionSendSSAll"
        Me.cmsiSectionSendSSAll.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSAll.Tag = "<SEC><SND><SSC><ALL>"
        Me.cmsiSectionSendSSAll.Text = "All"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiSectionSendSSPlu
        '
        Me.cmsiSectionSendSSPlu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionSendSSPluAll, Me.cmsiSectionSendSSPluSel, Me.cmsiSectionSendSSPluMod})
        Me.cmsiSectionSendSSPlu.Name = "cmsiSectionSendSSPlu"
        Me.cmsiSectionSendSSPlu.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSPlu.Tag = "<SEC><SND><SSC><PLU>"
        Me.cmsiSectionSendSSPlu.Text = "PLU"
        '
        'cmsiSectionSendSSPluAll
        '
        Me.cmsiSectionSendSSPluAll.Name = "cmsiSectionSendSSPluAll"
        Me.cmsiSectionSendSSPluAll.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendSSPluAll.Text = "All"
        '
        'cmsiSectionSendSSPluSel
        '
        Me.cmsiSectionSendSSPluSel.Name = "cmsiSectionSendSSPluSel"
        Me.cmsiSectionSendSSPluSel.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendSSPluSel.Text = "Selected"
        '
        'cmsiSectionSendSSPluMod
        '
        Me.cmsiSectionSendSSPluMod.Name = "cmsiSectionSendSSPluMod"
        Me.cmsiSectionSendSSPluMod.Size = New System.Drawing.Size(122, 22)
        Me.cmsiSectionSendSSPluMod.Text = "Modified"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(191, 6)
        '
        'cmsiSectionSendSSVat
        '
        Me.cmsiSectionSendSSVat.Name = "cmsiSectionSendSSVat"
        Me.cmsiSectionSendSSVat.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSVat.Tag = "<SEC><SND><SSC><VAT>"
        Me.cmsiSectionSendSSVat.Text = "VAT"
        '
        'cmsiSectionSendSSBarcodes
        '
        Me.cmsiSectionSendSSBarcodes.Name = "cmsiSectionSendSSBarcodes"
        Me.cmsiSectionSendSSBarcodes.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSBarcodes.Tag = "<SEC><SND><SSC><BAR>"
        Me.cmsiSectionSendSSBarcodes.Text = "Barcodes"
        '
        'cmsiSectionSendSSHel
        '
        Me.cmsiSectionSendSSHel.Name = "cmsiSectionSendSSHel"
        Me.cmsiSectionSendSSHel.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSHel.Tag = "<SEC><SND><SSC><HEL>"
        Me.cmsiSectionSendSSHel.Text = "Headings and Legends"
        '
        'cmsiSectionSendSSOff
        '
        Me.cmsiSectionSendSSOff.Name = "cmsiSectionSendSSOff"
        Me.cmsiSectionSendSSOff.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSOff.Tag = "<SEC><SND><SSC><OFF>"
        Me.cmsiSectionSendSSOff.Text = "Offers"
        '
        'cmsiSectionSendSSKeys
        '
        Me.cmsiSectionSendSSKeys.Name = "cmsiSectionSendSSKeys"
        Me.cmsiSectionSendSSKeys.Size = New System.Drawing.Size(194, 22)
        Me.cmsiSectionSendSSKeys.Tag = "<SEC><SND><SSC><KEY>"
        Me.cmsiSectionSendSSKeys.Text = "Keys"
        Me.cmsiSectionSendSSKeys.Visible = False
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiSectionCopy
        '
        Me.cmsiSectionCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiSectionCopySection, Me.cmsiSectionCopyStructure})
        Me.cmsiSectionCopy.Image = CType(resources.GetObject("cmsiSectionCopy.Image"), System.Drawing.Image)
        Me.cmsiSectionCopy.Name = "cmsiSectionCopy"
        Me.cmsiSectionCopy.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionCopy.Tag = "<SEC><CPY>"
        Me.cmsiSectionCopy.Text = "Copy"
        '
        'cmsiSectionCopySection
        '
        Me.cmsiSectionCopySection.Name = "cmsiSectionCopySection"
        Me.cmsiSectionCopySection.Size = New System.Drawing.Size(159, 22)
        Me.cmsiSectionCopySection.Tag = "<SEC><CPY><OBJ>"
        Me.cmsiSectionCopySection.Text = "Section"
        '
        'cmsiSectionCopyStructure
        '
        Me.cmsiSectionCopyStructure.Name = "cmsiSectionCopyStructure"
        Me.cmsiSectionCopyStructure.Size = New System.Drawing.Size(159, 22)
        Me.cmsiSectionCopyStructure.Tag = "<SEC><CPY><STR>"
        Me.cmsiSectionCopyStructure.Text = "Whole Structure"
        '
        'cmsiSectionPaste
        '
        Me.cmsiSectionPaste.Image = CType(resources.GetObject("cmsiSectionPaste.Image"), System.Drawing.Image)
        Me.cmsiSectionPaste.Name = "cmsiSectionPaste"
        Me.cmsiSectionPaste.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionPaste.Tag = "<SEC><PST>"
        Me.cmsiSectionPaste.Text = "Paste"
        '
        'cmsiSectionShare
        '
        Me.cmsiSectionShare.Name = "cmsiSectionShare"
        Me.cmsiSectionShare.Size = New System.Drawing.Size(115, 30)
        Me.cmsiSectionShare.Tag = "<SEC><SHA>"
        Me.cmsiSectionShare.Text = "Share"
        Me.cmsiSectionShare.Visible = False
        '
        'cmsShop
        '
        Me.cmsShop.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsShop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiShopAdd, Me.cmsiShopEdit, Me.cmsiShopDelete, Me.ToolStripSeparator21, Me.cmsiShopCopy, Me.cmsiShopPaste, Me.cmsiShopShare})
        Me.cmsShop.Name = "cmsShop"
        Me.cmsShop.Size = New System.Drawing.Size(116, 190)
        '
        'cmsiShopAdd
        '
        Me.cmsiShopAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiShopAddSection})
        Me.cmsiShopAdd.Image = CType(resources.GetObject("cmsiShopAdd.Image"), System.Drawing.Image)
        Me.cmsiShopAdd.Name = "cmsiShopAdd"
        Me.cmsiShopAdd.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopAdd.Tag = "<SHO><ADD>"
        Me.cmsiShopAdd.Text = "Add"
        '
        'cmsiShopAddSection
        '
        Me.cmsiShopAddSection.Name = "cmsiShopAddSection"
        Me.cmsiShopAddSection.Size = New System.Drawing.Size(113, 22)
        Me.cmsiShopAddSection.Tag = "<SHO><ADD><SEC>"
        Me.cmsiShopAddSection.Text = "Section"
        '
        'cmsiShopEdit
        '
        Me.cmsiShopEdit.Image = CType(resources.GetObject("cmsiShopEdit.Image"), System.Drawing.Image)
        Me.cmsiShopEdit.Name = "cmsiShopEdit"
        Me.cmsiShopEdit.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopEdit.Tag = "<SHO><EDT>"
        Me.cmsiShopEdit.Text = "Edit"
        '
        'cmsiShopDelete
        '
        Me.cmsiShopDelete.Image = CType(resources.GetObject("cmsiShopDelete.Image"), System.Drawing.Image)
        Me.cmsiShopDelete.Name = "cmsiShopDelete"
        Me.cmsiShopDelete.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopDelete.Tag = "<SHO><DEL>"
        Me.cmsiShopDelete.Text = "Delete"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(112, 6)
        '
        'cmsiShopCopy
        '
        Me.cmsiShopCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiShopCopyShop, Me.cmsiShopCopyStructure})
        Me.cmsiShopCopy.Image = CType(resources.GetObject("cmsiShopCopy.Image"), System.Drawing.Image)
        Me.cmsiShopCopy.Name = "cmsiShopCopy"
        Me.cmsiShopCopy.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopCopy.Tag = "<SHO><CPY>"
        Me.cmsiShopCopy.Text = "Copy"
        '
        'cmsiShopCopyShop
        '
        Me.cmsiShopCopyShop.Name = "cmsiShopCopyShop"
        Me.cmsiShopCopyShop.Size = New System.Drawing.Size(159, 22)
        Me.cmsiShopCopyShop.Tag = "<SHO><CPY><OBJ>"
        Me.cmsiShopCopyShop.Text = "Shop"
        '
        'cmsiShopCopyStructure
        '
        Me.cmsiShopCopyStructure.Name = "cmsiShopCopyStructure"
        Me.cmsiShopCopyStructure.Size = New System.Drawing.Size(159, 22)
        Me.cmsiShopCopyStructure.Tag = "<SHO><CPY><STR>"
        Me.cmsiShopCopyStructure.Text = "Whole Structure"
        '
        'cmsiShopPaste
        '
        Me.cmsiShopPaste.Image = CType(resources.GetObject("cmsiShopPaste.Image"), System.Drawing.Image)
        Me.cmsiShopPaste.Name = "cmsiShopPaste"
        Me.cmsiShopPaste.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopPaste.Tag = "<SHO><PST>"
        Me.cmsiShopPaste.Text = "Paste"
        '
        'cmsiShopShare
        '
        Me.cmsiShopShare.Name = "cmsiShopShare"
        Me.cmsiShopShare.Size = New System.Drawing.Size(115, 30)
        Me.cmsiShopShare.Tag = "<SHO><SHA>"
        Me.cmsiShopShare.Text = "Share"
        Me.cmsiShopShare.Visible = False
        '
        'cmsShops
        '
        Me.cmsShops.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsShops.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiShopsAdd, Me.cmsiShopsPaste, Me.cmsiShopsShare})
        Me.cmsShops.Name = "cmsShop"
        Me.cmsShops.Size = New System.Drawing.Size(112, 94)
        '
        'cmsiShopsAdd
        '
        Me.cmsiShopsAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiShopsAddShop})
        Me.cmsiShopsAdd.Image = CType(resources.GetObject("cmsiShopsAdd.Image"), System.Drawing.Image)
        Me.cmsiShopsAdd.Name = "cmsiShopsAdd"
        Me.cmsiShopsAdd.Size = New System.Drawing.Size(111, 30)
        Me.cmsiShopsAdd.Tag = "<SHP><ADD>"
        Me.cmsiShopsAdd.Text = "Add"
        '
        'cmsiShopsAddShop
        '
        Me.cmsiShopsAddShop.Name = "cmsiShopsAddShop"
        Me.cmsiShopsAddShop.Size = New System.Drawing.Size(101, 22)
        Me.cmsiShopsAddShop.Tag = "<SHP><ADD><SHO>"
        Me.cmsiShopsAddShop.Text = "Shop"
        '
        'cmsiShopsPaste
        '
        Me.cmsiShopsPaste.Name = "cmsiShopsPaste"
        Me.cmsiShopsPaste.Size = New System.Drawing.Size(111, 30)
        Me.cmsiShopsPaste.Tag = "<SHP><PST>"
        Me.cmsiShopsPaste.Text = "Paste"
        '
        'cmsiShopsShare
        '
        Me.cmsiShopsShare.Name = "cmsiShopsShare"
        Me.cmsiShopsShare.Size = New System.Drawing.Size(111, 30)
        Me.cmsiShopsShare.Tag = "<SHP><SHA>"
        Me.cmsiShopsShare.Text = "Share"
        Me.cmsiShopsShare.Visible = False
        '
        'cmsScalesFamily
        '
        Me.cmsScalesFamily.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsScalesFamily.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalesFamilyAdd, Me.cmsiScalesFamilyEdit, Me.cmsiScalesFamilyDelete, Me.ToolStripSeparator27, Me.cmsiScalesFamilySend, Me.ToolStripSeparator28, Me.cmsiScalesFamilyCopy, Me.cmsiScalesFamilyPaste, Me.cmsiScalesFamilyShare})
        Me.cmsScalesFamily.Name = "cmsScalePLU"
        Me.cmsScalesFamily.Size = New System.Drawing.Size(116, 226)
        '
        'cmsiScalesFamilyAdd
        '
        Me.cmsiScalesFamilyAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalesFamilyAddPlu, Me.cmsiScalesFamilyAddFamily})
        Me.cmsiScalesFamilyAdd.Image = CType(resources.GetObject("cmsiScalesFamilyAdd.Image"), System.Drawing.Image)
        Me.cmsiScalesFamilyAdd.Name = "cmsiScalesFamilyAdd"
        Me.cmsiScalesFamilyAdd.Size = New System.Drawing.Size(115, 30)
        Me.cmsiScalesFamilyAdd.Tag = "<SPL><ADD>"
        Me.cmsiScalesFamilyAdd.Text = "Add"
        '
        'cmsiScalesFamilyAddPlu
        '
        Me.cmsiScalesFamilyAddPlu.Name = "cmsiScalesFamilyAddPlu"
        Me.cmsiScalesFamilyAddPlu.Size = New System.Drawing.Size(109, 22)
        Me.cmsiScalesFamilyAddPlu.Tag = "<SPL><ADD><PLU>"
        Me.cmsiScalesFamilyAddPlu.Text = "PLU"
        '
        'cmsiScalesFamilyAddFamily
        '
        Me.cmsiScalesFamilyAddFamily.Name = "cmsiScalesFamilyAddFamily"
        Me.cmsiScalesFamilyAddFamily.Size = New System.Drawing.Size(109, 22)
        Me.cmsiScalesFamilyAddFamily.Tag = "<SPL><ADD><FAM>"
    End Sub
End Class
