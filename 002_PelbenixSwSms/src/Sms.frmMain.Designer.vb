Imports System.Windows.Forms
Imports System.ComponentModel

Imports Microsoft.VisualBasic

Partial Public Class frmMain

        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart7()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
            Me.cmsiScalesFamilyAddFamily.Text = "Family"
            Me.cmsiScalesFamilyEdit.Image = CType(resources.GetObject("cmsiScalesFamilyEdit.Image"), System.Drawing.Image)
            Me.cmsiScalesFamilyEdit.Name = "cmsiScalesFamilyEdit"
            Me.cmsiScalesFamilyEdit.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilyEdit.Text = "Edit"
            Me.cmsiScalesFamilyDelete.Image = CType(resources.GetObject("cmsiScalesFamilyDelete.Image"), System.Drawing.Image)
            Me.cmsiScalesFamilyDelete.Name = "cmsiScalesFamilyDelete"
            Me.cmsiScalesFamilyDelete.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilyDelete.Tag = "<FAM><DEL>"
            Me.cmsiScalesFamilyDelete.Text = "Delete"
            Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
            Me.ToolStripSeparator27.Size = New System.Drawing.Size(112, 6)
            Me.cmsiScalesFamilySend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsScalesFamilySendAll, Me.cmsiScalesFamilySendSelected, Me.cmsiScalesFamilySendModified})
            Me.cmsiScalesFamilySend.Image = CType(resources.GetObject("cmsiScalesFamilySend.Image"), System.Drawing.Image)
            Me.cmsiScalesFamilySend.Name = "cmsiScalesFamilySend"
            Me.cmsiScalesFamilySend.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilySend.Tag = "<SPL><SND>"
            Me.cmsiScalesFamilySend.Text = "Send"
            Me.cmsiScalesFamilySend.Visible = False
            Me.cmsScalesFamilySendAll.Name = "cmsScalesFamilySendAll"
            Me.cmsScalesFamilySendAll.Size = New System.Drawing.Size(122, 22)
            Me.cmsScalesFamilySendAll.Tag = "<SPL><SND><ALL>"
            Me.cmsScalesFamilySendAll.Text = "All"
            Me.cmsiScalesFamilySendSelected.Name = "cmsiScalesFamilySendSelected"
            Me.cmsiScalesFamilySendSelected.Size = New System.Drawing.Size(122, 22)
            Me.cmsiScalesFamilySendSelected.Tag = "<SPL><SND><SEL>"
            Me.cmsiScalesFamilySendSelected.Text = "Selected"
            Me.cmsiScalesFamilySendModified.Name = "cmsiScalesFamilySendModified"
            Me.cmsiScalesFamilySendModified.Size = New System.Drawing.Size(122, 22)
            Me.cmsiScalesFamilySendModified.Tag = "<SPL><SND><MOD>"
            Me.cmsiScalesFamilySendModified.Text = "Modified"
            Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
            Me.ToolStripSeparator28.Size = New System.Drawing.Size(112, 6)
            Me.ToolStripSeparator28.Visible = False
            Me.cmsiScalesFamilyCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScalesFamilyCopyAll, Me.cmsiScalesFamilyCopySelected})
            Me.cmsiScalesFamilyCopy.Image = CType(resources.GetObject("cmsiScalesFamilyCopy.Image"), System.Drawing.Image)
            Me.cmsiScalesFamilyCopy.Name = "cmsiScalesFamilyCopy"
            Me.cmsiScalesFamilyCopy.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilyCopy.Tag = "<SPL><CPY>"
            Me.cmsiScalesFamilyCopy.Text = "Copy"
            Me.cmsiScalesFamilyCopyAll.Name = "cmsiScalesFamilyCopyAll"
            Me.cmsiScalesFamilyCopyAll.Size = New System.Drawing.Size(179, 22)
            Me.cmsiScalesFamilyCopyAll.Tag = "<SPL><CPY><OBJ>"
            Me.cmsiScalesFamilyCopyAll.Text = "Family with PLU"
            Me.cmsiScalesFamilyCopySelected.Name = "cmsiScalesFamilyCopySelected"
            Me.cmsiScalesFamilyCopySelected.Size = New System.Drawing.Size(179, 22)
            Me.cmsiScalesFamilyCopySelected.Tag = "<SPL><CPY><STR>"
            Me.cmsiScalesFamilyCopySelected.Text = "Family Without PLU"
            Me.cmsiScalesFamilyPaste.Image = CType(resources.GetObject("cmsiScalesFamilyPaste.Image"), System.Drawing.Image)
            Me.cmsiScalesFamilyPaste.Name = "cmsiScalesFamilyPaste"
            Me.cmsiScalesFamilyPaste.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilyPaste.Tag = "<SPL><PST>"
            Me.cmsiScalesFamilyPaste.Text = "Paste"
            Me.cmsiScalesFamilyShare.Name = "cmsiScalesFamilyShare"
            Me.cmsiScalesFamilyShare.Size = New System.Drawing.Size(115, 30)
            Me.cmsiScalesFamilyShare.Tag = "<SPL><SHA>"
            Me.cmsiScalesFamilyShare.Text = "Share"
            Me.cmsiScalesFamilyShare.Visible = False
            Me.cmsCommonItems.ImageScalingSize = New System.Drawing.Size(24, 24)
            Me.cmsCommonItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiCommonItemsAdd, Me.cmsiCommonItemsEdit, Me.ToolStripSeparator30, Me.cmsiCommonItemsCopy, Me.cmsiCommonItemsPaste, Me.cmsiCommonItemsShare})
            Me.cmsCommonItems.Name = "cmsLvContent"
            Me.cmsCommonItems.Size = New System.Drawing.Size(112, 160)
            Me.cmsiCommonItemsAdd.Image = CType(resources.GetObject("cmsiCommonItemsAdd.Image"), System.Drawing.Image)
            Me.cmsiCommonItemsAdd.Name = "cmsiCommonItemsAdd"
            Me.cmsiCommonItemsAdd.Size = New System.Drawing.Size(111, 30)
            Me.cmsiCommonItemsAdd.Text = "Add"
            Me.cmsiCommonItemsEdit.Image = CType(resources.GetObject("cmsiCommonItemsEdit.Image"), System.Drawing.Image)
            Me.cmsiCommonItemsEdit.Name = "cmsiCommonItemsEdit"
            Me.cmsiCommonItemsEdit.Size = New System.Drawing.Size(111, 30)
            Me.cmsiCommonItemsEdit.Text = "Edit"
            Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
            Me.ToolStripSeparator30.Size = New System.Drawing.Size(108, 6)
            Me.ToolStripSeparator30.Visible = False
            Me.cmsiCommonItemsCopy.Image = CType(resources.GetObject("cmsiCommonItemsCopy.Image"), System.Drawing.Image)
            Me.cmsiCommonItemsCopy.Name = "cmsiCommonItemsCopy"
            Me.cmsiCommonItemsCopy.Size = New System.Drawing.Size(111, 30)
            Me.cmsiCommonItemsCopy.Tag = "<SIT><CPY>"
            Me.cmsiCommonItemsCopy.Text = "Copy"
            Me.cmsiCommonItemsPaste.Image = CType(resources.GetObject("cmsiCommonItemsPaste.Image"), System.Drawing.Image)
            Me.cmsiCommonItemsPaste.Name = "cmsiCommonItemsPaste"
            Me.cmsiCommonItemsPaste.Size = New System.Drawing.Size(111, 30)
            Me.cmsiCommonItemsPaste.Tag = ">"
            Me.cmsiCommonItemsPaste.Text = "Paste"
            Me.cmsiCommonItemsShare.Name = "cmsiCommonItemsShare"
            Me.cmsiCommonItemsShare.Size = New System.Drawing.Size(111, 30)
            Me.cmsiCommonItemsShare.Text = "Share"
            Me.cmsiCommonItemsShare.Visible = False
            Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
            Me.ToolStripSeparator31.Size = New System.Drawing.Size(108, 6)
            Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
            Me.ToolStripSeparator32.Size = New System.Drawing.Size(108, 6)
            Me.cmsiScaleCustomersShare.Name = "cmsiScaleCustomersShare"
            Me.cmsiScaleCustomersShare.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleCustomersShare.Tag = "<SPL><SHA>"
            Me.cmsiScaleCustomersShare.Text = "Share"
            Me.cmsiScaleCustomersShare.Visible = False
            Me.cmsScaleCustomers.ImageScalingSize = New System.Drawing.Size(24, 24)
            Me.cmsScaleCustomers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleCustomersAdd, Me.ToolStripSeparator31, Me.cmsiScaleCustomersSend, Me.ToolStripSeparator32, Me.cmsiScaleCustomersCopy, Me.cmsiScaleCustomersPaste, Me.cmsiScaleCustomersShare})
            Me.cmsScaleCustomers.Name = "cmsScalePLU"
            Me.cmsScaleCustomers.Size = New System.Drawing.Size(112, 166)
            Me.cmsiScaleCustomersAdd.Image = CType(resources.GetObject("cmsiScaleCustomersAdd.Image"), System.Drawing.Image)
            Me.cmsiScaleCustomersAdd.Name = "cmsiScaleCustomersAdd"
            Me.cmsiScaleCustomersAdd.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleCustomersAdd.Tag = "<SPL><ADD>"
            Me.cmsiScaleCustomersAdd.Text = "Add"
            Me.cmsiScaleCustomersSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleCustomersSendAll, Me.cmsiScaleCustomersSendSel, Me.cmsiScaleCustomersSendMod})
            Me.cmsiScaleCustomersSend.Image = CType(resources.GetObject("cmsiScaleCustomersSend.Image"), System.Drawing.Image)
            Me.cmsiScaleCustomersSend.Name = "cmsiScaleCustomersSend"
            Me.cmsiScaleCustomersSend.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleCustomersSend.Tag = "<SPL><SND>"
            Me.cmsiScaleCustomersSend.Text = "Send"
            Me.cmsiScaleCustomersSendAll.Name = "cmsiScaleCustomersSendAll"
            Me.cmsiScaleCustomersSendAll.Size = New System.Drawing.Size(122, 22)
            Me.cmsiScaleCustomersSendAll.Tag = "<SPL><SND><ALL>"
            Me.cmsiScaleCustomersSendAll.Text = "All"
            Me.cmsiScaleCustomersSendSel.Name = "cmsiScaleCustomersSendSel"
            Me.cmsiScaleCustomersSendSel.Size = New System.Drawing.Size(122, 22)
            Me.cmsiScaleCustomersSendSel.Tag = "<SPL><SND><SEL>"
            Me.cmsiScaleCustomersSendSel.Text = "Selected"
            Me.cmsiScaleCustomersSendSel.Visible = False
            Me.cmsiScaleCustomersSendMod.Name = "cmsiScaleCustomersSendMod"
            Me.cmsiScaleCustomersSendMod.Size = New System.Drawing.Size(122, 22)
            Me.cmsiScaleCustomersSendMod.Tag = "<SPL><SND><MOD>"
            Me.cmsiScaleCustomersSendMod.Text = "Modified"
            Me.cmsiScaleCustomersSendMod.Visible = False
            Me.cmsiScaleCustomersCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleCustomersCopyAll, Me.cmsiScaleCustomersCopySel})
            Me.cmsiScaleCustomersCopy.Image = CType(resources.GetObject("cmsiScaleCustomersCopy.Image"), System.Drawing.Image)
            Me.cmsiScaleCustomersCopy.Name = "cmsiScaleCustomersCopy"
            Me.cmsiScaleCustomersCopy.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleCustomersCopy.Tag = "<SPL><CPY>"
            Me.cmsiScaleCustomersCopy.Text = "Copy"
            Me.cmsiScaleCustomersCopyAll.Name = "cmsiScaleCustomersCopyAll"
            Me.cmsiScaleCustomersCopyAll.Size = New System.Drawing.Size(118, 22)
            Me.cmsiScaleCustomersCopyAll.Tag = "<SCU><CPY><ALL>"
            Me.cmsiScaleCustomersCopyAll.Text = "All"
            Me.cmsiScaleCustomersCopySel.Name = "cmsiScaleCustomersCopySel"
            Me.cmsiScaleCustomersCopySel.Size = New System.Drawing.Size(118, 22)
            Me.cmsiScaleCustomersCopySel.Tag = "<SCU><CPY><SEL>"
            Me.cmsiScaleCustomersCopySel.Text = "Selected"
            Me.cmsiScaleCustomersCopySel.Visible = False
            Me.cmsiScaleCustomersPaste.Image = CType(resources.GetObject("cmsiScaleCustomersPaste.Image"), System.Drawing.Image)
            Me.cmsiScaleCustomersPaste.Name = "cmsiScaleCustomersPaste"
            Me.cmsiScaleCustomersPaste.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleCustomersPaste.Tag = "<SPL><PST>"
            Me.cmsiScaleCustomersPaste.Text = "Paste"
            Me.cmsScaleLabels.ImageScalingSize = New System.Drawing.Size(24, 24)
            Me.cmsScaleLabels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleLabelsAdd, Me.ToolStripSeparator29, Me.cmsiScaleLabelsSend, Me.ToolStripSeparator33, Me.cmsiScaleLabelsCopy, Me.cmsiScaleLabelsPaste, Me.ToolStripMenuItem12})
            Me.cmsScaleLabels.Name = "cmsScalePLU"
            Me.cmsScaleLabels.Size = New System.Drawing.Size(112, 166)
            Me.cmsiScaleLabelsAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiScaleLabelsAddOne, Me.cmsiScaleLabelsAddDefaults})
            Me.cmsiScaleLabelsAdd.Image = CType(resources.GetObject("cmsiScaleLabelsAdd.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsAdd.Name = "cmsiScaleLabelsAdd"
            Me.cmsiScaleLabelsAdd.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleLabelsAdd.Tag = "<SPL><ADD>"
            Me.cmsiScaleLabelsAdd.Text = "Add"
            Me.cmsiScaleLabelsAddOne.Image = CType(resources.GetObject("cmsiScaleLabelsAddOne.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsAddOne.Name = "cmsiScaleLabelsAddOne"
            Me.cmsiScaleLabelsAddOne.Size = New System.Drawing.Size(151, 22)
            Me.cmsiScaleLabelsAddOne.Text = "Novú etiketu"
            Me.cmsiScaleLabelsAddDefaults.Image = CType(resources.GetObject("cmsiScaleLabelsAddDefaults.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsAddDefaults.Name = "cmsiScaleLabelsAddDefaults"
            Me.cmsiScaleLabelsAddDefaults.Size = New System.Drawing.Size(151, 22)
            Me.cmsiScaleLabelsAddDefaults.Text = "Základnú sadu"
            Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
            Me.ToolStripSeparator29.Size = New System.Drawing.Size(108, 6)
            Me.ToolStripSeparator29.Visible = False
            Me.cmsiScaleLabelsSend.Image = CType(resources.GetObject("cmsiScaleLabelsSend.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsSend.Name = "cmsiScaleLabelsSend"
            Me.cmsiScaleLabelsSend.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleLabelsSend.Tag = "<SPL><SND>"
            Me.cmsiScaleLabelsSend.Text = "Send"
            Me.cmsiScaleLabelsSend.Visible = False
            Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
            Me.ToolStripSeparator33.Size = New System.Drawing.Size(108, 6)
            Me.ToolStripSeparator33.Visible = False
            Me.cmsiScaleLabelsCopy.Image = CType(resources.GetObject("cmsiScaleLabelsCopy.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsCopy.Name = "cmsiScaleLabelsCopy"
            Me.cmsiScaleLabelsCopy.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleLabelsCopy.Tag = "<SPL><CPY>"
            Me.cmsiScaleLabelsCopy.Text = "Copy"
            Me.cmsiScaleLabelsCopy.Visible = False
            Me.cmsiScaleLabelsPaste.Image = CType(resources.GetObject("cmsiScaleLabelsPaste.Image"), System.Drawing.Image)
            Me.cmsiScaleLabelsPaste.Name = "cmsiScaleLabelsPaste"
            Me.cmsiScaleLabelsPaste.Size = New System.Drawing.Size(111, 30)
            Me.cmsiScaleLabelsPaste.Tag = "<SPL><PST>"
            Me.cmsiScaleLabelsPaste.Text = "Paste"
            Me.cmsiScaleLabelsPaste.Visible = False
            Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
            Me.ToolStripMenuItem12.Size = New System.Drawing.Size(111, 30)
            Me.ToolStripMenuItem12.Tag = "<SPL><SHA>"
            Me.ToolStripMenuItem12.Text = "Share"
            Me.ToolStripMenuItem12.Visible = False
            Me.tsMain.AutoSize = False
            Me.tsMain.BackgroundImage = CType(resources.GetObject("tsMain.BackgroundImage"), System.Drawing.Image)
            Me.tsMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.tsMain.ImageScalingSize = New System.Drawing.Size(32, 32)
            Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnAgenda, Me.tsBtnTickets, Me.ToolStripSeparator1, Me.tsBtnExit, Me.tsBtnAbout, Me.tsBtnSettings, Me.tsBtnDebug})
            Me.tsMain.Location = New System.Drawing.Point(0, 0)
            Me.tsMain.Name = "tsMain"
            Me.tsMain.Size = New System.Drawing.Size(1344, 50)
            Me.tsMain.TabIndex = 0
            Me.tsMain.Text = "ToolStrip1"
            Me.tsBtnAgenda.AutoSize = False
            Me.tsBtnAgenda.BackgroundImage = CType(resources.GetObject("tsBtnAgenda.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnAgenda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnAgenda.Image = CType(resources.GetObject("tsBtnAgenda.Image"), System.Drawing.Image)
            Me.tsBtnAgenda.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnAgenda.Name = "tsBtnAgenda"
            Me.tsBtnAgenda.Size = New System.Drawing.Size(50, 47)
            Me.tsBtnAgenda.Text = "Agenda"
            Me.tsBtnAgenda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.tsBtnTickets.AutoSize = False
            Me.tsBtnTickets.BackgroundImage = CType(resources.GetObject("tsBtnTickets.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnTickets.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnTickets.Image = CType(resources.GetObject("tsBtnTickets.Image"), System.Drawing.Image)
            Me.tsBtnTickets.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnTickets.Name = "tsBtnTickets"
            Me.tsBtnTickets.Size = New System.Drawing.Size(50, 47)
            Me.tsBtnTickets.Text = "Tickets"
            Me.tsBtnTickets.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 50)
            Me.tsBtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tsBtnExit.AutoSize = False
            Me.tsBtnExit.BackgroundImage = CType(resources.GetObject("tsBtnExit.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnExit.Image = CType(resources.GetObject("tsBtnExit.Image"), System.Drawing.Image)
            Me.tsBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnExit.Name = "tsBtnExit"
            Me.tsBtnExit.Size = New System.Drawing.Size(50, 48)
            Me.tsBtnExit.Text = "EXIT"
            Me.tsBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.tsBtnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tsBtnAbout.AutoSize = False
            Me.tsBtnAbout.BackgroundImage = CType(resources.GetObject("tsBtnAbout.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnAbout.Image = CType(resources.GetObject("tsBtnAbout.Image"), System.Drawing.Image)
            Me.tsBtnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnAbout.Name = "tsBtnAbout"
            Me.tsBtnAbout.Size = New System.Drawing.Size(70, 48)
            Me.tsBtnAbout.Text = "About"
            Me.tsBtnAbout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.tsBtnSettings.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tsBtnSettings.AutoSize = False
            Me.tsBtnSettings.BackgroundImage = CType(resources.GetObject("tsBtnSettings.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnSettings.Image = CType(resources.GetObject("tsBtnSettings.Image"), System.Drawing.Image)
            Me.tsBtnSettings.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnSettings.Name = "tsBtnSettings"
            Me.tsBtnSettings.Size = New System.Drawing.Size(70, 48)
            Me.tsBtnSettings.Text = "Settings"
            Me.tsBtnSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.tsBtnDebug.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tsBtnDebug.AutoSize = False
            Me.tsBtnDebug.BackgroundImage = CType(resources.GetObject("tsBtnDebug.BackgroundImage"), System.Drawing.Image)
            Me.tsBtnDebug.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.tsBtnDebug.Image = CType(resources.GetObject("tsBtnDebug.Image"), System.Drawing.Image)
            Me.tsBtnDebug.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsBtnDebug.Name = "tsBtnDebug"
            Me.tsBtnDebug.Size = New System.Drawing.Size(70, 48)
            Me.tsBtnDebug.Text = "DeBug"
            Me.tsBtnDebug.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.tsBtnDebug.Visible = False
            Me.cmsiScalePluSendCsvExt.Name = "cmsiScalePluSendCsvExt"
            Me.cmsiScalePluSendCsvExt.Size = New System.Drawing.Size(180, 22)
            Me.cmsiScalePluSendCsvExt.Text = "CSV Extended"
            Me.cmsiScalePluSendCsvExt.Visible = False
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1344, 821)
            Me.Controls.Add(Me.panelMain)
            Me.Controls.Add(Me.tsMain)
            Me.Controls.Add(Me.StatusStrip1)
            Me.Controls.Add(Me.MenuStrip1)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.MainMenuStrip = Me.MenuStrip1
            Me.MinimumSize = New System.Drawing.Size(898, 635)
            Me.Name = "frmMain"
            Me.Text = "Pelbenix EP Edit"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Me.MenuStrip1.ResumeLayout(False)
            Me.MenuStrip1.PerformLayout()
            Me.StatusStrip1.ResumeLayout(False)
            Me.StatusStrip1.PerformLayout()
            Me.panelMain.ResumeLayout(False)
            Me.SplitContainer2.Panel1.ResumeLayout(False)
            Me.SplitContainer2.Panel2.ResumeLayout(False)
            CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainer2.ResumeLayout(False)
            Me.SplitContainer1.Panel1.ResumeLayout(False)
            Me.SplitContainer1.Panel2.ResumeLayout(False)
            CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainer1.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            Me.Panel2.PerformLayout()
            Me.panelAgenda.ResumeLayout(False)
            Me.panelScaleSettings.ResumeLayout(False)
            Me.FlowLayoutPanel1.ResumeLayout(False)
            Me.gbBasicSettings.ResumeLayout(False)
            Me.gbBasicSettings.PerformLayout()
            Me.panelRegionalChars.ResumeLayout(False)
            Me.panelRegionalChars.PerformLayout()
            Me.gbDecimalPlaces.ResumeLayout(False)
            Me.gbDecimalPlaces.PerformLayout()
            Me.Panel71.ResumeLayout(False)
            Me.Panel71.PerformLayout()
            Me.Panel70.ResumeLayout(False)
            Me.Panel70.PerformLayout()
            Me.gbTicketSettings.ResumeLayout(False)
            Me.gbTicketSettings.PerformLayout()
            Me.panelTicketSettings.ResumeLayout(False)
            Me.panelTicketSettings.PerformLayout()
            Me.panelEuroscaleTickets.ResumeLayout(False)
            Me.panelEuroscaleTickets.PerformLayout()
            Me.gbTicketsFile.ResumeLayout(False)
            Me.gbTicketsFile.PerformLayout()
            Me.panelTextFileTypePDA.ResumeLayout(False)
            Me.panelTextFileTypePDA.PerformLayout()
            Me.panelTextFiletypeV1.ResumeLayout(False)
            Me.panelTextFiletypeV1.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.panelSendOptions.ResumeLayout(False)
            Me.panelSendOptions.PerformLayout()
            Me.gbDallaza_MemoryMode.ResumeLayout(False)
            Me.gbDallaza_MemoryMode.PerformLayout()
            Me.Panel51.ResumeLayout(False)
            Me.Panel51.PerformLayout()
            Me.panelDallaza_Settings.ResumeLayout(False)
            Me.gbDallazaCodePage.ResumeLayout(False)
            Me.gbDallazaCodePage.PerformLayout()
            Me.panelApply.ResumeLayout(False)
            Me.panelLvContent.ResumeLayout(False)
            Me.cmsLvContent.ResumeLayout(False)
            Me.panelLabelsDallaza.ResumeLayout(False)
            Me.TabControl1.ResumeLayout(False)
            Me.tpTextBlocks.ResumeLayout(False)
            Me.panelLabelsScaleTextBlocks.ResumeLayout(False)
            Me.panelLabelsScaleTextBlocks.PerformLayout()
            Me.panelTextBlocksLinesSettings.ResumeLayout(False)
            Me.panelTextBlocksLinesSettings.PerformLayout()
            Me.tpPrintFormat.ResumeLayout(False)
            Me.tpPrintFormat.PerformLayout()
            Me.Panel76.ResumeLayout(False)
            Me.Panel76.PerformLayout()
            Me.panelMemoryDallaza.ResumeLayout(False)
            Me.panelMemoryDallazaPluOverList.ResumeLayout(False)
            Me.panelMemoryDallazaStatus.ResumeLayout(False)
            Me.panelMemoryDallazaStatus.PerformLayout()
            CType(Me.picDallazaError, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel73.ResumeLayout(False)
            Me.Panel74.ResumeLayout(False)
            Me.Panel69.ResumeLayout(False)
            Me.panelBackPrgbPLU.ResumeLayout(False)
            Me.tsAgenda.ResumeLayout(False)
            Me.tsAgenda.PerformLayout()
            Me.panelPackingData.ResumeLayout(False)
            Me.panelPackingDataContent.ResumeLayout(False)
            Me.gbPackagingDate.ResumeLayout(False)
            Me.gbDate2.ResumeLayout(False)
            Me.gbDateAndTime.ResumeLayout(False)
            Me.gbDate1.ResumeLayout(False)
            Me.gbTime.ResumeLayout(False)
            Me.gbTime.PerformLayout()
            CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.nudHour, System.ComponentModel.ISupportInitialize).EndInit()
            Me.panelDirectKeysEuroscale.ResumeLayout(False)
            Me.panelTickets.ResumeLayout(False)
            Me.panelLastTickets.ResumeLayout(False)
            Me.panelDirectKeysPelravio.ResumeLayout(False)
            Me.panelKeyboardPelravioWorkplace.ResumeLayout(False)
            Me.panelKeyboardPelravio.ResumeLayout(False)
            Me.Panel52.ResumeLayout(False)
            Me.panelPelravioKey16.ResumeLayout(False)
            Me.panelPelravioKey32.ResumeLayout(False)
            Me.Panel53.ResumeLayout(False)
            Me.panelPelravioKey15.ResumeLayout(False)
            Me.panelPelravioKey31.ResumeLayout(False)
            Me.Panel54.ResumeLayout(False)
            Me.panelPelravioKey14.ResumeLayout(False)
            Me.panelPelravioKey30.ResumeLayout(False)
            Me.Panel55.ResumeLayout(False)
            Me.panelPelravioKey13.ResumeLayout(False)
            Me.panelPelravioKey29.ResumeLayout(False)
            Me.Panel56.ResumeLayout(False)
            Me.panelPelravioKey12.ResumeLayout(False)
            Me.panelPelravioKey28.ResumeLayout(False)
            Me.Panel57.ResumeLayout(False)
            Me.panelPelravioKey11.ResumeLayout(False)
            Me.panelPelravioKey27.ResumeLayout(False)
            Me.Panel58.ResumeLayout(False)
            Me.panelPelravioKey10.ResumeLayout(False)
            Me.panelPelravioKey26.ResumeLayout(False)
            Me.Panel59.ResumeLayout(False)
            Me.panelPelravioKey9.ResumeLayout(False)
            Me.panelPelravioKey25.ResumeLayout(False)
            Me.Panel60.ResumeLayout(False)
            Me.panelPelravioKey8.ResumeLayout(False)
            Me.panelPelravioKey24.ResumeLayout(False)
            Me.Panel61.ResumeLayout(False)
            Me.panelPelravioKey4.ResumeLayout(False)
            Me.panelPelravioKey20.ResumeLayout(False)
            Me.Panel62.ResumeLayout(False)
            Me.panelPelravioKey7.ResumeLayout(False)
            Me.panelPelravioKey23.ResumeLayout(False)
            Me.Panel63.ResumeLayout(False)
            Me.panelPelravioKey3.ResumeLayout(False)
            Me.panelPelravioKey19.ResumeLayout(False)
            Me.Panel64.ResumeLayout(False)
            Me.panelPelravioKey6.ResumeLayout(False)
            Me.panelPelravioKey22.ResumeLayout(False)
            Me.Panel65.ResumeLayout(False)
            Me.panelPelravioKey2.ResumeLayout(False)
            Me.panelPelravioKey18.ResumeLayout(False)
            Me.Panel66.ResumeLayout(False)
            Me.panelPelravioKey5.ResumeLayout(False)
            Me.panelPelravioKey21.ResumeLayout(False)
            Me.Panel68.ResumeLayout(False)
            Me.panelPelravioKey1.ResumeLayout(False)
            Me.panelPelravioKey17.ResumeLayout(False)
            Me.tsTicketsHandling.ResumeLayout(False)
            Me.tsTicketsHandling.PerformLayout()
            Me.tsTicketsData.ResumeLayout(False)
            Me.tsTicketsData.PerformLayout()
            Me.panelContent.ResumeLayout(False)
            Me.panelContent.PerformLayout()
            Me.cmsScaleItems.ResumeLayout(False)
            Me.cmsScalePLU.ResumeLayout(False)
            Me.cmsScale.ResumeLayout(False)
            Me.cmsCommon.ResumeLayout(False)
            Me.cmsSection.ResumeLayout(False)
            Me.cmsShop.ResumeLayout(False)
            Me.cmsShops.ResumeLayout(False)
            Me.cmsScalesFamily.ResumeLayout(False)
            Me.cmsCommonItems.ResumeLayout(False)
            Me.cmsScaleCustomers.ResumeLayout(False)
            Me.cmsScaleLabels.ResumeLayout(False)
            Me.tsMain.ResumeLayout(False)
            Me.tsMain.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub


End Class
