<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextBlockUIE
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextBlockUIE))
        Me.panelTextContent = New System.Windows.Forms.Panel()
        Me.rtxTextContent = New System.Windows.Forms.RichTextBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.panelTools = New System.Windows.Forms.Panel()
        Me.picChatacters = New System.Windows.Forms.PictureBox()
        Me.picLines = New System.Windows.Forms.PictureBox()
        Me.lblChatacters = New System.Windows.Forms.Label()
        Me.lblPrinterLinesNeeded = New System.Windows.Forms.Label()
        Me.panelPrinterSettings = New System.Windows.Forms.Panel()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.lblLinesCount = New System.Windows.Forms.Label()
        Me.lblCharactersCount = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtPrnLinesCount = New System.Windows.Forms.TextBox()
        Me.txtPrnLineLength = New System.Windows.Forms.TextBox()
        Me.txtFontName = New System.Windows.Forms.TextBox()
        Me.panelProduct = New System.Windows.Forms.Panel()
        Me.panelLabel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRemove_PRNSettings = New System.Windows.Forms.Button()
        Me.panelTextContent.SuspendLayout()
        Me.panelTools.SuspendLayout()
        CType(Me.picChatacters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPrinterSettings.SuspendLayout()
        Me.panelProduct.SuspendLayout()
        Me.panelLabel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelTextContent
        '
        Me.panelTextContent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelTextContent.Controls.Add(Me.rtxTextContent)
        Me.panelTextContent.Controls.Add(Me.lblCaption)
        Me.panelTextContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTextContent.Location = New System.Drawing.Point(0, 0)
        Me.panelTextContent.Name = "panelTextContent"
        Me.panelTextContent.Size = New System.Drawing.Size(326, 82)
        Me.panelTextContent.TabIndex = 0
        '
        'rtxTextContent
        '
        Me.rtxTextContent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxTextContent.DetectUrls = False
        Me.rtxTextContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxTextContent.Location = New System.Drawing.Point(0, 18)
        Me.rtxTextContent.MaxLength = 1000
        Me.rtxTextContent.Name = "rtxTextContent"
        Me.rtxTextContent.Size = New System.Drawing.Size(322, 60)
        Me.rtxTextContent.TabIndex = 47
        Me.rtxTextContent.Text = ""
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.Color.GreenYellow
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(322, 18)
        Me.lblCaption.TabIndex = 48
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(40, 44)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(24, 30)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Visible = False
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.FlatAppearance.BorderSize = 0
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.Location = New System.Drawing.Point(40, 8)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(24, 30)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.UseVisualStyleBackColor = True
        Me.btnRemove.Visible = False
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveDown.FlatAppearance.BorderSize = 0
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.Location = New System.Drawing.Point(11, 44)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(24, 30)
        Me.btnMoveDown.TabIndex = 3
        Me.btnMoveDown.UseVisualStyleBackColor = True
        Me.btnMoveDown.Visible = False
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveUp.FlatAppearance.BorderSize = 0
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.Location = New System.Drawing.Point(10, 8)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(24, 30)
        Me.btnMoveUp.TabIndex = 4
        Me.btnMoveUp.UseVisualStyleBackColor = True
        Me.btnMoveUp.Visible = False
        '
        'panelTools
        '
        Me.panelTools.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelTools.Controls.Add(Me.picChatacters)
        Me.panelTools.Controls.Add(Me.picLines)
        Me.panelTools.Controls.Add(Me.lblChatacters)
        Me.panelTools.Controls.Add(Me.lblPrinterLinesNeeded)
        Me.panelTools.Controls.Add(Me.btnMoveUp)
        Me.panelTools.Controls.Add(Me.btnAdd)
        Me.panelTools.Controls.Add(Me.btnRemove)
        Me.panelTools.Controls.Add(Me.btnMoveDown)
        Me.panelTools.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelTools.Location = New System.Drawing.Point(326, 0)
        Me.panelTools.Name = "panelTools"
        Me.panelTools.Size = New System.Drawing.Size(76, 82)
        Me.panelTools.TabIndex = 5
        '
        'picChatacters
        '
        Me.picChatacters.BackgroundImage = CType(resources.GetObject("picChatacters.BackgroundImage"), System.Drawing.Image)
        Me.picChatacters.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picChatacters.Location = New System.Drawing.Point(6, 41)
        Me.picChatacters.Name = "picChatacters"
        Me.picChatacters.Size = New System.Drawing.Size(20, 20)
        Me.picChatacters.TabIndex = 8
        Me.picChatacters.TabStop = False
        '
        'picLines
        '
        Me.picLines.BackgroundImage = CType(resources.GetObject("picLines.BackgroundImage"), System.Drawing.Image)
        Me.picLines.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLines.Location = New System.Drawing.Point(6, 15)
        Me.picLines.Name = "picLines"
        Me.picLines.Size = New System.Drawing.Size(20, 20)
        Me.picLines.TabIndex = 6
        Me.picLines.TabStop = False
        '
        'lblChatacters
        '
        Me.lblChatacters.AutoSize = True
        Me.lblChatacters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblChatacters.Location = New System.Drawing.Point(26, 45)
        Me.lblChatacters.Name = "lblChatacters"
        Me.lblChatacters.Size = New System.Drawing.Size(14, 13)
        Me.lblChatacters.TabIndex = 7
        Me.lblChatacters.Text = "0"
        '
        'lblPrinterLinesNeeded
        '
        Me.lblPrinterLinesNeeded.AutoSize = True
        Me.lblPrinterLinesNeeded.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrinterLinesNeeded.Location = New System.Drawing.Point(26, 19)
        Me.lblPrinterLinesNeeded.Name = "lblPrinterLinesNeeded"
        Me.lblPrinterLinesNeeded.Size = New System.Drawing.Size(14, 13)
        Me.lblPrinterLinesNeeded.TabIndex = 5
        Me.lblPrinterLinesNeeded.Text = "0"
        '
        'panelPrinterSettings
        '
        Me.panelPrinterSettings.BackColor = System.Drawing.SystemColors.Control
        Me.panelPrinterSettings.Controls.Add(Me.lblFontName)
        Me.panelPrinterSettings.Controls.Add(Me.lblLinesCount)
        Me.panelPrinterSettings.Controls.Add(Me.lblCharactersCount)
        Me.panelPrinterSettings.Controls.Add(Me.txtName)
        Me.panelPrinterSettings.Controls.Add(Me.txtPrnLinesCount)
        Me.panelPrinterSettings.Controls.Add(Me.txtPrnLineLength)
        Me.panelPrinterSettings.Controls.Add(Me.txtFontName)
        Me.panelPrinterSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPrinterSettings.Location = New System.Drawing.Point(3, 3)
        Me.panelPrinterSettings.Name = "panelPrinterSettings"
        Me.panelPrinterSettings.Padding = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.panelPrinterSettings.Size = New System.Drawing.Size(352, 76)
        Me.panelPrinterSettings.TabIndex = 49
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(243, 25)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(28, 13)
        Me.lblFontName.TabIndex = 6
        Me.lblFontName.Text = "Font"
        '
        'lblLinesCount
        '
        Me.lblLinesCount.AutoSize = True
        Me.lblLinesCount.Location = New System.Drawing.Point(6, 51)
        Me.lblLinesCount.Name = "lblLinesCount"
        Me.lblLinesCount.Size = New System.Drawing.Size(124, 13)
        Me.lblLinesCount.TabIndex = 5
        Me.lblLinesCount.Text = "Pocet riadkov PRINTER"
        '
        'lblCharactersCount
        '
        Me.lblCharactersCount.AutoSize = True
        Me.lblCharactersCount.Location = New System.Drawing.Point(6, 25)
        Me.lblCharactersCount.Name = "lblCharactersCount"
        Me.lblCharactersCount.Size = New System.Drawing.Size(151, 13)
        Me.lblCharactersCount.TabIndex = 4
        Me.lblCharactersCount.Text = "Pocet znakov PRINTER LINE"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.GreenYellow
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtName.Location = New System.Drawing.Point(9, 6)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(308, 13)
        Me.txtName.TabIndex = 3
        '
        'txtPrnLinesCount
        '
        Me.txtPrnLinesCount.Location = New System.Drawing.Point(177, 48)
        Me.txtPrnLinesCount.MaxLength = 3
        Me.txtPrnLinesCount.Name = "txtPrnLinesCount"
        Me.txtPrnLinesCount.Size = New System.Drawing.Size(52, 20)
        Me.txtPrnLinesCount.TabIndex = 2
        Me.txtPrnLinesCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrnLineLength
        '
        Me.txtPrnLineLength.Location = New System.Drawing.Point(177, 22)
        Me.txtPrnLineLength.MaxLength = 2
        Me.txtPrnLineLength.Name = "txtPrnLineLength"
        Me.txtPrnLineLength.Size = New System.Drawing.Size(52, 20)
        Me.txtPrnLineLength.TabIndex = 1
        Me.txtPrnLineLength.Text = " "
        Me.txtPrnLineLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFontName
        '
        Me.txtFontName.Location = New System.Drawing.Point(245, 48)
        Me.txtFontName.MaxLength = 50
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.Size = New System.Drawing.Size(83, 20)
        Me.txtFontName.TabIndex = 0
        '
        'panelProduct
        '
        Me.panelProduct.Controls.Add(Me.panelTextContent)
        Me.panelProduct.Controls.Add(Me.panelTools)
        Me.panelProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelProduct.Location = New System.Drawing.Point(0, 0)
        Me.panelProduct.Name = "panelProduct"
        Me.panelProduct.Size = New System.Drawing.Size(402, 82)
        Me.panelProduct.TabIndex = 2
        '
        'panelLabel
        '
        Me.panelLabel.Controls.Add(Me.panelPrinterSettings)
        Me.panelLabel.Controls.Add(Me.Panel1)
        Me.panelLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLabel.Location = New System.Drawing.Point(0, 0)
        Me.panelLabel.Name = "panelLabel"
        Me.panelLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.panelLabel.Size = New System.Drawing.Size(402, 82)
        Me.panelLabel.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnRemove_PRNSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(355, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(44, 76)
        Me.Panel1.TabIndex = 50
        '
        'btnRemove_PRNSettings
        '
        Me.btnRemove_PRNSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove_PRNSettings.FlatAppearance.BorderSize = 0
        Me.btnRemove_PRNSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove_PRNSettings.Image = CType(resources.GetObject("btnRemove_PRNSettings.Image"), System.Drawing.Image)
        Me.btnRemove_PRNSettings.Location = New System.Drawing.Point(8, 0)
        Me.btnRemove_PRNSettings.Name = "btnRemove_PRNSettings"
        Me.btnRemove_PRNSettings.Size = New System.Drawing.Size(24, 24)
        Me.btnRemove_PRNSettings.TabIndex = 2
        Me.btnRemove_PRNSettings.UseVisualStyleBackColor = True
        '
        'TextBlockUIE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.panelLabel)
        Me.Controls.Add(Me.panelProduct)
        Me.Name = "TextBlockUIE"
        Me.Size = New System.Drawing.Size(402, 82)
        Me.panelTextContent.ResumeLayout(False)
        Me.panelTools.ResumeLayout(False)
        Me.panelTools.PerformLayout()
        CType(Me.picChatacters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPrinterSettings.ResumeLayout(False)
        Me.panelPrinterSettings.PerformLayout()
        Me.panelProduct.ResumeLayout(False)
        Me.panelLabel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTextContent As System.Windows.Forms.Panel
    Friend WithEvents rtxTextContent As System.Windows.Forms.RichTextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents panelTools As System.Windows.Forms.Panel
    Friend WithEvents picLines As System.Windows.Forms.PictureBox
    Friend WithEvents lblPrinterLinesNeeded As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents picChatacters As System.Windows.Forms.PictureBox
    Friend WithEvents lblChatacters As System.Windows.Forms.Label
    Friend WithEvents panelPrinterSettings As System.Windows.Forms.Panel
    Friend WithEvents txtPrnLineLength As System.Windows.Forms.TextBox
    Friend WithEvents txtFontName As System.Windows.Forms.TextBox
    Friend WithEvents txtPrnLinesCount As System.Windows.Forms.TextBox
    Friend WithEvents panelProduct As System.Windows.Forms.Panel
    Friend WithEvents panelLabel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRemove_PRNSettings As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents lblLinesCount As System.Windows.Forms.Label
    Friend WithEvents lblCharactersCount As System.Windows.Forms.Label

End Class
