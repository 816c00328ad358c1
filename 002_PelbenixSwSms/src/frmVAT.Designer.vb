<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVAT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVAT))
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtVATSection = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtVATScale = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnGetArticleCategory = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtVAT5P = New System.Windows.Forms.TextBox()
        Me.txtVAT5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtVAT1P = New System.Windows.Forms.TextBox()
        Me.txtVAT1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtVAT4P = New System.Windows.Forms.TextBox()
        Me.txtVAT4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtVAT2P = New System.Windows.Forms.TextBox()
        Me.txtVAT2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtVAT3P = New System.Windows.Forms.TextBox()
        Me.txtVAT3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 243)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(477, 33)
        Me.pnlDialogResult.TabIndex = 0
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(297, 0)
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
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.txtVATSection)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(12, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 25)
        Me.Panel3.TabIndex = 3
        '
        'txtVATSection
        '
        Me.txtVATSection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVATSection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVATSection.Location = New System.Drawing.Point(127, 6)
        Me.txtVATSection.Name = "txtVATSection"
        Me.txtVATSection.ReadOnly = True
        Me.txtVATSection.Size = New System.Drawing.Size(280, 13)
        Me.txtVATSection.TabIndex = 3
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
        Me.Label1.Text = "SECTION"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Location = New System.Drawing.Point(434, 42)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 20)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.txtVATScale)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 25)
        Me.Panel1.TabIndex = 1
        '
        'txtVATScale
        '
        Me.txtVATScale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVATScale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVATScale.Location = New System.Drawing.Point(127, 6)
        Me.txtVATScale.Name = "txtVATScale"
        Me.txtVATScale.ReadOnly = True
        Me.txtVATScale.Size = New System.Drawing.Size(280, 13)
        Me.txtVATScale.TabIndex = 3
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
        Me.Label2.Text = "SCALE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGetArticleCategory
        '
        Me.btnGetArticleCategory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnGetArticleCategory.Location = New System.Drawing.Point(434, 14)
        Me.btnGetArticleCategory.Name = "btnGetArticleCategory"
        Me.btnGetArticleCategory.Size = New System.Drawing.Size(33, 20)
        Me.btnGetArticleCategory.TabIndex = 2
        Me.btnGetArticleCategory.Text = "..."
        Me.btnGetArticleCategory.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel8.Controls.Add(Me.txtVAT5P)
        Me.Panel8.Controls.Add(Me.txtVAT5)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(12, 207)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(455, 25)
        Me.Panel8.TabIndex = 9
        '
        'txtVAT5P
        '
        Me.txtVAT5P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT5P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT5P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT5P.Location = New System.Drawing.Point(354, 6)
        Me.txtVAT5P.MaxLength = 4
        Me.txtVAT5P.Name = "txtVAT5P"
        Me.txtVAT5P.ReadOnly = True
        Me.txtVAT5P.Size = New System.Drawing.Size(96, 13)
        Me.txtVAT5P.TabIndex = 5
        '
        'txtVAT5
        '
        Me.txtVAT5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT5.Location = New System.Drawing.Point(127, 6)
        Me.txtVAT5.MaxLength = 4
        Me.txtVAT5.Name = "txtVAT5"
        Me.txtVAT5.Size = New System.Drawing.Size(221, 13)
        Me.txtVAT5.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 25)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "VAT 5"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.txtVAT1P)
        Me.Panel2.Controls.Add(Me.txtVAT1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(12, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(455, 25)
        Me.Panel2.TabIndex = 5
        '
        'txtVAT1P
        '
        Me.txtVAT1P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT1P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT1P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT1P.Location = New System.Drawing.Point(354, 6)
        Me.txtVAT1P.MaxLength = 4
        Me.txtVAT1P.Name = "txtVAT1P"
        Me.txtVAT1P.ReadOnly = True
        Me.txtVAT1P.Size = New System.Drawing.Size(96, 13)
        Me.txtVAT1P.TabIndex = 4
        '
        'txtVAT1
        '
        Me.txtVAT1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT1.Location = New System.Drawing.Point(127, 6)
        Me.txtVAT1.MaxLength = 4
        Me.txtVAT1.Name = "txtVAT1"
        Me.txtVAT1.Size = New System.Drawing.Size(221, 13)
        Me.txtVAT1.TabIndex = 3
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
        Me.Label3.Text = "VAT 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BackgroundImage = CType(resources.GetObject("Panel13.BackgroundImage"), System.Drawing.Image)
        Me.Panel13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel13.Controls.Add(Me.txtVAT4P)
        Me.Panel13.Controls.Add(Me.txtVAT4)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Location = New System.Drawing.Point(12, 179)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(455, 25)
        Me.Panel13.TabIndex = 8
        '
        'txtVAT4P
        '
        Me.txtVAT4P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT4P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT4P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT4P.Location = New System.Drawing.Point(354, 6)
        Me.txtVAT4P.MaxLength = 4
        Me.txtVAT4P.Name = "txtVAT4P"
        Me.txtVAT4P.ReadOnly = True
        Me.txtVAT4P.Size = New System.Drawing.Size(96, 13)
        Me.txtVAT4P.TabIndex = 5
        '
        'txtVAT4
        '
        Me.txtVAT4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT4.Location = New System.Drawing.Point(127, 6)
        Me.txtVAT4.MaxLength = 4
        Me.txtVAT4.Name = "txtVAT4"
        Me.txtVAT4.Size = New System.Drawing.Size(221, 13)
        Me.txtVAT4.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 25)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "VAT 4"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackgroundImage = CType(resources.GetObject("Panel11.BackgroundImage"), System.Drawing.Image)
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel11.Controls.Add(Me.txtVAT2P)
        Me.Panel11.Controls.Add(Me.txtVAT2)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Location = New System.Drawing.Point(12, 123)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(455, 25)
        Me.Panel11.TabIndex = 6
        '
        'txtVAT2P
        '
        Me.txtVAT2P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT2P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT2P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT2P.Location = New System.Drawing.Point(354, 6)
        Me.txtVAT2P.MaxLength = 4
        Me.txtVAT2P.Name = "txtVAT2P"
        Me.txtVAT2P.ReadOnly = True
        Me.txtVAT2P.Size = New System.Drawing.Size(96, 13)
        Me.txtVAT2P.TabIndex = 5
        '
        'txtVAT2
        '
        Me.txtVAT2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT2.Location = New System.Drawing.Point(127, 6)
        Me.txtVAT2.MaxLength = 4
        Me.txtVAT2.Name = "txtVAT2"
        Me.txtVAT2.Size = New System.Drawing.Size(221, 13)
        Me.txtVAT2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 25)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "VAT 2"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel12.Controls.Add(Me.txtVAT3P)
        Me.Panel12.Controls.Add(Me.txtVAT3)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Location = New System.Drawing.Point(12, 151)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(455, 25)
        Me.Panel12.TabIndex = 7
        '
        'txtVAT3P
        '
        Me.txtVAT3P.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT3P.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT3P.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT3P.Location = New System.Drawing.Point(354, 6)
        Me.txtVAT3P.MaxLength = 4
        Me.txtVAT3P.Name = "txtVAT3P"
        Me.txtVAT3P.ReadOnly = True
        Me.txtVAT3P.Size = New System.Drawing.Size(96, 13)
        Me.txtVAT3P.TabIndex = 5
        '
        'txtVAT3
        '
        Me.txtVAT3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT3.Location = New System.Drawing.Point(127, 6)
        Me.txtVAT3.MaxLength = 4
        Me.txtVAT3.Name = "txtVAT3"
        Me.txtVAT3.Size = New System.Drawing.Size(221, 13)
        Me.txtVAT3.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 25)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "VAT 3"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(477, 276)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnGetArticleCategory)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmVAT"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtVATSection As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtVATScale As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnGetArticleCategory As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtVAT5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtVAT1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents txtVAT4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtVAT2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents txtVAT3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVAT5P As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT1P As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT4P As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT2P As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT3P As System.Windows.Forms.TextBox

End Class
