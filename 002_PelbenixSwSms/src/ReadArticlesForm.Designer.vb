<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReadArticlesForm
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
        Me.lvArticles = New System.Windows.Forms.ListView()
        Me.panelRange = New System.Windows.Forms.Panel()
        Me.lblScaleNumber = New System.Windows.Forms.Label()
        Me.txtScaleNumber = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.panelRange.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvArticles
        '
        Me.lvArticles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvArticles.FullRowSelect = True
        Me.lvArticles.GridLines = True
        Me.lvArticles.HideSelection = False
        Me.lvArticles.Location = New System.Drawing.Point(0, 35)
        Me.lvArticles.Name = "lvArticles"
        Me.lvArticles.Size = New System.Drawing.Size(784, 393)
        Me.lvArticles.TabIndex = 0
        Me.lvArticles.UseCompatibleStateImageBehavior = False
        Me.lvArticles.View = System.Windows.Forms.View.Details
        '
        'panelRange
        '
        Me.panelRange.Controls.Add(Me.lblScaleNumber)
        Me.panelRange.Controls.Add(Me.txtScaleNumber)
        Me.panelRange.Controls.Add(Me.lblPort)
        Me.panelRange.Controls.Add(Me.txtPort)
        Me.panelRange.Controls.Add(Me.lblFrom)
        Me.panelRange.Controls.Add(Me.txtFrom)
        Me.panelRange.Controls.Add(Me.lblTo)
        Me.panelRange.Controls.Add(Me.txtTo)
        Me.panelRange.Controls.Add(Me.btnFind)
        Me.panelRange.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelRange.Location = New System.Drawing.Point(0, 0)
        Me.panelRange.Name = "panelRange"
        Me.panelRange.Size = New System.Drawing.Size(784, 35)
        Me.panelRange.TabIndex = 1
        '
        'lblScaleNumber
        '
        Me.lblScaleNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScaleNumber.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblScaleNumber.Location = New System.Drawing.Point(5, 5)
        Me.lblScaleNumber.Name = "lblScaleNumber"
        Me.lblScaleNumber.Size = New System.Drawing.Size(75, 25)
        Me.lblScaleNumber.TabIndex = 0
        Me.lblScaleNumber.Text = "SCALE NO."
        Me.lblScaleNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScaleNumber
        '
        Me.txtScaleNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScaleNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScaleNumber.Location = New System.Drawing.Point(83, 8)
        Me.txtScaleNumber.Name = "txtScaleNumber"
        Me.txtScaleNumber.ReadOnly = True
        Me.txtScaleNumber.Size = New System.Drawing.Size(40, 20)
        Me.txtScaleNumber.TabIndex = 1
        '
        'lblPort
        '
        Me.lblPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPort.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPort.Location = New System.Drawing.Point(131, 5)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(45, 25)
        Me.lblPort.TabIndex = 2
        Me.lblPort.Text = "PORT"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPort.Location = New System.Drawing.Point(179, 8)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.ReadOnly = True
        Me.txtPort.Size = New System.Drawing.Size(150, 20)
        Me.txtPort.TabIndex = 3
        '
        'lblFrom
        '
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFrom.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFrom.Location = New System.Drawing.Point(337, 5)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(45, 25)
        Me.lblFrom.TabIndex = 4
        Me.lblFrom.Text = "FROM"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFrom.Location = New System.Drawing.Point(385, 8)
        Me.txtFrom.MaxLength = 4
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(50, 20)
        Me.txtFrom.TabIndex = 5
        Me.txtFrom.Text = "1"
        '
        'lblTo
        '
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTo.Location = New System.Drawing.Point(443, 5)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(30, 25)
        Me.lblTo.TabIndex = 6
        Me.lblTo.Text = "TO"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTo
        '
        Me.txtTo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTo.Location = New System.Drawing.Point(476, 8)
        Me.txtTo.MaxLength = 4
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(50, 20)
        Me.txtTo.TabIndex = 7
        Me.txtTo.Text = "9999"
        '
        'btnFind
        '
        Me.btnFind.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFind.Location = New System.Drawing.Point(534, 7)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 8
        Me.btnFind.Text = "&Hľadať"
        Me.btnFind.UseVisualStyleBackColor = False
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 428)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(784, 33)
        Me.pnlDialogResult.TabIndex = 2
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
        Me.btnCancel.Text = "&Koniec"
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
        'ReadArticlesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.lvArticles)
        Me.Controls.Add(Me.panelRange)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.MinimizeBox = False
        Me.Name = "ReadArticlesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ReadArticlesForm"
        Me.panelRange.ResumeLayout(False)
        Me.panelRange.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvArticles As System.Windows.Forms.ListView
    Friend WithEvents panelRange As System.Windows.Forms.Panel
    Friend WithEvents lblScaleNumber As System.Windows.Forms.Label
    Friend WithEvents txtScaleNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
