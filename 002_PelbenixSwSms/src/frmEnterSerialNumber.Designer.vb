<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterSerialNumber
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pelbenix.Sw.Sms.frmEnterSerialNumber))
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.panelSerialNumber = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.picSerialOk = New System.Windows.Forms.PictureBox()
        Me.picSerialNotOk = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.imgListActivation = New System.Windows.Forms.ImageList(Me.components)
        Me.panelLicenceID = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtLicenceID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelActivationCode = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtActivationCode = New System.Windows.Forms.TextBox()
        Me.picActivationNotOK = New System.Windows.Forms.PictureBox()
        Me.picActivationOK = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbEnterActivationCode = New System.Windows.Forms.RadioButton()
        Me.rbRunTrialDemo = New System.Windows.Forms.RadioButton()
        Me.panelActivation = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.panelSerialNumber.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picSerialOk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSerialNotOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLicenceID.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.panelActivationCode.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picActivationNotOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picActivationOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelActivation.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 165)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(672, 33)
        Me.pnlDialogResult.TabIndex = 5
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(483, 0)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(189, 33)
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
        Me.btnOk.Enabled = False
        Me.btnOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOk.Location = New System.Drawing.Point(90, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Pokračovať"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'panelSerialNumber
        '
        Me.panelSerialNumber.BackgroundImage = CType(resources.GetObject("panelSerialNumber.BackgroundImage"), System.Drawing.Image)
        Me.panelSerialNumber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelSerialNumber.Controls.Add(Me.Panel1)
        Me.panelSerialNumber.Controls.Add(Me.Label11)
        Me.panelSerialNumber.Location = New System.Drawing.Point(23, 27)
        Me.panelSerialNumber.Name = "panelSerialNumber"
        Me.panelSerialNumber.Size = New System.Drawing.Size(622, 25)
        Me.panelSerialNumber.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.txtSerialNumber)
        Me.Panel1.Controls.Add(Me.picSerialOk)
        Me.Panel1.Controls.Add(Me.picSerialNotOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(122, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 25)
        Me.Panel1.TabIndex = 15
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerialNumber.Font = New System.Drawing.Font("OCR A Extended", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNumber.Location = New System.Drawing.Point(3, 4)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(464, 16)
        Me.txtSerialNumber.TabIndex = 1
        Me.txtSerialNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picSerialOk
        '
        Me.picSerialOk.BackgroundImage = CType(resources.GetObject("picSerialOk.BackgroundImage"), System.Drawing.Image)
        Me.picSerialOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSerialOk.Location = New System.Drawing.Point(473, 1)
        Me.picSerialOk.Name = "picSerialOk"
        Me.picSerialOk.Size = New System.Drawing.Size(22, 22)
        Me.picSerialOk.TabIndex = 13
        Me.picSerialOk.TabStop = False
        Me.picSerialOk.Visible = False
        '
        'picSerialNotOk
        '
        Me.picSerialNotOk.BackgroundImage = CType(resources.GetObject("picSerialNotOk.BackgroundImage"), System.Drawing.Image)
        Me.picSerialNotOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSerialNotOk.Location = New System.Drawing.Point(445, 1)
        Me.picSerialNotOk.Name = "picSerialNotOk"
        Me.picSerialNotOk.Size = New System.Drawing.Size(22, 22)
        Me.picSerialNotOk.TabIndex = 14
        Me.picSerialNotOk.TabStop = False
        Me.picSerialNotOk.Visible = False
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
        Me.Label11.Text = "Serial Number"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'imgListActivation
        '
        Me.imgListActivation.ImageStream = CType(resources.GetObject("imgListActivation.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListActivation.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListActivation.Images.SetKeyName(0, "confirm_24.png")
        Me.imgListActivation.Images.SetKeyName(1, "cancel_24.png")
        '
        'panelLicenceID
        '
        Me.panelLicenceID.BackgroundImage = CType(resources.GetObject("panelLicenceID.BackgroundImage"), System.Drawing.Image)
        Me.panelLicenceID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelLicenceID.Controls.Add(Me.Panel3)
        Me.panelLicenceID.Controls.Add(Me.Label1)
        Me.panelLicenceID.Location = New System.Drawing.Point(23, 58)
        Me.panelLicenceID.Name = "panelLicenceID"
        Me.panelLicenceID.Size = New System.Drawing.Size(622, 25)
        Me.panelLicenceID.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.txtLicenceID)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(122, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(500, 25)
        Me.Panel3.TabIndex = 15
        '
        'txtLicenceID
        '
        Me.txtLicenceID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLicenceID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLicenceID.Font = New System.Drawing.Font("OCR A Extended", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenceID.Location = New System.Drawing.Point(3, 4)
        Me.txtLicenceID.Name = "txtLicenceID"
        Me.txtLicenceID.ReadOnly = True
        Me.txtLicenceID.Size = New System.Drawing.Size(464, 16)
        Me.txtLicenceID.TabIndex = 1
        Me.txtLicenceID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Label1.Text = "Licence ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelActivationCode
        '
        Me.panelActivationCode.BackgroundImage = CType(resources.GetObject("panelActivationCode.BackgroundImage"), System.Drawing.Image)
        Me.panelActivationCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelActivationCode.Controls.Add(Me.Panel5)
        Me.panelActivationCode.Controls.Add(Me.Label2)
        Me.panelActivationCode.Location = New System.Drawing.Point(23, 120)
        Me.panelActivationCode.Name = "panelActivationCode"
        Me.panelActivationCode.Size = New System.Drawing.Size(622, 25)
        Me.panelActivationCode.TabIndex = 16
        Me.panelActivationCode.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.txtActivationCode)
        Me.Panel5.Controls.Add(Me.picActivationNotOK)
        Me.Panel5.Controls.Add(Me.picActivationOK)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(122, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(500, 25)
        Me.Panel5.TabIndex = 15
        '
        'txtActivationCode
        '
        Me.txtActivationCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtActivationCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtActivationCode.Font = New System.Drawing.Font("OCR A Extended", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationCode.Location = New System.Drawing.Point(3, 4)
        Me.txtActivationCode.Name = "txtActivationCode"
        Me.txtActivationCode.Size = New System.Drawing.Size(464, 16)
        Me.txtActivationCode.TabIndex = 1
        Me.txtActivationCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picActivationNotOK
        '
        Me.picActivationNotOK.BackgroundImage = CType(resources.GetObject("picActivationNotOK.BackgroundImage"), System.Drawing.Image)
        Me.picActivationNotOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picActivationNotOK.Location = New System.Drawing.Point(445, 1)
        Me.picActivationNotOK.Name = "picActivationNotOK"
        Me.picActivationNotOK.Size = New System.Drawing.Size(22, 22)
        Me.picActivationNotOK.TabIndex = 18
        Me.picActivationNotOK.TabStop = False
        Me.picActivationNotOK.Visible = False
        '
        'picActivationOK
        '
        Me.picActivationOK.BackgroundImage = CType(resources.GetObject("picActivationOK.BackgroundImage"), System.Drawing.Image)
        Me.picActivationOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picActivationOK.Location = New System.Drawing.Point(473, 1)
        Me.picActivationOK.Name = "picActivationOK"
        Me.picActivationOK.Size = New System.Drawing.Size(22, 22)
        Me.picActivationOK.TabIndex = 17
        Me.picActivationOK.TabStop = False
        Me.picActivationOK.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Activation Code"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbEnterActivationCode
        '
        Me.rbEnterActivationCode.AutoSize = True
        Me.rbEnterActivationCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rbEnterActivationCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbEnterActivationCode.ForeColor = System.Drawing.Color.Black
        Me.rbEnterActivationCode.Location = New System.Drawing.Point(35, 5)
        Me.rbEnterActivationCode.Name = "rbEnterActivationCode"
        Me.rbEnterActivationCode.Size = New System.Drawing.Size(157, 17)
        Me.rbEnterActivationCode.TabIndex = 19
        Me.rbEnterActivationCode.TabStop = True
        Me.rbEnterActivationCode.Text = "I Have Activation Code"
        Me.rbEnterActivationCode.UseVisualStyleBackColor = False
        '
        'rbRunTrialDemo
        '
        Me.rbRunTrialDemo.AutoSize = True
        Me.rbRunTrialDemo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rbRunTrialDemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbRunTrialDemo.ForeColor = System.Drawing.Color.Black
        Me.rbRunTrialDemo.Location = New System.Drawing.Point(267, 5)
        Me.rbRunTrialDemo.Name = "rbRunTrialDemo"
        Me.rbRunTrialDemo.Size = New System.Drawing.Size(188, 17)
        Me.rbRunTrialDemo.TabIndex = 20
        Me.rbRunTrialDemo.TabStop = True
        Me.rbRunTrialDemo.Text = "Continue 30 Day Trial Period"
        Me.rbRunTrialDemo.UseVisualStyleBackColor = False
        '
        'panelActivation
        '
        Me.panelActivation.BackgroundImage = CType(resources.GetObject("panelActivation.BackgroundImage"), System.Drawing.Image)
        Me.panelActivation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelActivation.Controls.Add(Me.Panel4)
        Me.panelActivation.Controls.Add(Me.Label3)
        Me.panelActivation.Location = New System.Drawing.Point(23, 89)
        Me.panelActivation.Name = "panelActivation"
        Me.panelActivation.Size = New System.Drawing.Size(622, 25)
        Me.panelActivation.TabIndex = 22
        Me.panelActivation.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.rbEnterActivationCode)
        Me.Panel4.Controls.Add(Me.rbRunTrialDemo)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(122, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(500, 25)
        Me.Panel4.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Activation"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEnterSerialNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(672, 198)
        Me.Controls.Add(Me.panelActivation)
        Me.Controls.Add(Me.panelActivationCode)
        Me.Controls.Add(Me.panelLicenceID)
        Me.Controls.Add(Me.panelSerialNumber)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnterSerialNumber"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licence"
        Me.TopMost = True
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.panelSerialNumber.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picSerialOk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSerialNotOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLicenceID.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.panelActivationCode.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.picActivationNotOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picActivationOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelActivation.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents panelSerialNumber As System.Windows.Forms.Panel
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents picSerialOk As System.Windows.Forms.PictureBox
    Friend WithEvents imgListActivation As System.Windows.Forms.ImageList
    Friend WithEvents picSerialNotOk As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panelLicenceID As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtLicenceID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelActivationCode As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtActivationCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picActivationNotOK As System.Windows.Forms.PictureBox
    Friend WithEvents picActivationOK As System.Windows.Forms.PictureBox
    Friend WithEvents rbEnterActivationCode As System.Windows.Forms.RadioButton
    Friend WithEvents rbRunTrialDemo As System.Windows.Forms.RadioButton
    Friend WithEvents panelActivation As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
