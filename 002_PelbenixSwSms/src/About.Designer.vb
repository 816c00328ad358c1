<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents OKButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
		Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.txtSerialNumber = New System.Windows.Forms.TextBox()
		Me.llblActivate = New System.Windows.Forms.LinkLabel()
		Me.lblDemoExpirationDays = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.lblActivatedModules = New System.Windows.Forms.Label()
		Me.lblActivatedModulesCaption = New System.Windows.Forms.Label()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.lblProductName = New System.Windows.Forms.Label()
		Me.lblCopyright = New System.Windows.Forms.Label()
		Me.lblCompanyName = New System.Windows.Forms.Label()
		Me.llblReActivate = New System.Windows.Forms.LinkLabel()
		CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'LogoPictureBox
		'
		Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
		Me.LogoPictureBox.Location = New System.Drawing.Point(12, 12)
		Me.LogoPictureBox.Name = "LogoPictureBox"
		Me.LogoPictureBox.Size = New System.Drawing.Size(219, 252)
		Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.LogoPictureBox.TabIndex = 0
		Me.LogoPictureBox.TabStop = False
		'
		'OKButton
		'
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.Location = New System.Drawing.Point(566, 294)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(75, 23)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&OK"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.llblReActivate)
		Me.Panel1.Controls.Add(Me.txtSerialNumber)
		Me.Panel1.Controls.Add(Me.llblActivate)
		Me.Panel1.Controls.Add(Me.lblDemoExpirationDays)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Location = New System.Drawing.Point(249, 141)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(239, 123)
		Me.Panel1.TabIndex = 1
		'
		'txtSerialNumber
		'
		Me.txtSerialNumber.BackColor = System.Drawing.SystemColors.Control
		Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtSerialNumber.Location = New System.Drawing.Point(10, 27)
		Me.txtSerialNumber.Name = "txtSerialNumber"
		Me.txtSerialNumber.ReadOnly = True
		Me.txtSerialNumber.Size = New System.Drawing.Size(226, 13)
		Me.txtSerialNumber.TabIndex = 5
		'
		'llblActivate
		'
		Me.llblActivate.ActiveLinkColor = System.Drawing.Color.Maroon
		Me.llblActivate.AutoSize = True
		Me.llblActivate.DisabledLinkColor = System.Drawing.Color.Maroon
		Me.llblActivate.LinkColor = System.Drawing.Color.Maroon
		Me.llblActivate.Location = New System.Drawing.Point(7, 99)
		Me.llblActivate.Name = "llblActivate"
		Me.llblActivate.Size = New System.Drawing.Size(46, 13)
		Me.llblActivate.TabIndex = 4
		Me.llblActivate.TabStop = True
		Me.llblActivate.Text = "Activate"
		Me.llblActivate.VisitedLinkColor = System.Drawing.Color.Maroon
		'
		'lblDemoExpirationDays
		'
		Me.lblDemoExpirationDays.AutoSize = True
		Me.lblDemoExpirationDays.Location = New System.Drawing.Point(7, 82)
		Me.lblDemoExpirationDays.Name = "lblDemoExpirationDays"
		Me.lblDemoExpirationDays.Size = New System.Drawing.Size(112, 13)
		Me.lblDemoExpirationDays.TabIndex = 3
		Me.lblDemoExpirationDays.Text = "Trial period expires in :"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(6, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(79, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Serial Number :"
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.lblActivatedModules)
		Me.Panel2.Controls.Add(Me.lblActivatedModulesCaption)
		Me.Panel2.Location = New System.Drawing.Point(494, 141)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(160, 123)
		Me.Panel2.TabIndex = 11
		'
		'lblActivatedModules
		'
		Me.lblActivatedModules.Location = New System.Drawing.Point(29, 43)
		Me.lblActivatedModules.Name = "lblActivatedModules"
		Me.lblActivatedModules.Size = New System.Drawing.Size(118, 72)
		Me.lblActivatedModules.TabIndex = 4
		Me.lblActivatedModules.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblActivatedModulesCaption
		'
		Me.lblActivatedModulesCaption.Location = New System.Drawing.Point(6, 11)
		Me.lblActivatedModulesCaption.Name = "lblActivatedModulesCaption"
		Me.lblActivatedModulesCaption.Size = New System.Drawing.Size(141, 13)
		Me.lblActivatedModulesCaption.TabIndex = 3
		Me.lblActivatedModulesCaption.Text = "Aktivované moduly"
		Me.lblActivatedModulesCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblVersion
		'
		Me.lblVersion.AutoSize = True
		Me.lblVersion.Location = New System.Drawing.Point(246, 27)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(42, 13)
		Me.lblVersion.TabIndex = 12
		Me.lblVersion.Text = "Version"
		'
		'lblProductName
		'
		Me.lblProductName.AutoSize = True
		Me.lblProductName.Location = New System.Drawing.Point(246, 9)
		Me.lblProductName.Name = "lblProductName"
		Me.lblProductName.Size = New System.Drawing.Size(75, 13)
		Me.lblProductName.TabIndex = 13
		Me.lblProductName.Text = "Product Name"
		'
		'lblCopyright
		'
		Me.lblCopyright.AutoSize = True
		Me.lblCopyright.Location = New System.Drawing.Point(246, 45)
		Me.lblCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
		Me.lblCopyright.MaximumSize = New System.Drawing.Size(0, 17)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(51, 13)
		Me.lblCopyright.TabIndex = 14
		Me.lblCopyright.Text = "Copyright"
		Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblCompanyName
		'
		Me.lblCompanyName.AutoSize = True
		Me.lblCompanyName.Location = New System.Drawing.Point(246, 63)
		Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
		Me.lblCompanyName.MaximumSize = New System.Drawing.Size(0, 17)
		Me.lblCompanyName.Name = "lblCompanyName"
		Me.lblCompanyName.Size = New System.Drawing.Size(82, 13)
		Me.lblCompanyName.TabIndex = 15
		Me.lblCompanyName.Text = "Company Name"
		Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'llblReActivate
		'
		Me.llblReActivate.ActiveLinkColor = System.Drawing.Color.Maroon
		Me.llblReActivate.AutoSize = True
		Me.llblReActivate.DisabledLinkColor = System.Drawing.Color.Maroon
		Me.llblReActivate.LinkColor = System.Drawing.Color.Maroon
		Me.llblReActivate.Location = New System.Drawing.Point(6, 43)
		Me.llblReActivate.Name = "llblReActivate"
		Me.llblReActivate.Size = New System.Drawing.Size(103, 13)
		Me.llblReActivate.TabIndex = 16
		Me.llblReActivate.TabStop = True
		Me.llblReActivate.Text = "Zmeniť sériové číslo"
		Me.llblReActivate.VisitedLinkColor = System.Drawing.Color.Maroon
		'
		'About
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(658, 334)
		Me.Controls.Add(Me.lblCompanyName)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.lblProductName)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.LogoPictureBox)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "About"
		Me.Padding = New System.Windows.Forms.Padding(9)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "About"
		CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.Panel2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents lblDemoExpirationDays As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llblActivate As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblActivatedModules As System.Windows.Forms.Label
    Friend WithEvents lblActivatedModulesCaption As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents llblReActivate As System.Windows.Forms.LinkLabel
End Class
