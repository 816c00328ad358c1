Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'tsBtnSend
        '
        Me.tsBtnSend.AutoSize = False
        Me.tsBtnSend.BackgroundImage = CType(resources.GetObject("tsBtnSend.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnSendPLUs, Me.tsBtnSendCustomers, Me.tsBtnSendINGs, Me.tsBtnSendTare, Me.tsBtnSendHEL, Me.tsBtnSendBAR, Me.tsBtnSendVAT, Me.tsBtnSendOFF, Me.tsBtnSendFTX, Me.tsBtnSendTraceability})
        Me.tsBtnSend.Image = CType(resources.GetObject("tsBtnSend.Image"), System.Drawing.Image)
        Me.tsBtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSend.Name = "tsBtnSend"
        Me.tsBtnSend.Size = New System.Drawing.Size(61, 48)
        Me.tsBtnSend.Text = "Send"
        Me.tsBtnSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnSendPLUs
        '
        Me.tsBtnSendPLUs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnSendPLUsAll, Me.tsBtnSendPLUsMod, Me.tsBtnSendPLUsSel, Me.tsbtExportArticlesCsv_Extended, Me.tsSepClearAllPLUs, Me.tsBtnClearAllPLUs})
        Me.tsBtnSendPLUs.Name = "tsBtnSendPLUs"
        Me.tsBtnSendPLUs.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendPLUs.Text = "PLU"
        '
        'tsBtnSendPLUsAll
        '
        Me.tsBtnSendPLUsAll.Name = "tsBtnSendPLUsAll"
        Me.tsBtnSendPLUsAll.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendPLUsAll.Text = "All"
        '
        'tsBtnSendPLUsMod
        '
        Me.tsBtnSendPLUsMod.Name = "tsBtnSendPLUsMod"
        Me.tsBtnSendPLUsMod.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendPLUsMod.Text = "Modified"
        '
        'tsBtnSendPLUsSel
        '
        Me.tsBtnSendPLUsSel.Name = "tsBtnSendPLUsSel"
        Me.tsBtnSendPLUsSel.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendPLUsSel.Text = "Selected"
        '
        'tsbtExportArticlesCsv_Extended
        '
        Me.tsbtExportArticlesCsv_Extended.Name = "tsbtExportArticlesCsv_Extended"
        Me.tsbtExportArticlesCsv_Extended.Size = New System.Drawing.Size(180, 22)
        Me.tsbtExportArticlesCsv_Extended.Text = "CSV Extended"
        '
        'tsSepClearAllPLUs
        '
        Me.tsSepClearAllPLUs.Name = "tsSepClearAllPLUs"
        Me.tsSepClearAllPLUs.Size = New System.Drawing.Size(177, 6)
        '
        'tsBtnClearAllPLUs
        '
        Me.tsBtnClearAllPLUs.Name = "tsBtnClearAllPLUs"
        Me.tsBtnClearAllPLUs.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnClearAllPLUs.Text = "Clear All PLUs"
        '
        'tsBtnSendCustomers
        '
        Me.tsBtnSendCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnSendCustomersAll, Me.tsBtnSendCustomersMod, Me.tsBtnSendCustomersSel, Me.ToolStripMenuItem2, Me.ClearAllCustomersToolStripMenuItem})
        Me.tsBtnSendCustomers.Name = "tsBtnSendCustomers"
        Me.tsBtnSendCustomers.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendCustomers.Text = "CLI"
        '
        'tsBtnSendCustomersAll
        '
        Me.tsBtnSendCustomersAll.Name = "tsBtnSendCustomersAll"
        Me.tsBtnSendCustomersAll.Size = New System.Drawing.Size(174, 22)
        Me.tsBtnSendCustomersAll.Text = "All"
        '
        'tsBtnSendCustomersMod
        '
        Me.tsBtnSendCustomersMod.Name = "tsBtnSendCustomersMod"
        Me.tsBtnSendCustomersMod.Size = New System.Drawing.Size(174, 22)
        Me.tsBtnSendCustomersMod.Text = "Modified"
        Me.tsBtnSendCustomersMod.Visible = False
        '
        'tsBtnSendCustomersSel
        '
        Me.tsBtnSendCustomersSel.Name = "tsBtnSendCustomersSel"
        Me.tsBtnSendCustomersSel.Size = New System.Drawing.Size(174, 22)
        Me.tsBtnSendCustomersSel.Text = "Selected"
        Me.tsBtnSendCustomersSel.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 6)
        '
        'ClearAllCustomersToolStripMenuItem
        '
        Me.ClearAllCustomersToolStripMenuItem.Name = "ClearAllCustomersToolStripMenuItem"
        Me.ClearAllCustomersToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ClearAllCustomersToolStripMenuItem.Text = "Clear all customers"
        '
        'tsBtnSendINGs
        '
        Me.tsBtnSendINGs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnSendINGsAll, Me.tsBtnSendINGsMod, Me.tsBtnSendINGsSel, Me.ToolStripMenuItem4, Me.tsBtnClearAllINGs})
        Me.tsBtnSendINGs.Name = "tsBtnSendINGs"
        Me.tsBtnSendINGs.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendINGs.Text = "ING"
        '
        'tsBtnSendINGsAll
        '
        Me.tsBtnSendINGsAll.Name = "tsBtnSendINGsAll"
        Me.tsBtnSendINGsAll.Size = New System.Drawing.Size(178, 22)
        Me.tsBtnSendINGsAll.Text = "All"
        '
        'tsBtnSendINGsMod
        '
        Me.tsBtnSendINGsMod.Name = "tsBtnSendINGsMod"
        Me.tsBtnSendINGsMod.Size = New System.Drawing.Size(178, 22)
        Me.tsBtnSendINGsMod.Text = "Modified"
        '
        'tsBtnSendINGsSel
        '
        Me.tsBtnSendINGsSel.Name = "tsBtnSendINGsSel"
        Me.tsBtnSendINGsSel.Size = New System.Drawing.Size(178, 22)
        Me.tsBtnSendINGsSel.Text = "Selected"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(175, 6)
        '
        'tsBtnClearAllINGs
        '
        Me.tsBtnClearAllINGs.Name = "tsBtnClearAllINGs"
        Me.tsBtnClearAllINGs.Size = New System.Drawing.Size(178, 22)
        Me.tsBtnClearAllINGs.Text = "Clear all ingredients"
        '
        'tsBtnSendTare
        '
        Me.tsBtnSendTare.Name = "tsBtnSendTare"
        Me.tsBtnSendTare.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendTare.Text = "TAR"
        '
        'tsBtnSendHEL
        '
        Me.tsBtnSendHEL.Name = "tsBtnSendHEL"
        Me.tsBtnSendHEL.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendHEL.Text = "HEL"
        '
        'tsBtnSendBAR
        '
        Me.tsBtnSendBAR.Name = "tsBtnSendBAR"
        Me.tsBtnSendBAR.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendBAR.Text = "BAR"
        '
        'tsBtnSendVAT
        '
        Me.tsBtnSendVAT.Name = "tsBtnSendVAT"
        Me.tsBtnSendVAT.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendVAT.Text = "VAT"
        '
        'tsBtnSendOFF
        '
        Me.tsBtnSendOFF.Name = "tsBtnSendOFF"
        Me.tsBtnSendOFF.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendOFF.Text = "OFF"
        '
        'tsBtnSendFTX
        '
        Me.tsBtnSendFTX.Name = "tsBtnSendFTX"
        Me.tsBtnSendFTX.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendFTX.Text = "FTX"
        '
        'tsBtnSendTraceability
        '
        Me.tsBtnSendTraceability.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnSendTraceabilityAll, Me.tsBtnSendTraceabilitySel})
        Me.tsBtnSendTraceability.Name = "tsBtnSendTraceability"
        Me.tsBtnSendTraceability.Size = New System.Drawing.Size(180, 22)
        Me.tsBtnSendTraceability.Text = "TRA"
        '
        'tsBtnSendTraceabilityAll
        '
        Me.tsBtnSendTraceabilityAll.Name = "tsBtnSendTraceabilityAll"
        Me.tsBtnSendTraceabilityAll.Size = New System.Drawing.Size(94, 22)
        Me.tsBtnSendTraceabilityAll.Text = "ALL"
        '
        'tsBtnSendTraceabilitySel
        '
        Me.tsBtnSendTraceabilitySel.Name = "tsBtnSendTraceabilitySel"
        Me.tsBtnSendTraceabilitySel.Size = New System.Drawing.Size(94, 22)
        Me.tsBtnSendTraceabilitySel.Text = "SEL"
        '
        'tsBtnFind
        '
        Me.tsBtnFind.AutoSize = False
        Me.tsBtnFind.BackgroundImage = CType(resources.GetObject("tsBtnFind.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnFind.Image = CType(resources.GetObject("tsBtnFind.Image"), System.Drawing.Image)
        Me.tsBtnFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnFind.Name = "tsBtnFind"
        Me.tsBtnFind.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnFind.Text = "Find"
        Me.tsBtnFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnFind.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 50)
        Me.ToolStripSeparator2.Visible = False
        '
        'tsBtnDelete
        '
        Me.tsBtnDelete.AutoSize = False
        Me.tsBtnDelete.BackgroundImage = CType(resources.GetObject("tsBtnDelete.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnDelete.Enabled = False
        Me.tsBtnDelete.Image = CType(resources.GetObject("tsBtnDelete.Image"), System.Drawing.Image)
        Me.tsBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnDelete.Name = "tsBtnDelete"
        Me.tsBtnDelete.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnDelete.Text = "Delete"
        Me.tsBtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 50)
        '
        'tsBtnCopy
        '
        Me.tsBtnCopy.AutoSize = False
        Me.tsBtnCopy.BackgroundImage = CType(resources.GetObject("tsBtnCopy.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnCopy.Image = CType(resources.GetObject("tsBtnCopy.Image"), System.Drawing.Image)
        Me.tsBtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnCopy.Name = "tsBtnCopy"
        Me.tsBtnCopy.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnCopy.Text = "Copy"
        Me.tsBtnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnCopy.Visible = False
        '
        'tsBtnPaste
        '
        Me.tsBtnPaste.AutoSize = False
        Me.tsBtnPaste.BackgroundImage = CType(resources.GetObject("tsBtnPaste.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnPaste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnPaste.Image = CType(resources.GetObject("tsBtnPaste.Image"), System.Drawing.Image)
        Me.tsBtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnPaste.Name = "tsBtnPaste"
        Me.tsBtnPaste.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnPaste.Text = "Paste"
        Me.tsBtnPaste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnPaste.Visible = False
        '
        'tsBtnShare
        '
        Me.tsBtnShare.AutoSize = False
        Me.tsBtnShare.BackgroundImage = CType(resources.GetObject("tsBtnShare.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnShare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnShare.Image = CType(resources.GetObject("tsBtnShare.Image"), System.Drawing.Image)
        Me.tsBtnShare.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnShare.Name = "tsBtnShare"
        Me.tsBtnShare.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnShare.Text = "Share"
        Me.tsBtnShare.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnShare.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 50)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 50)
        '
        'tsbtReadArticles
        '
        Me.tsbtReadArticles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtReadArticles2, Me.tsbtImportArticlesFromXml, Me.tsbtImportArticlesFromExcel})
        Me.tsbtReadArticles.Image = CType(resources.GetObject("tsbtReadArticles.Image"), System.Drawing.Image)
        Me.tsbtReadArticles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtReadArticles.Name = "tsbtReadArticles"
        Me.tsbtReadArticles.Size = New System.Drawing.Size(80, 47)
        Me.tsbtReadArticles.Text = "Import PLU"
        Me.tsbtReadArticles.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsbtReadArticles.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtReadArticles.Visible = False
        '
        'tsbtReadArticles2
        '
        Me.tsbtReadArticles2.Name = "tsbtReadArticles2"
        Me.tsbtReadArticles2.Size = New System.Drawing.Size(101, 22)
        Me.tsbtReadArticles2.Text = "Váha"
        '
        'tsbtImportArticlesFromXml
        '
        Me.tsbtImportArticlesFromXml.Name = "tsbtImportArticlesFromXml"
        Me.tsbtImportArticlesFromXml.Size = New System.Drawing.Size(101, 22)
        Me.tsbtImportArticlesFromXml.Text = "XML"
        '
        'tsbtImportArticlesFromExcel
        '
        Me.tsbtImportArticlesFromExcel.Name = "tsbtImportArticlesFromExcel"
        Me.tsbtImportArticlesFromExcel.Size = New System.Drawing.Size(101, 22)
        Me.tsbtImportArticlesFromExcel.Text = "Excel"
        '
        'tsbtExportArticles
        '
        Me.tsbtExportArticles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtExportArticlesCsv, Me.tsbtExportArticlesXml})
        Me.tsbtExportArticles.Image = CType(resources.GetObject("tsbtExportArticles.Image"), System.Drawing.Image)
        Me.tsbtExportArticles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtExportArticles.Name = "tsbtExportArticles"
        Me.tsbtExportArticles.Size = New System.Drawing.Size(78, 47)
        Me.tsbtExportArticles.Text = "Export PLU"
        Me.tsbtExportArticles.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsbtExportArticles.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtExportArticles.Visible = False
        '
        'tsbtExportArticlesCsv
        '
        Me.tsbtExportArticlesCsv.Name = "tsbtExportArticlesCsv"
        Me.tsbtExportArticlesCsv.Size = New System.Drawing.Size(98, 22)
        Me.tsbtExportArticlesCsv.Text = "CSV"
        '
        'tsbtExportArticlesXml
        '
        Me.tsbtExportArticlesXml.Name = "tsbtExportArticlesXml"
        Me.tsbtExportArticlesXml.Size = New System.Drawing.Size(98, 22)
        Me.tsbtExportArticlesXml.Text = "XML"
        '
        'tsSeparatorReadPLu
        '
        Me.tsSeparatorReadPLu.Name = "tsSeparatorReadPLu"
        Me.tsSeparatorReadPLu.Size = New System.Drawing.Size(6, 50)
        Me.tsSeparatorReadPLu.Visible = False
        '
        'tsBtnBatchOperations
        '
        Me.tsBtnBatchOperations.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiBatchPluCode, Me.tsmiBatchPluNumber, Me.tsmiBatchPluLabel})
        Me.tsBtnBatchOperations.Enabled = False
        Me.tsBtnBatchOperations.Image = CType(resources.GetObject("tsBtnBatchOperations.Image"), System.Drawing.Image)
        Me.tsBtnBatchOperations.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnBatchOperations.Name = "tsBtnBatchOperations"
        Me.tsBtnBatchOperations.Size = New System.Drawing.Size(102, 47)
        Me.tsBtnBatchOperations.Text = "Hrom. operacie"
        Me.tsBtnBatchOperations.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsBtnBatchOperations.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnBatchOperations.Visible = False
        '
        'tsmiBatchPluCode
        '
        Me.tsmiBatchPluCode.Name = "tsmiBatchPluCode"
        Me.tsmiBatchPluCode.Size = New System.Drawing.Size(178, 22)
        Me.tsmiBatchPluCode.Text = "Precislovat PLU kod"
        '
        'tsmiBatchPluNumber
        '
        Me.tsmiBatchPluNumber.Name = "tsmiBatchPluNumber"
        Me.tsmiBatchPluNumber.Size = New System.Drawing.Size(178, 22)
        Me.tsmiBatchPluNumber.Text = "Vynulovat PLU čísla"
        Me.tsmiBatchPluNumber.Visible = False
        '
        'tsmiBatchPluLabel
        '
        Me.tsmiBatchPluLabel.Name = "tsmiBatchPluLabel"
        Me.tsmiBatchPluLabel.Size = New System.Drawing.Size(178, 22)
        Me.tsmiBatchPluLabel.Text = "Priradiť etiketu"
        Me.tsmiBatchPluLabel.Visible = False
        '
        'tsSeparatorBatchOper
        '
        Me.tsSeparatorBatchOper.Name = "tsSeparatorBatchOper"
        Me.tsSeparatorBatchOper.Size = New System.Drawing.Size(6, 50)
        Me.tsSeparatorBatchOper.Visible = False
        '
        'tsBtnPrint
        '
        Me.tsBtnPrint.AutoSize = False
        Me.tsBtnPrint.BackgroundImage = CType(resources.GetObject("tsBtnPrint.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnPrint.Image = CType(resources.GetObject("tsBtnPrint.Image"), System.Drawing.Image)
        Me.tsBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnPrint.Name = "tsBtnPrint"
        Me.tsBtnPrint.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnPrint.Text = "Print"
        Me.tsBtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnPrint.Visible = False
        '
        'tsBtnCreateDemoShop
        '
        Me.tsBtnCreateDemoShop.AutoSize = False
        Me.tsBtnCreateDemoShop.BackgroundImage = CType(resources.GetObject("tsBtnCreateDemoShop.BackgroundImage"), System.Drawing.Image)
        Me.tsBtnCreateDemoShop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBtnCreateDemoShop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnCreateDemoShop.Name = "tsBtnCreateDemoShop"
        Me.tsBtnCreateDemoShop.Size = New System.Drawing.Size(50, 48)
        Me.tsBtnCreateDemoShop.Text = "Demo"
        Me.tsBtnCreateDemoShop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsBtnCreateDemoShop.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(50, 47)
        Me.ToolStripButton1.Text = "Test"
        Me.ToolStripButton1.Visible = False
        '
        'panelPackingData
        '
        Me.panelPackingData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelPackingData.Controls.Add(Me.panelPackingDataContent)
        Me.panelPackingData.Location = New System.Drawing.Point(645, 363)
        Me.panelPackingData.Name = "panelPackingData"
        Me.panelPackingData.Size = New System.Drawing.Size(636, 390)
        Me.panelPackingData.TabIndex = 4
        Me.panelPackingData.Visible = False
        '
        'panelPackingDataContent
        '
        Me.panelPackingDataContent.Controls.Add(Me.gbPackagingDate)
        Me.panelPackingDataContent.Controls.Add(Me.gbDateAndTime)
        Me.panelPackingDataContent.Location = New System.Drawing.Point(15, 19)
        Me.panelPackingDataContent.Name = "panelPackingDataContent"
        Me.panelPackingDataContent.Size = New System.Drawing.Size(547, 325)
        Me.panelPackingDataContent.TabIndex = 0
        '
        'gbPackagingDate
        '
        Me.gbPackagingDate.Controls.Add(Me.btnSetPackagingDate)
        Me.gbPackagingDate.Controls.Add(Me.gbDate2)
        Me.gbPackagingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbPackagingDate.ForeColor = System.Drawing.Color.Black
        Me.gbPackagingDate.Location = New System.Drawing.Point(307, 3)
        Me.gbPackagingDate.Name = "gbPackagingDate"
        Me.gbPackagingDate.Size = New System.Drawing.Size(235, 315)
        Me.gbPackagingDate.TabIndex = 1
        Me.gbPackagingDate.TabStop = False
        Me.gbPackagingDate.Text = "Packaging Date"
        '
        'btnSetPackagingDate
        '
        Me.btnSetPackagingDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetPackagingDate.ForeColor = System.Drawing.Color.Black
        Me.btnSetPackagingDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetPackagingDate.Location = New System.Drawing.Point(151, 286)
        Me.btnSetPackagingDate.Name = "btnSetPackagingDate"
        Me.btnSetPackagingDate.Size = New System.Drawing.Size(75, 23)
        Me.btnSetPackagingDate.TabIndex = 6
        Me.btnSetPackagingDate.Text = "&Odoslať"
        Me.btnSetPackagingDate.UseVisualStyleBackColor = False
        '
        'gbDate2
        '
        Me.gbDate2.Controls.Add(Me.mcPackagingDate)
        Me.gbDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDate2.ForeColor = System.Drawing.Color.Black
        Me.gbDate2.Location = New System.Drawing.Point(9, 19)
        Me.gbDate2.Name = "gbDate2"
        Me.gbDate2.Size = New System.Drawing.Size(217, 199)
        Me.gbDate2.TabIndex = 5
        Me.gbDate2.TabStop = False
        Me.gbDate2.Text = "Date"
        '
        'mcPackagingDate
        '
        Me.mcPackagingDate.Location = New System.Drawing.Point(12, 17)
        Me.mcPackagingDate.MaxSelectionCount = 1
        Me.mcPackagingDate.Name = "mcPackagingDate"
        Me.mcPackagingDate.TabIndex = 0
        '
        'gbDateAndTime
        '
        Me.gbDateAndTime.Controls.Add(Me.btnSetDateTime)
        Me.gbDateAndTime.Controls.Add(Me.gbDate1)
        Me.gbDateAndTime.Controls.Add(Me.gbTime)
        Me.gbDateAndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDateAndTime.ForeColor = System.Drawing.Color.Black
        Me.gbDateAndTime.Location = New System.Drawing.Point(3, 3)
        Me.gbDateAndTime.Name = "gbDateAndTime"
        Me.gbDateAndTime.Size = New System.Drawing.Size(235, 315)
        Me.gbDateAndTime.TabIndex = 0
        Me.gbDateAndTime.TabStop = False
        Me.gbDateAndTime.Text = "Date And Time"
        '
        'btnSetDateTime
        '
        Me.btnSetDateTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetDateTime.ForeColor = System.Drawing.Color.Black
        Me.btnSetDateTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetDateTime.Location = New System.Drawing.Point(151, 286)
        Me.btnSetDateTime.Name = "btnSetDateTime"
        Me.btnSetDateTime.Size = New System.Drawing.Size(75, 23)
        Me.btnSetDateTime.TabIndex = 6
        Me.btnSetDateTime.Text = "&Odoslať"
        Me.btnSetDateTime.UseVisualStyleBackColor = False
        '
        'gbDate1
        '
        Me.gbDate1.Controls.Add(Me.mcDate)
        Me.gbDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbDate1.ForeColor = System.Drawing.Color.Black
        Me.gbDate1.Location = New System.Drawing.Point(9, 19)
        Me.gbDate1.Name = "gbDate1"
        Me.gbDate1.Size = New System.Drawing.Size(217, 199)
        Me.gbDate1.TabIndex = 5
        Me.gbDate1.TabStop = False
        Me.gbDate1.Text = "Date"
        '
        'mcDate
        '
        Me.mcDate.Location = New System.Drawing.Point(12, 17)
        Me.mcDate.MaxSelectionCount = 1
        Me.mcDate.Name = "mcDate"
        Me.mcDate.TabIndex = 0
        '
        'gbTime
        '
        Me.gbTime.Controls.Add(Me.lblMinute)
        Me.gbTime.Controls.Add(Me.nudMinute)
        Me.gbTime.Controls.Add(Me.lblHour)
        Me.gbTime.Controls.Add(Me.nudHour)
        Me.gbTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbTime.ForeColor = System.Drawing.Color.Black
        Me.gbTime.Location = New System.Drawing.Point(9, 220)
        Me.gbTime.Name = "gbTime"
        Me.gbTime.Size = New System.Drawing.Size(217, 57)
        Me.gbTime.TabIndex = 4
        Me.gbTime.TabStop = False
        Me.gbTime.Text = "Time"
        '
        'lblMinute
        '
        Me.lblMinute.AutoSize = True
        Me.lblMinute.Location = New System.Drawing.Point(95, 14)
        Me.lblMinute.Name = "lblMinute"
        Me.lblMinute.Size = New System.Drawing.Size(45, 13)
        Me.lblMinute.TabIndex = 5
        Me.lblMinute.Text = "Minute"
        '
        'nudMinute
        '
        Me.nudMinute.Location = New System.Drawing.Point(98, 31)
        Me.nudMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMinute.Name = "nudMinute"
        Me.nudMinute.Size = New System.Drawing.Size(68, 20)
        Me.nudMinute.TabIndex = 3
        '
        'lblHour
        '
        Me.lblHour.AutoSize = True
        Me.lblHour.Location = New System.Drawing.Point(16, 14)
        Me.lblHour.Name = "lblHour"
        Me.lblHour.Size = New System.Drawing.Size(34, 13)
        Me.lblHour.TabIndex = 1
        Me.lblHour.Text = "Hour"
        '
        'nudHour
        '
        Me.nudHour.Location = New System.Drawing.Point(16, 31)
        Me.nudHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHour.Name = "nudHour"
        Me.nudHour.Size = New System.Drawing.Size(76, 20)
        Me.nudHour.TabIndex = 2
        '
        'panelDirectKeysEuroscale
        '
        Me.panelDirectKeysEuroscale.BackColor = System.Drawing.Color.Gainsboro
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel44)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel45)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel46)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel47)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel48)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel49)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel50)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel37)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel38)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel39)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel40)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel41)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel42)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel43)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel30)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel31)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel32)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel33)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel34)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel35)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel36)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel23)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel24)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel25)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel26)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel27)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel28)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel29)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel16)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel17)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel18)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel19)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel20)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel21)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel22)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel9)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel8)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel10)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel7)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel11)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel6)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel12)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel5)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel13)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel4)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel14)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel3)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel15)
        Me.panelDirectKeysEuroscale.Controls.Add(Me.Panel1)
        Me.panelDirectKeysEuroscale.Location = New System.Drawing.Point(678, 295)
        Me.panelDirectKeysEuroscale.Name = "panelDirectKeysEuroscale"
        Me.panelDirectKeysEuroscale.Size = New System.Drawing.Size(680, 412)
        Me.panelDirectKeysEuroscale.TabIndex = 5
        Me.panelDirectKeysEuroscale.Visible = False
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel44.Location = New System.Drawing.Point(505, 354)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(50, 50)
        Me.Panel44.TabIndex = 48
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel45.Location = New System.Drawing.Point(449, 354)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(50, 50)
        Me.Panel45.TabIndex = 47
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel46.Location = New System.Drawing.Point(393, 354)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(50, 50)
        Me.Panel46.TabIndex = 46
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel47.Location = New System.Drawing.Point(337, 354)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(50, 50)
        Me.Panel47.TabIndex = 45
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel48.Location = New System.Drawing.Point(281, 354)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(50, 50)
        Me.Panel48.TabIndex = 44
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel49.Location = New System.Drawing.Point(225, 354)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(50, 50)
        Me.Panel49.TabIndex = 43
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel50.Location = New System.Drawing.Point(169, 354)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(50, 50)
        Me.Panel50.TabIndex = 42
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel37.Location = New System.Drawing.Point(505, 298)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(50, 50)
        Me.Panel37.TabIndex = 41
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel38.Location = New System.Drawing.Point(449, 298)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(50, 50)
        Me.Panel38.TabIndex = 40
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel39.Location = New System.Drawing.Point(393, 298)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(50, 50)
        Me.Panel39.TabIndex = 39
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel40.Location = New System.Drawing.Point(337, 298)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(50, 50)
        Me.Panel40.TabIndex = 38
        '
        'Panel41
        '
        Me.Panel41.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel41.Location = New System.Drawing.Point(281, 298)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(50, 50)
        Me.Panel41.TabIndex = 37
        '
        'Panel42
        '
        Me.Panel42.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel42.Location = New System.Drawing.Point(225, 298)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(50, 50)
        Me.Panel42.TabIndex = 36
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel43.Location = New System.Drawing.Point(169, 298)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(50, 50)
        Me.Panel43.TabIndex = 35
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel30.Location = New System.Drawing.Point(505, 242)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(50, 50)
        Me.Panel30.TabIndex = 34
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel31.Location = New System.Drawing.Point(449, 242)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(50, 50)
        Me.Panel31.TabIndex = 33
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel32.Location = New System.Drawing.Point(393, 242)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(50, 50)
        Me.Panel32.TabIndex = 32
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel33.Location = New System.Drawing.Point(337, 242)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(50, 50)
        Me.Panel33.TabIndex = 31
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel34.Location = New System.Drawing.Point(281, 242)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(50, 50)
        Me.Panel34.TabIndex = 30
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel35.Location = New System.Drawing.Point(225, 242)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(50, 50)
        Me.Panel35.TabIndex = 29
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel36.Location = New System.Drawing.Point(169, 242)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(50, 50)
        Me.Panel36.TabIndex = 28
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel23.Location = New System.Drawing.Point(505, 186)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(50, 50)
        Me.Panel23.TabIndex = 27
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel24.Location = New System.Drawing.Point(449, 186)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(50, 50)
        Me.Panel24.TabIndex = 26
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel25.Location = New System.Drawing.Point(393, 186)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(50, 50)
        Me.Panel25.TabIndex = 25
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel26.Location = New System.Drawing.Point(337, 186)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(50, 50)
        Me.Panel26.TabIndex = 24
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel27.Location = New System.Drawing.Point(281, 186)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(50, 50)
        Me.Panel27.TabIndex = 23
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel28.Location = New System.Drawing.Point(225, 186)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(50, 50)
        Me.Panel28.TabIndex = 22
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel29.Location = New System.Drawing.Point(169, 186)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(50, 50)
        Me.Panel29.TabIndex = 21
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel16.Location = New System.Drawing.Point(505, 130)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(50, 50)
        Me.Panel16.TabIndex = 20
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel17.Location = New System.Drawing.Point(449, 130)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(50, 50)
        Me.Panel17.TabIndex = 19
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel18.Location = New System.Drawing.Point(393, 130)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(50, 50)
        Me.Panel18.TabIndex = 18
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel19.Location = New System.Drawing.Point(337, 130)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(50, 50)
        Me.Panel19.TabIndex = 17
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel20.Location = New System.Drawing.Point(281, 130)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(50, 50)
        Me.Panel20.TabIndex = 16
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel21.Location = New System.Drawing.Point(225, 130)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(50, 50)
        Me.Panel21.TabIndex = 15
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel22.Location = New System.Drawing.Point(169, 130)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(50, 50)
        Me.Panel22.TabIndex = 14
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel9.Location = New System.Drawing.Point(505, 74)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(50, 50)
        Me.Panel9.TabIndex = 13
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel8.Location = New System.Drawing.Point(505, 18)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(50, 50)
        Me.Panel8.TabIndex = 6
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel10.Location = New System.Drawing.Point(449, 74)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(50, 50)
        Me.Panel10.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel7.Location = New System.Drawing.Point(449, 18)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(50, 50)
        Me.Panel7.TabIndex = 5
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel11.Location = New System.Drawing.Point(393, 74)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(50, 50)
        Me.Panel11.TabIndex = 11
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel6.Location = New System.Drawing.Point(393, 18)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(50, 50)
        Me.Panel6.TabIndex = 4
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel12.Location = New System.Drawing.Point(337, 74)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(50, 50)
        Me.Panel12.TabIndex = 10
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel5.Location = New System.Drawing.Point(337, 18)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(50, 50)
        Me.Panel5.TabIndex = 3
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel13.Location = New System.Drawing.Point(281, 74)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(50, 50)
        Me.Panel13.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel4.Location = New System.Drawing.Point(281, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(50, 50)
        Me.Panel4.TabIndex = 2
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel14.Location = New System.Drawing.Point(225, 74)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(50, 50)
        Me.Panel14.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel3.Location = New System.Drawing.Point(225, 18)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(50, 50)
        Me.Panel3.TabIndex = 1
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel15.Location = New System.Drawing.Point(169, 74)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(50, 50)
        Me.Panel15.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel1.Location = New System.Drawing.Point(169, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(50, 50)
        Me.Panel1.TabIndex = 0
        '
        'panelTickets
        '
        Me.panelTickets.Controls.Add(Me.panelLastTickets)
        Me.panelTickets.Controls.Add(Me.tsTicketsHandling)
        Me.panelTickets.Controls.Add(Me.tsTicketsData)
        Me.panelTickets.Location = New System.Drawing.Point(658, 41)
        Me.panelTickets.Name = "panelTickets"
        Me.panelTickets.Size = New System.Drawing.Size(1481, 328)
        Me.panelTickets.TabIndex = 8
        '
        'panelLastTickets
        '
        Me.panelLastTickets.Controls.Add(Me.lvPdaTickets)
        Me.panelLastTickets.Controls.Add(Me.lvLastTickets)
        Me.panelLastTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLastTickets.Location = New System.Drawing.Point(0, 100)
        Me.panelLastTickets.Name = "panelLastTickets"
        Me.panelLastTickets.Size = New System.Drawing.Size(1481, 228)
        Me.panelLastTickets.TabIndex = 2
        '
        'lvPdaTickets
        '
        Me.lvPdaTickets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvPdaTickets.HideSelection = False
        Me.lvPdaTickets.Location = New System.Drawing.Point(39, 39)
        Me.lvPdaTickets.Name = "lvPdaTickets"
        Me.lvPdaTickets.Size = New System.Drawing.Size(1188, 117)
        Me.lvPdaTickets.TabIndex = 1
        Me.lvPdaTickets.UseCompatibleStateImageBehavior = False
        Me.lvPdaTickets.Visible = False
        '
        'lvLastTickets
        '
        Me.lvLastTickets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLastTickets.HideSelection = False
        Me.lvLastTickets.Location = New System.Drawing.Point(293, 111)
        Me.lvLastTickets.Name = "lvLastTickets"
        Me.lvLastTickets.Size = New System.Drawing.Size(1188, 117)
        Me.lvLastTickets.TabIndex = 0
        Me.lvLastTickets.UseCompatibleStateImageBehavior = False
        Me.lvLastTickets.Visible = False
        '
        'panelDirectKeysPelravio
        '
        Me.panelDirectKeysPelravio.BackColor = System.Drawing.Color.DimGray
        Me.panelDirectKeysPelravio.Controls.Add(Me.panelKeyboardPelravioWorkplace)
        Me.panelDirectKeysPelravio.Controls.Add(Me.lvArticlesDirectKeys)
        Me.panelDirectKeysPelravio.Location = New System.Drawing.Point(75, 136)
        Me.panelDirectKeysPelravio.Name = "panelDirectKeysPelravio"
        Me.panelDirectKeysPelravio.Padding = New System.Windows.Forms.Padding(5)
        Me.panelDirectKeysPelravio.Size = New System.Drawing.Size(596, 347)
        Me.panelDirectKeysPelravio.TabIndex = 7
        Me.panelDirectKeysPelravio.Visible = False
        '
        'panelKeyboardPelravioWorkplace
        '
        Me.panelKeyboardPelravioWorkplace.Controls.Add(Me.panelKeyboardPelravio)
        Me.panelKeyboardPelravioWorkplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelKeyboardPelravioWorkplace.Location = New System.Drawing.Point(255, 5)
        Me.panelKeyboardPelravioWorkplace.Name = "panelKeyboardPelravioWorkplace"
        Me.panelKeyboardPelravioWorkplace.Size = New System.Drawing.Size(336, 337)
        Me.panelKeyboardPelravioWorkplace.TabIndex = 42
        '
        'panelKeyboardPelravio
        '
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel52)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel53)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel54)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel55)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel56)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel57)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel58)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel59)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel60)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel61)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel62)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel63)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel64)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel65)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel66)
        Me.panelKeyboardPelravio.Controls.Add(Me.Panel68)
        Me.panelKeyboardPelravio.Location = New System.Drawing.Point(11, 13)
        Me.panelKeyboardPelravio.Name = "panelKeyboardPelravio"
        Me.panelKeyboardPelravio.Size = New System.Drawing.Size(325, 324)
        Me.panelKeyboardPelravio.TabIndex = 0
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel52.Controls.Add(Me.panelPelravioKey16)
        Me.Panel52.Controls.Add(Me.panelPelravioKey32)
        Me.Panel52.Location = New System.Drawing.Point(246, 245)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel52.Size = New System.Drawing.Size(76, 76)
        Me.Panel52.TabIndex = 56
        '
        'panelPelravioKey16
        '
        Me.panelPelravioKey16.AllowDrop = True
        Me.panelPelravioKey16.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey16.Controls.Add(Me.lblPelravioKey16)
        Me.panelPelravioKey16.Controls.Add(Me.Label33)
        Me.panelPelravioKey16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey16.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey16.Name = "panelPelravioKey16"
        Me.panelPelravioKey16.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey16.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey16.TabIndex = 3
        '
        'lblPelravioKey16
        '
        Me.lblPelravioKey16.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey16.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey16.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey16.Name = "lblPelravioKey16"
        Me.lblPelravioKey16.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey16.TabIndex = 3
        Me.lblPelravioKey16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(51, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(21, 36)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "16"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey32
        '
        Me.panelPelravioKey32.AllowDrop = True
        Me.panelPelravioKey32.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey32.Controls.Add(Me.lblPelravioKey32)
        Me.panelPelravioKey32.Controls.Add(Me.Label17)
        Me.panelPelravioKey32.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey32.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey32.Name = "panelPelravioKey32"
        Me.panelPelravioKey32.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey32.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey32.TabIndex = 2
        '
        'lblPelravioKey32
        '
        Me.lblPelravioKey32.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey32.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey32.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey32.Name = "lblPelravioKey32"
        Me.lblPelravioKey32.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey32.TabIndex = 2
        Me.lblPelravioKey32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Location = New System.Drawing.Point(51, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 36)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "32"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel53.Controls.Add(Me.panelPelravioKey15)
        Me.Panel53.Controls.Add(Me.panelPelravioKey31)
        Me.Panel53.Location = New System.Drawing.Point(165, 245)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel53.Size = New System.Drawing.Size(76, 76)
        Me.Panel53.TabIndex = 55
        '
        'panelPelravioKey15
        '
        Me.panelPelravioKey15.AllowDrop = True
        Me.panelPelravioKey15.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey15.Controls.Add(Me.lblPelravioKey15)
        Me.panelPelravioKey15.Controls.Add(Me.Label32)
        Me.panelPelravioKey15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey15.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey15.Name = "panelPelravioKey15"
        Me.panelPelravioKey15.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey15.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey15.TabIndex = 3
        '
        'lblPelravioKey15
        '
        Me.lblPelravioKey15.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey15.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey15.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey15.Name = "lblPelravioKey15"
        Me.lblPelravioKey15.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey15.TabIndex = 3
        Me.lblPelravioKey15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(51, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 36)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "15"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey31
        '
        Me.panelPelravioKey31.AllowDrop = True
        Me.panelPelravioKey31.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey31.Controls.Add(Me.lblPelravioKey31)
        Me.panelPelravioKey31.Controls.Add(Me.Label16)
        Me.panelPelravioKey31.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey31.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey31.Name = "panelPelravioKey31"
        Me.panelPelravioKey31.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey31.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey31.TabIndex = 2
        '
        'lblPelravioKey31
        '
        Me.lblPelravioKey31.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey31.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey31.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey31.Name = "lblPelravioKey31"
        Me.lblPelravioKey31.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey31.TabIndex = 2
        Me.lblPelravioKey31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Location = New System.Drawing.Point(51, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 36)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "31"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel54.Controls.Add(Me.panelPelravioKey14)
        Me.Panel54.Controls.Add(Me.panelPelravioKey30)
        Me.Panel54.Location = New System.Drawing.Point(84, 245)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel54.Size = New System.Drawing.Size(76, 76)
        Me.Panel54.TabIndex = 54
        '
        'panelPelravioKey14
        '
        Me.panelPelravioKey14.AllowDrop = True
        Me.panelPelravioKey14.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey14.Controls.Add(Me.lblPelravioKey14)
        Me.panelPelravioKey14.Controls.Add(Me.Label31)
        Me.panelPelravioKey14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey14.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey14.Name = "panelPelravioKey14"
        Me.panelPelravioKey14.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey14.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey14.TabIndex = 3
        '
        'lblPelravioKey14
        '
        Me.lblPelravioKey14.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey14.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey14.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey14.Name = "lblPelravioKey14"
        Me.lblPelravioKey14.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey14.TabIndex = 3
        Me.lblPelravioKey14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(51, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 36)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "14"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey30
        '
        Me.panelPelravioKey30.AllowDrop = True
        Me.panelPelravioKey30.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey30.Controls.Add(Me.lblPelravioKey30)
        Me.panelPelravioKey30.Controls.Add(Me.Label15)
        Me.panelPelravioKey30.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey30.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey30.Name = "panelPelravioKey30"
        Me.panelPelravioKey30.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey30.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey30.TabIndex = 2
        '
        'lblPelravioKey30
        '
        Me.lblPelravioKey30.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey30.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey30.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey30.Name = "lblPelravioKey30"
        Me.lblPelravioKey30.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey30.TabIndex = 2
        Me.lblPelravioKey30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Location = New System.Drawing.Point(51, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 36)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "30"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel55
        '
        Me.Panel55.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel55.Controls.Add(Me.panelPelravioKey13)
        Me.Panel55.Controls.Add(Me.panelPelravioKey29)
        Me.Panel55.Location = New System.Drawing.Point(3, 245)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel55.Size = New System.Drawing.Size(76, 76)
        Me.Panel55.TabIndex = 53
        '
        'panelPelravioKey13
        '
        Me.panelPelravioKey13.AllowDrop = True
        Me.panelPelravioKey13.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey13.Controls.Add(Me.lblPelravioKey13)
        Me.panelPelravioKey13.Controls.Add(Me.Label30)
        Me.panelPelravioKey13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey13.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey13.Name = "panelPelravioKey13"
    End Sub
End Class
