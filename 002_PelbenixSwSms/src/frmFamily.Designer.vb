<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFamily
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFamily))
    Me.Panel10 = New System.Windows.Forms.Panel
    Me.txtFamilyName = New System.Windows.Forms.TextBox
    Me.Label11 = New System.Windows.Forms.Label
    Me.panelField = New System.Windows.Forms.Panel
    Me.txtFamilyNumber = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.pnlDialogResult = New System.Windows.Forms.Panel
    Me.Panel54 = New System.Windows.Forms.Panel
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnOk = New System.Windows.Forms.Button
    Me.btnGetPLUSubsection = New System.Windows.Forms.Button
    Me.Panel3 = New System.Windows.Forms.Panel
    Me.txtFamilyScale = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.Panel10.SuspendLayout()
    Me.panelField.SuspendLayout()
    Me.pnlDialogResult.SuspendLayout()
    Me.Panel54.SuspendLayout()
    Me.Panel3.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel10
    '
    Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
    Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.Panel10.Controls.Add(Me.txtFamilyName)
    Me.Panel10.Controls.Add(Me.Label11)
    Me.Panel10.Location = New System.Drawing.Point(12, 63)
    Me.Panel10.Name = "Panel10"
    Me.Panel10.Size = New System.Drawing.Size(455, 25)
    Me.Panel10.TabIndex = 3
    '
    'txtFamilyName
    '
    Me.txtFamilyName.BackColor = System.Drawing.Color.WhiteSmoke
    Me.txtFamilyName.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtFamilyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFamilyName.Location = New System.Drawing.Point(125, 6)
    Me.txtFamilyName.Name = "txtFamilyName"
    Me.txtFamilyName.Size = New System.Drawing.Size(320, 13)
    Me.txtFamilyName.TabIndex = 1
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
    Me.Label11.Location = New System.Drawing.Point(3, 0)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(113, 25)
    Me.Label11.TabIndex = 0
    Me.Label11.Text = "NAME"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'panelField
    '
    Me.panelField.BackgroundImage = CType(resources.GetObject("panelField.BackgroundImage"), System.Drawing.Image)
    Me.panelField.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.panelField.Controls.Add(Me.txtFamilyNumber)
    Me.panelField.Controls.Add(Me.Label1)
    Me.panelField.Location = New System.Drawing.Point(12, 94)
    Me.panelField.Name = "panelField"
    Me.panelField.Size = New System.Drawing.Size(455, 25)
    Me.panelField.TabIndex = 4
    '
    'txtFamilyNumber
    '
    Me.txtFamilyNumber.BackColor = System.Drawing.Color.WhiteSmoke
    Me.txtFamilyNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtFamilyNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFamilyNumber.Location = New System.Drawing.Point(125, 6)
    Me.txtFamilyNumber.Name = "txtFamilyNumber"
    Me.txtFamilyNumber.Size = New System.Drawing.Size(320, 13)
    Me.txtFamilyNumber.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
    Me.Label1.Location = New System.Drawing.Point(3, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(113, 25)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "NUMBER"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'pnlDialogResult
    '
    Me.pnlDialogResult.Controls.Add(Me.Panel54)
    Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlDialogResult.Location = New System.Drawing.Point(0, 129)
    Me.pnlDialogResult.Name = "pnlDialogResult"
    Me.pnlDialogResult.Size = New System.Drawing.Size(479, 33)
    Me.pnlDialogResult.TabIndex = 0
    '
    'Panel54
    '
    Me.Panel54.Controls.Add(Me.btnCancel)
    Me.Panel54.Controls.Add(Me.btnOk)
    Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
    Me.Panel54.Location = New System.Drawing.Point(299, 0)
    Me.Panel54.Name = "Panel54"
    Me.Panel54.Size = New System.Drawing.Size(180, 33)
    Me.Panel54.TabIndex = 8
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
    'btnGetPLUSubsection
    '
    Me.btnGetPLUSubsection.BackColor = System.Drawing.Color.WhiteSmoke
    Me.btnGetPLUSubsection.Location = New System.Drawing.Point(434, 14)
    Me.btnGetPLUSubsection.Name = "btnGetPLUSubsection"
    Me.btnGetPLUSubsection.Size = New System.Drawing.Size(33, 20)
    Me.btnGetPLUSubsection.TabIndex = 2
    Me.btnGetPLUSubsection.Text = "..."
    Me.btnGetPLUSubsection.UseVisualStyleBackColor = False
    '
    'Panel3
    '
    Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
    Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.Panel3.Controls.Add(Me.txtFamilyScale)
    Me.Panel3.Controls.Add(Me.Label4)
    Me.Panel3.Location = New System.Drawing.Point(12, 12)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(415, 25)
    Me.Panel3.TabIndex = 1
    '
    'txtFamilyScale
    '
    Me.txtFamilyScale.BackColor = System.Drawing.Color.WhiteSmoke
    Me.txtFamilyScale.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtFamilyScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFamilyScale.Location = New System.Drawing.Point(128, 6)
    Me.txtFamilyScale.Name = "txtFamilyScale"
    Me.txtFamilyScale.ReadOnly = True
    Me.txtFamilyScale.Size = New System.Drawing.Size(280, 13)
    Me.txtFamilyScale.TabIndex = 1
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
    Me.Label4.Location = New System.Drawing.Point(3, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(113, 25)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "SCALE"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'frmFamily
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.DimGray
    Me.ClientSize = New System.Drawing.Size(479, 162)
    Me.Controls.Add(Me.btnGetPLUSubsection)
    Me.Controls.Add(Me.Panel3)
    Me.Controls.Add(Me.Panel10)
    Me.Controls.Add(Me.panelField)
    Me.Controls.Add(Me.pnlDialogResult)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmFamily"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "frmFamily"
    Me.Panel10.ResumeLayout(False)
    Me.Panel10.PerformLayout()
    Me.panelField.ResumeLayout(False)
    Me.panelField.PerformLayout()
    Me.pnlDialogResult.ResumeLayout(False)
    Me.Panel54.ResumeLayout(False)
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel10 As System.Windows.Forms.Panel
  Friend WithEvents txtFamilyName As System.Windows.Forms.TextBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents panelField As System.Windows.Forms.Panel
  Friend WithEvents txtFamilyNumber As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
  Friend WithEvents Panel54 As System.Windows.Forms.Panel
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnOk As System.Windows.Forms.Button
  Friend WithEvents btnGetPLUSubsection As System.Windows.Forms.Button
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents txtFamilyScale As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
