<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTares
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTares))
        Me.lvTares = New System.Windows.Forms.ListView()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.chkDallazaExtended = New System.Windows.Forms.CheckBox()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.panelExtended = New System.Windows.Forms.Panel()
        Me.panelCsvContainer = New System.Windows.Forms.Panel()
        Me.panelHeaders = New System.Windows.Forms.Panel()
        Me.panelPlaceHolder = New System.Windows.Forms.Panel()
        Me.lvCsvLines = New System.Windows.Forms.ListView()
        Me.panelLessThenInfo = New System.Windows.Forms.Panel()
        Me.lblLessThenInfo = New System.Windows.Forms.Label()
        Me.panelTempDockingHelper = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkDontImport1stLine = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsBtnOpenCsv = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsCboVersion = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBtnSend = New System.Windows.Forms.ToolStripButton()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.panelExtended.SuspendLayout()
        Me.panelCsvContainer.SuspendLayout()
        Me.panelHeaders.SuspendLayout()
        Me.panelLessThenInfo.SuspendLayout()
        Me.panelTempDockingHelper.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvTares
        '
        Me.lvTares.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTares.HideSelection = False
        Me.lvTares.Location = New System.Drawing.Point(0, 0)
        Me.lvTares.Name = "lvTares"
        Me.lvTares.Size = New System.Drawing.Size(594, 339)
        Me.lvTares.TabIndex = 4
        Me.lvTares.UseCompatibleStateImageBehavior = False
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.chkDallazaExtended)
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 339)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(594, 33)
        Me.pnlDialogResult.TabIndex = 5
        '
        'chkDallazaExtended
        '
        Me.chkDallazaExtended.AutoSize = True
        Me.chkDallazaExtended.ForeColor = System.Drawing.Color.White
        Me.chkDallazaExtended.Location = New System.Drawing.Point(21, 9)
        Me.chkDallazaExtended.Name = "chkDallazaExtended"
        Me.chkDallazaExtended.Size = New System.Drawing.Size(92, 17)
        Me.chkDallazaExtended.TabIndex = 1
        Me.chkDallazaExtended.Text = "Dallaza Extended"
        Me.chkDallazaExtended.UseVisualStyleBackColor = True
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(414, 0)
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
        'panelExtended
        '
        Me.panelExtended.BackColor = System.Drawing.Color.Red
        Me.panelExtended.Controls.Add(Me.panelCsvContainer)
        Me.panelExtended.Controls.Add(Me.Panel2)
        Me.panelExtended.Controls.Add(Me.ToolStrip1)
        Me.panelExtended.Location = New System.Drawing.Point(48, 30)
        Me.panelExtended.Name = "panelExtended"
        Me.panelExtended.Padding = New System.Windows.Forms.Padding(3)
        Me.panelExtended.Size = New System.Drawing.Size(570, 321)
        Me.panelExtended.TabIndex = 6
        Me.panelExtended.Visible = False
        '
        'panelCsvContainer
        '
        Me.panelCsvContainer.AutoScroll = True
        Me.panelCsvContainer.AutoSize = True
        Me.panelCsvContainer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelCsvContainer.BackColor = System.Drawing.SystemColors.Window
        Me.panelCsvContainer.Controls.Add(Me.panelHeaders)
        Me.panelCsvContainer.Controls.Add(Me.lvCsvLines)
        Me.panelCsvContainer.Controls.Add(Me.panelLessThenInfo)
        Me.panelCsvContainer.Controls.Add(Me.panelTempDockingHelper)
        Me.panelCsvContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelCsvContainer.Location = New System.Drawing.Point(3, 54)
        Me.panelCsvContainer.Name = "panelCsvContainer"
        Me.panelCsvContainer.Size = New System.Drawing.Size(564, 264)
        Me.panelCsvContainer.TabIndex = 221
        '
        'panelHeaders
        '
        Me.panelHeaders.AutoSize = True
        Me.panelHeaders.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelHeaders.Controls.Add(Me.panelPlaceHolder)
        Me.panelHeaders.Location = New System.Drawing.Point(0, 0)
        Me.panelHeaders.Name = "panelHeaders"
        Me.panelHeaders.Size = New System.Drawing.Size(153, 63)
        Me.panelHeaders.TabIndex = 4
        '
        'panelPlaceHolder
        '
        Me.panelPlaceHolder.Location = New System.Drawing.Point(0, 0)
        Me.panelPlaceHolder.Name = "panelPlaceHolder"
        Me.panelPlaceHolder.Size = New System.Drawing.Size(150, 60)
        Me.panelPlaceHolder.TabIndex = 1
        Me.panelPlaceHolder.Visible = False
        '
        'lvCsvLines
        '
        Me.lvCsvLines.BackColor = System.Drawing.SystemColors.Window
        Me.lvCsvLines.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvCsvLines.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCsvLines.HideSelection = False
        Me.lvCsvLines.Location = New System.Drawing.Point(0, 63)
        Me.lvCsvLines.Name = "lvCsvLines"
        Me.lvCsvLines.Size = New System.Drawing.Size(564, 176)
        Me.lvCsvLines.TabIndex = 2
        Me.lvCsvLines.UseCompatibleStateImageBehavior = False
        '
        'panelLessThenInfo
        '
        Me.panelLessThenInfo.BackColor = System.Drawing.Color.Transparent
        Me.panelLessThenInfo.Controls.Add(Me.lblLessThenInfo)
        Me.panelLessThenInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelLessThenInfo.Location = New System.Drawing.Point(0, 239)
        Me.panelLessThenInfo.Name = "panelLessThenInfo"
        Me.panelLessThenInfo.Size = New System.Drawing.Size(564, 25)
        Me.panelLessThenInfo.TabIndex = 6
        Me.panelLessThenInfo.Visible = False
        '
        'lblLessThenInfo
        '
        Me.lblLessThenInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLessThenInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLessThenInfo.ForeColor = System.Drawing.Color.Red
        Me.lblLessThenInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblLessThenInfo.Name = "lblLessThenInfo"
        Me.lblLessThenInfo.Size = New System.Drawing.Size(564, 25)
        Me.lblLessThenInfo.TabIndex = 0
        Me.lblLessThenInfo.Text = "Zobrazených je iba X / Y položiek"
        Me.lblLessThenInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelTempDockingHelper
        '
        Me.panelTempDockingHelper.Controls.Add(Me.Label5)
        Me.panelTempDockingHelper.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTempDockingHelper.Location = New System.Drawing.Point(0, 0)
        Me.panelTempDockingHelper.Name = "panelTempDockingHelper"
        Me.panelTempDockingHelper.Size = New System.Drawing.Size(564, 63)
        Me.panelTempDockingHelper.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(177, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(424, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "<<< POZOR ! ImportColumn musi byt mimo tohto Panelu >>> ON Top vzdy"
        Me.Label5.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Bisque
        Me.Panel2.Controls.Add(Me.chkDontImport1stLine)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(564, 26)
        Me.Panel2.TabIndex = 220
        '
        'chkDontImport1stLine
        '
        Me.chkDontImport1stLine.AutoSize = True
        Me.chkDontImport1stLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkDontImport1stLine.Location = New System.Drawing.Point(12, 5)
        Me.chkDontImport1stLine.Name = "chkDontImport1stLine"
        Me.chkDontImport1stLine.Size = New System.Drawing.Size(155, 17)
        Me.chkDontImport1stLine.TabIndex = 217
        Me.chkDontImport1stLine.Text = "Neimportovat 1. riadok"
        Me.chkDontImport1stLine.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnOpenCsv, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tsCboVersion, Me.ToolStripSeparator2, Me.tsBtnSend})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(564, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsBtnOpenCsv
        '
        Me.tsBtnOpenCsv.Image = CType(resources.GetObject("tsBtnOpenCsv.Image"), System.Drawing.Image)
        Me.tsBtnOpenCsv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnOpenCsv.Name = "tsBtnOpenCsv"
        Me.tsBtnOpenCsv.Size = New System.Drawing.Size(80, 22)
        Me.tsBtnOpenCsv.Text = "Open CSV"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripLabel1.Text = "AF Version"
        '
        'tsCboVersion
        '
        Me.tsCboVersion.Items.AddRange(New Object() {"1 - AF 01", "2 - AF 02", "3 - AF 05"})
        Me.tsCboVersion.Name = "tsCboVersion"
        Me.tsCboVersion.Size = New System.Drawing.Size(121, 25)
        Me.tsCboVersion.Text = "1 - AF 01 - 02"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsBtnSend
        '
        Me.tsBtnSend.Image = CType(resources.GetObject("tsBtnSend.Image"), System.Drawing.Image)
        Me.tsBtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSend.Name = "tsBtnSend"
        Me.tsBtnSend.Size = New System.Drawing.Size(53, 22)
        Me.tsBtnSend.Text = "Send"
        '
        'frmTares
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(594, 372)
        Me.Controls.Add(Me.panelExtended)
        Me.Controls.Add(Me.lvTares)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTares"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tara"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.panelExtended.ResumeLayout(False)
        Me.panelExtended.PerformLayout()
        Me.panelCsvContainer.ResumeLayout(False)
        Me.panelCsvContainer.PerformLayout()
        Me.panelHeaders.ResumeLayout(False)
        Me.panelLessThenInfo.ResumeLayout(False)
        Me.panelTempDockingHelper.ResumeLayout(False)
        Me.panelTempDockingHelper.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lvTares As System.Windows.Forms.ListView
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chkDallazaExtended As System.Windows.Forms.CheckBox
    Friend WithEvents panelExtended As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBtnOpenCsv As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsCboVersion As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsBtnSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkDontImport1stLine As System.Windows.Forms.CheckBox
    Friend WithEvents panelCsvContainer As System.Windows.Forms.Panel
    Friend WithEvents panelHeaders As System.Windows.Forms.Panel
    Friend WithEvents panelPlaceHolder As System.Windows.Forms.Panel
    Friend WithEvents lvCsvLines As System.Windows.Forms.ListView
    Friend WithEvents panelLessThenInfo As System.Windows.Forms.Panel
    Friend WithEvents lblLessThenInfo As System.Windows.Forms.Label
    Friend WithEvents panelTempDockingHelper As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
