<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRole))
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtRoleDescription = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.panelField = New System.Windows.Forms.Panel()
        Me.txtRoleName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkRoleExpiresOn = New System.Windows.Forms.CheckBox()
        Me.dtpRoleExpiresOn = New System.Windows.Forms.DateTimePicker()
        Me.chkRoleLocked = New System.Windows.Forms.CheckBox()
        Me.chkRoleExpiresNever = New System.Windows.Forms.CheckBox()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.panelField.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(4, 242)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(470, 1)
        Me.PictureBox3.TabIndex = 130
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 55)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(470, 1)
        Me.PictureBox2.TabIndex = 128
        Me.PictureBox2.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel7.Controls.Add(Me.txtRoleDescription)
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Location = New System.Drawing.Point(12, 169)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(455, 50)
        Me.Panel7.TabIndex = 127
        '
        'txtRoleDescription
        '
        Me.txtRoleDescription.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRoleDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRoleDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRoleDescription.Location = New System.Drawing.Point(130, 5)
        Me.txtRoleDescription.Multiline = True
        Me.txtRoleDescription.Name = "txtRoleDescription"
        Me.txtRoleDescription.Size = New System.Drawing.Size(320, 40)
        Me.txtRoleDescription.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Location = New System.Drawing.Point(3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 50)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Poznámka"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelField
        '
        Me.panelField.BackgroundImage = CType(resources.GetObject("panelField.BackgroundImage"), System.Drawing.Image)
        Me.panelField.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelField.Controls.Add(Me.txtRoleName)
        Me.panelField.Controls.Add(Me.Label10)
        Me.panelField.Location = New System.Drawing.Point(12, 12)
        Me.panelField.Name = "panelField"
        Me.panelField.Size = New System.Drawing.Size(455, 25)
        Me.panelField.TabIndex = 121
        '
        'txtRoleName
        '
        Me.txtRoleName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRoleName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRoleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtRoleName.Location = New System.Drawing.Point(130, 6)
        Me.txtRoleName.Name = "txtRoleName"
        Me.txtRoleName.Size = New System.Drawing.Size(320, 13)
        Me.txtRoleName.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 25)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Názov"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRoleExpiresOn)
        Me.GroupBox1.Controls.Add(Me.dtpRoleExpiresOn)
        Me.GroupBox1.Controls.Add(Me.chkRoleLocked)
        Me.GroupBox1.Controls.Add(Me.chkRoleExpiresNever)
        Me.GroupBox1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Location = New System.Drawing.Point(12, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(454, 75)
        Me.GroupBox1.TabIndex = 120
        Me.GroupBox1.TabStop = False
        '
        'chkRoleExpiresOn
        '
        Me.chkRoleExpiresOn.AutoSize = True
        Me.chkRoleExpiresOn.Location = New System.Drawing.Point(115, 24)
        Me.chkRoleExpiresOn.Name = "chkRoleExpiresOn"
        Me.chkRoleExpiresOn.Size = New System.Drawing.Size(74, 17)
        Me.chkRoleExpiresOn.TabIndex = 102
        Me.chkRoleExpiresOn.Text = "ExpiresOn"
        Me.chkRoleExpiresOn.UseVisualStyleBackColor = True
        '
        'dtpRoleExpiresOn
        '
        Me.dtpRoleExpiresOn.Location = New System.Drawing.Point(195, 22)
        Me.dtpRoleExpiresOn.Name = "dtpRoleExpiresOn"
        Me.dtpRoleExpiresOn.Size = New System.Drawing.Size(252, 20)
        Me.dtpRoleExpiresOn.TabIndex = 101
        '
        'chkRoleLocked
        '
        Me.chkRoleLocked.AutoSize = True
        Me.chkRoleLocked.Location = New System.Drawing.Point(20, 48)
        Me.chkRoleLocked.Name = "chkRoleLocked"
        Me.chkRoleLocked.Size = New System.Drawing.Size(62, 17)
        Me.chkRoleLocked.TabIndex = 99
        Me.chkRoleLocked.Text = "Locked"
        Me.chkRoleLocked.UseVisualStyleBackColor = True
        '
        'chkRoleExpiresNever
        '
        Me.chkRoleExpiresNever.AutoSize = True
        Me.chkRoleExpiresNever.Location = New System.Drawing.Point(20, 24)
        Me.chkRoleExpiresNever.Name = "chkRoleExpiresNever"
        Me.chkRoleExpiresNever.Size = New System.Drawing.Size(89, 17)
        Me.chkRoleExpiresNever.TabIndex = 98
        Me.chkRoleExpiresNever.Text = "ExpiresNever"
        Me.chkRoleExpiresNever.UseVisualStyleBackColor = True
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel2)
        Me.pnlDialogResult.Controls.Add(Me.Button1)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 242)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(474, 33)
        Me.pnlDialogResult.TabIndex = 119
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnOk)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(294, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 33)
        Me.Panel2.TabIndex = 8
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(10, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Zrušiť"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(90, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "&Použiť"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(325, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "Hľadať"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmRole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(474, 275)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.panelField)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmRole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmRole"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.panelField.ResumeLayout(False)
        Me.panelField.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtRoleDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents panelField As System.Windows.Forms.Panel
    Friend WithEvents txtRoleName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRoleExpiresOn As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRoleExpiresOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRoleLocked As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoleExpiresNever As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
