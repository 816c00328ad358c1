<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomer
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
        Me.pnlNumber = New System.Windows.Forms.Panel()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.pnlData1 = New System.Windows.Forms.Panel()
        Me.lblData1 = New System.Windows.Forms.Label()
        Me.txtData1 = New System.Windows.Forms.TextBox()
        Me.pnlData2 = New System.Windows.Forms.Panel()
        Me.lblData2 = New System.Windows.Forms.Label()
        Me.txtData2 = New System.Windows.Forms.TextBox()
        Me.pnlData3 = New System.Windows.Forms.Panel()
        Me.lblData3 = New System.Windows.Forms.Label()
        Me.txtData3 = New System.Windows.Forms.TextBox()
        Me.pnlData4 = New System.Windows.Forms.Panel()
        Me.lblData4 = New System.Windows.Forms.Label()
        Me.txtData4 = New System.Windows.Forms.TextBox()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.pnlNumber.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.pnlData1.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.pnlData3.SuspendLayout()
        Me.pnlData4.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlNumber
        '
        Me.pnlNumber.Controls.Add(Me.lblNumber)
        Me.pnlNumber.Controls.Add(Me.txtNumber)
        Me.pnlNumber.Location = New System.Drawing.Point(12, 12)
        Me.pnlNumber.Name = "pnlNumber"
        Me.pnlNumber.Size = New System.Drawing.Size(455, 25)
        Me.pnlNumber.TabIndex = 0
        '
        'lblNumber
        '
        Me.lblNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNumber.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNumber.Location = New System.Drawing.Point(3, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(113, 25)
        Me.lblNumber.TabIndex = 0
        Me.lblNumber.Text = "CODE"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNumber.Location = New System.Drawing.Point(125, 6)
        Me.txtNumber.MaxLength = 9
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(320, 13)
        Me.txtNumber.TabIndex = 1
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Location = New System.Drawing.Point(12, 43)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(455, 25)
        Me.pnlName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblName.Location = New System.Drawing.Point(3, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(113, 25)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "NAME"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtName.Location = New System.Drawing.Point(125, 6)
        Me.txtName.MaxLength = 25
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(320, 13)
        Me.txtName.TabIndex = 1
        '
        'pnlData1
        '
        Me.pnlData1.Controls.Add(Me.lblData1)
        Me.pnlData1.Controls.Add(Me.txtData1)
        Me.pnlData1.Location = New System.Drawing.Point(12, 74)
        Me.pnlData1.Name = "pnlData1"
        Me.pnlData1.Size = New System.Drawing.Size(455, 25)
        Me.pnlData1.TabIndex = 2
        '
        'lblData1
        '
        Me.lblData1.BackColor = System.Drawing.Color.Transparent
        Me.lblData1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblData1.Location = New System.Drawing.Point(3, 0)
        Me.lblData1.Name = "lblData1"
        Me.lblData1.Size = New System.Drawing.Size(113, 25)
        Me.lblData1.TabIndex = 0
        Me.lblData1.Text = "TEXT 1"
        Me.lblData1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData1
        '
        Me.txtData1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtData1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtData1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData1.Location = New System.Drawing.Point(125, 6)
        Me.txtData1.MaxLength = 25
        Me.txtData1.Name = "txtData1"
        Me.txtData1.Size = New System.Drawing.Size(320, 13)
        Me.txtData1.TabIndex = 1
        '
        'pnlData2
        '
        Me.pnlData2.Controls.Add(Me.lblData2)
        Me.pnlData2.Controls.Add(Me.txtData2)
        Me.pnlData2.Location = New System.Drawing.Point(12, 105)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(455, 25)
        Me.pnlData2.TabIndex = 3
        '
        'lblData2
        '
        Me.lblData2.BackColor = System.Drawing.Color.Transparent
        Me.lblData2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblData2.Location = New System.Drawing.Point(3, 0)
        Me.lblData2.Name = "lblData2"
        Me.lblData2.Size = New System.Drawing.Size(113, 25)
        Me.lblData2.TabIndex = 0
        Me.lblData2.Text = "TEXT 2"
        Me.lblData2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData2
        '
        Me.txtData2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtData2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtData2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData2.Location = New System.Drawing.Point(125, 6)
        Me.txtData2.MaxLength = 25
        Me.txtData2.Name = "txtData2"
        Me.txtData2.Size = New System.Drawing.Size(320, 13)
        Me.txtData2.TabIndex = 1
        '
        'pnlData3
        '
        Me.pnlData3.Controls.Add(Me.lblData3)
        Me.pnlData3.Controls.Add(Me.txtData3)
        Me.pnlData3.Location = New System.Drawing.Point(12, 136)
        Me.pnlData3.Name = "pnlData3"
        Me.pnlData3.Size = New System.Drawing.Size(455, 25)
        Me.pnlData3.TabIndex = 4
        '
        'lblData3
        '
        Me.lblData3.BackColor = System.Drawing.Color.Transparent
        Me.lblData3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblData3.Location = New System.Drawing.Point(3, 0)
        Me.lblData3.Name = "lblData3"
        Me.lblData3.Size = New System.Drawing.Size(113, 25)
        Me.lblData3.TabIndex = 0
        Me.lblData3.Text = "TEXT 3"
        Me.lblData3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData3
        '
        Me.txtData3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtData3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtData3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData3.Location = New System.Drawing.Point(125, 6)
        Me.txtData3.MaxLength = 25
        Me.txtData3.Name = "txtData3"
        Me.txtData3.Size = New System.Drawing.Size(320, 13)
        Me.txtData3.TabIndex = 1
        '
        'pnlData4
        '
        Me.pnlData4.Controls.Add(Me.lblData4)
        Me.pnlData4.Controls.Add(Me.txtData4)
        Me.pnlData4.Location = New System.Drawing.Point(12, 167)
        Me.pnlData4.Name = "pnlData4"
        Me.pnlData4.Size = New System.Drawing.Size(455, 25)
        Me.pnlData4.TabIndex = 5
        '
        'lblData4
        '
        Me.lblData4.BackColor = System.Drawing.Color.Transparent
        Me.lblData4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblData4.Location = New System.Drawing.Point(3, 0)
        Me.lblData4.Name = "lblData4"
        Me.lblData4.Size = New System.Drawing.Size(113, 25)
        Me.lblData4.TabIndex = 0
        Me.lblData4.Text = "TEXT 4"
        Me.lblData4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData4
        '
        Me.txtData4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtData4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtData4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtData4.Location = New System.Drawing.Point(125, 6)
        Me.txtData4.MaxLength = 25
        Me.txtData4.Name = "txtData4"
        Me.txtData4.Size = New System.Drawing.Size(320, 13)
        Me.txtData4.TabIndex = 1
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 197)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(479, 33)
        Me.pnlDialogResult.TabIndex = 6
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(299, 0)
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
        Me.btnOk.Text = "&Uložiť"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'frmCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(479, 230)
        Me.Controls.Add(Me.pnlNumber)
        Me.Controls.Add(Me.pnlName)
        Me.Controls.Add(Me.pnlData1)
        Me.Controls.Add(Me.pnlData2)
        Me.Controls.Add(Me.pnlData3)
        Me.Controls.Add(Me.pnlData4)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCustomer"
        Me.pnlNumber.ResumeLayout(False)
        Me.pnlNumber.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlData1.ResumeLayout(False)
        Me.pnlData1.PerformLayout()
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.pnlData3.ResumeLayout(False)
        Me.pnlData3.PerformLayout()
        Me.pnlData4.ResumeLayout(False)
        Me.pnlData4.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlNumber As System.Windows.Forms.Panel
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents pnlData1 As System.Windows.Forms.Panel
    Friend WithEvents lblData1 As System.Windows.Forms.Label
    Friend WithEvents txtData1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlData2 As System.Windows.Forms.Panel
    Friend WithEvents lblData2 As System.Windows.Forms.Label
    Friend WithEvents txtData2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlData3 As System.Windows.Forms.Panel
    Friend WithEvents lblData3 As System.Windows.Forms.Label
    Friend WithEvents txtData3 As System.Windows.Forms.TextBox
    Friend WithEvents pnlData4 As System.Windows.Forms.Panel
    Friend WithEvents lblData4 As System.Windows.Forms.Label
    Friend WithEvents txtData4 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
