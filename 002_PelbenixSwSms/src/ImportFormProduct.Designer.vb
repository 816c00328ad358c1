<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportFormProduct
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
        Me.panelCsvContainer = New System.Windows.Forms.Panel()
        Me.panelHeaders = New System.Windows.Forms.Panel()
        Me.lvCsvLines = New System.Windows.Forms.ListView()
        Me.panelHeadersSpace = New System.Windows.Forms.Panel()
        Me.panelLessThenInfo = New System.Windows.Forms.Panel()
        Me.lblLessThenInfo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkDontImport1stLine = New System.Windows.Forms.CheckBox()
        Me.tsImport = New System.Windows.Forms.ToolStrip()
        Me.tsBtnOpenCsv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsLblTemplate = New System.Windows.Forms.ToolStripLabel()
        Me.tsCboTemplates = New System.Windows.Forms.ToolStripComboBox()
        Me.tsBtnSaveTemplate = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnDeleteTemplate = New System.Windows.Forms.ToolStripButton()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.panelCsvContainer.SuspendLayout()
        Me.panelHeaders.SuspendLayout()
        Me.panelHeadersSpace.SuspendLayout()
        Me.panelLessThenInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tsImport.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelCsvContainer
        '
        Me.panelCsvContainer.AutoScroll = True
        Me.panelCsvContainer.BackColor = System.Drawing.SystemColors.Window
        Me.panelCsvContainer.Controls.Add(Me.panelHeaders)
        Me.panelCsvContainer.Controls.Add(Me.lvCsvLines)
        Me.panelCsvContainer.Controls.Add(Me.panelHeadersSpace)
        Me.panelCsvContainer.Controls.Add(Me.panelLessThenInfo)
        Me.panelCsvContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelCsvContainer.Location = New System.Drawing.Point(0, 51)
        Me.panelCsvContainer.Name = "panelCsvContainer"
        Me.panelCsvContainer.Size = New System.Drawing.Size(784, 377)
        Me.panelCsvContainer.TabIndex = 0
        '
        'panelHeaders
        '
        Me.panelHeaders.AutoSize = True
        Me.panelHeaders.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelHeaders.Location = New System.Drawing.Point(0, 0)
        Me.panelHeaders.Name = "panelHeaders"
        Me.panelHeaders.Size = New System.Drawing.Size(0, 0)
        Me.panelHeaders.TabIndex = 0
        '
        'lvCsvLines
        '
        Me.lvCsvLines.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvCsvLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCsvLines.GridLines = True
        Me.lvCsvLines.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCsvLines.HideSelection = False
        Me.lvCsvLines.Location = New System.Drawing.Point(0, 63)
        Me.lvCsvLines.Name = "lvCsvLines"
        Me.lvCsvLines.Size = New System.Drawing.Size(784, 289)
        Me.lvCsvLines.TabIndex = 1
        Me.lvCsvLines.UseCompatibleStateImageBehavior = False
        Me.lvCsvLines.View = System.Windows.Forms.View.Details
        '
        'panelHeadersSpace
        '
        Me.panelHeadersSpace.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelHeadersSpace.Location = New System.Drawing.Point(0, 0)
        Me.panelHeadersSpace.Name = "panelHeadersSpace"
        Me.panelHeadersSpace.Size = New System.Drawing.Size(784, 63)
        Me.panelHeadersSpace.TabIndex = 2
        '
        'panelLessThenInfo
        '
        Me.panelLessThenInfo.Controls.Add(Me.lblLessThenInfo)
        Me.panelLessThenInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelLessThenInfo.Location = New System.Drawing.Point(0, 352)
        Me.panelLessThenInfo.Name = "panelLessThenInfo"
        Me.panelLessThenInfo.Size = New System.Drawing.Size(784, 25)
        Me.panelLessThenInfo.TabIndex = 3
        Me.panelLessThenInfo.Visible = False
        '
        'lblLessThenInfo
        '
        Me.lblLessThenInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLessThenInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLessThenInfo.ForeColor = System.Drawing.Color.Red
        Me.lblLessThenInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblLessThenInfo.Name = "lblLessThenInfo"
        Me.lblLessThenInfo.Size = New System.Drawing.Size(784, 25)
        Me.lblLessThenInfo.TabIndex = 0
        Me.lblLessThenInfo.Text = "Zobrazených je iba X / Y položiek"
        Me.lblLessThenInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Bisque
        Me.Panel2.Controls.Add(Me.chkDontImport1stLine)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 26)
        Me.Panel2.TabIndex = 1
        '
        'chkDontImport1stLine
        '
        Me.chkDontImport1stLine.AutoSize = True
        Me.chkDontImport1stLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDontImport1stLine.Location = New System.Drawing.Point(12, 5)
        Me.chkDontImport1stLine.Name = "chkDontImport1stLine"
        Me.chkDontImport1stLine.Size = New System.Drawing.Size(155, 17)
        Me.chkDontImport1stLine.TabIndex = 0
        Me.chkDontImport1stLine.Text = "Neimportovat 1. riadok"
        Me.chkDontImport1stLine.UseVisualStyleBackColor = True
        '
        'tsImport
        '
        Me.tsImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnOpenCsv, Me.ToolStripSeparator1, Me.tsLblTemplate, Me.tsCboTemplates, Me.tsBtnSaveTemplate, Me.tsBtnDeleteTemplate})
        Me.tsImport.Location = New System.Drawing.Point(0, 0)
        Me.tsImport.Name = "tsImport"
        Me.tsImport.Size = New System.Drawing.Size(784, 25)
        Me.tsImport.TabIndex = 2
        Me.tsImport.Text = "tsImport"
        '
        'tsBtnOpenCsv
        '
        Me.tsBtnOpenCsv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnOpenCsv.Name = "tsBtnOpenCsv"
        Me.tsBtnOpenCsv.Size = New System.Drawing.Size(64, 22)
        Me.tsBtnOpenCsv.Text = "Open CSV"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsLblTemplate
        '
        Me.tsLblTemplate.Name = "tsLblTemplate"
        Me.tsLblTemplate.Size = New System.Drawing.Size(49, 22)
        Me.tsLblTemplate.Text = "Šablóna"
        '
        'tsCboTemplates
        '
        Me.tsCboTemplates.Name = "tsCboTemplates"
        Me.tsCboTemplates.Size = New System.Drawing.Size(200, 25)
        '
        'tsBtnSaveTemplate
        '
        Me.tsBtnSaveTemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnSaveTemplate.Name = "tsBtnSaveTemplate"
        Me.tsBtnSaveTemplate.Size = New System.Drawing.Size(42, 22)
        Me.tsBtnSaveTemplate.Text = "Uložiť"
        '
        'tsBtnDeleteTemplate
        '
        Me.tsBtnDeleteTemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBtnDeleteTemplate.Name = "tsBtnDeleteTemplate"
        Me.tsBtnDeleteTemplate.Size = New System.Drawing.Size(45, 22)
        Me.tsBtnDeleteTemplate.Text = "Zmazať"
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 428)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(784, 33)
        Me.pnlDialogResult.TabIndex = 3
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(604, 0)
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
        Me.btnOk.Text = "&Import"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'ImportFormProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.panelCsvContainer)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tsImport)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.MinimizeBox = False
        Me.Name = "ImportFormProduct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ImportFormProduct"
        Me.panelCsvContainer.ResumeLayout(False)
        Me.panelCsvContainer.PerformLayout()
        Me.panelHeaders.ResumeLayout(False)
        Me.panelHeaders.PerformLayout()
        Me.panelHeadersSpace.ResumeLayout(False)
        Me.panelHeadersSpace.PerformLayout()
        Me.panelLessThenInfo.ResumeLayout(False)
        Me.panelLessThenInfo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tsImport.ResumeLayout(False)
        Me.tsImport.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelCsvContainer As System.Windows.Forms.Panel
    Friend WithEvents panelHeaders As System.Windows.Forms.Panel
    Friend WithEvents lvCsvLines As System.Windows.Forms.ListView
    Friend WithEvents panelHeadersSpace As System.Windows.Forms.Panel
    Friend WithEvents panelLessThenInfo As System.Windows.Forms.Panel
    Friend WithEvents lblLessThenInfo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkDontImport1stLine As System.Windows.Forms.CheckBox
    Friend WithEvents tsImport As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBtnOpenCsv As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsLblTemplate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsCboTemplates As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsBtnSaveTemplate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBtnDeleteTemplate As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
