<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.chkAutoEraseTickets = New System.Windows.Forms.CheckBox()
        Me.txtAppIpPrefix = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSetFont = New System.Windows.Forms.Button()
        Me.txtAppDefaultFont = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAppWeightDecimalPoint = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAppPriceDecimalPoint = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSetLanguage = New System.Windows.Forms.Button()
        Me.txtAppLanguage = New System.Windows.Forms.TextBox()
        Me.chkAutoTicketReadingAfterStartup = New System.Windows.Forms.CheckBox()
        Me.chkUseGlobalOrderNumber = New System.Windows.Forms.CheckBox()
        Me.chkUseGlobalBatchNumber = New System.Windows.Forms.CheckBox()
        Me.chkRememberLastBatchNumber = New System.Windows.Forms.CheckBox()
        Me.chkRememberLastOrderNumber = New System.Windows.Forms.CheckBox()
        Me.rbRunInWindow = New System.Windows.Forms.RadioButton()
        Me.rbRunInTrayIcon = New System.Windows.Forms.RadioButton()
        Me.gbStartupOption = New System.Windows.Forms.GroupBox()
        Me.chkExpandShopTree = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkApplyAutorestart = New System.Windows.Forms.CheckBox()
        Me.txtAutoRestartTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.gbStartupOption.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.CheckBox1)
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Controls.Add(Me.chkAutoEraseTickets)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 328)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(526, 33)
        Me.pnlDialogResult.TabIndex = 4
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(77, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(194, 17)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "Auto erase ticket if number reached"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(346, 0)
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
        'chkAutoEraseTickets
        '
        Me.chkAutoEraseTickets.AutoSize = True
        Me.chkAutoEraseTickets.Location = New System.Drawing.Point(33, 9)
        Me.chkAutoEraseTickets.Name = "chkAutoEraseTickets"
        Me.chkAutoEraseTickets.Size = New System.Drawing.Size(157, 17)
        Me.chkAutoEraseTickets.TabIndex = 30
        Me.chkAutoEraseTickets.Text = "Auto erase ticket if new day"
        Me.chkAutoEraseTickets.UseVisualStyleBackColor = True
        Me.chkAutoEraseTickets.Visible = False
        '
        'txtAppIpPrefix
        '
        Me.txtAppIpPrefix.BackColor = System.Drawing.Color.White
        Me.txtAppIpPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppIpPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAppIpPrefix.Location = New System.Drawing.Point(156, 53)
        Me.txtAppIpPrefix.Name = "txtAppIpPrefix"
        Me.txtAppIpPrefix.Size = New System.Drawing.Size(320, 20)
        Me.txtAppIpPrefix.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(30, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 25)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "IP prefix"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(30, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Language"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSetFont
        '
        Me.btnSetFont.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetFont.Location = New System.Drawing.Point(443, 79)
        Me.btnSetFont.Name = "btnSetFont"
        Me.btnSetFont.Size = New System.Drawing.Size(33, 20)
        Me.btnSetFont.TabIndex = 22
        Me.btnSetFont.Text = "..."
        Me.btnSetFont.UseVisualStyleBackColor = False
        '
        'txtAppDefaultFont
        '
        Me.txtAppDefaultFont.BackColor = System.Drawing.Color.White
        Me.txtAppDefaultFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppDefaultFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAppDefaultFont.Location = New System.Drawing.Point(156, 79)
        Me.txtAppDefaultFont.MaxLength = 12
        Me.txtAppDefaultFont.Name = "txtAppDefaultFont"
        Me.txtAppDefaultFont.ReadOnly = True
        Me.txtAppDefaultFont.Size = New System.Drawing.Size(280, 20)
        Me.txtAppDefaultFont.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(30, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 25)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Default Font"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAppWeightDecimalPoint
        '
        Me.txtAppWeightDecimalPoint.BackColor = System.Drawing.Color.White
        Me.txtAppWeightDecimalPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppWeightDecimalPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAppWeightDecimalPoint.Location = New System.Drawing.Point(156, 131)
        Me.txtAppWeightDecimalPoint.MaxLength = 1
        Me.txtAppWeightDecimalPoint.Name = "txtAppWeightDecimalPoint"
        Me.txtAppWeightDecimalPoint.Size = New System.Drawing.Size(317, 20)
        Me.txtAppWeightDecimalPoint.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(30, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 25)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "WEIGHT DEC.P."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAppPriceDecimalPoint
        '
        Me.txtAppPriceDecimalPoint.BackColor = System.Drawing.Color.White
        Me.txtAppPriceDecimalPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppPriceDecimalPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAppPriceDecimalPoint.Location = New System.Drawing.Point(156, 105)
        Me.txtAppPriceDecimalPoint.MaxLength = 1
        Me.txtAppPriceDecimalPoint.Name = "txtAppPriceDecimalPoint"
        Me.txtAppPriceDecimalPoint.Size = New System.Drawing.Size(317, 20)
        Me.txtAppPriceDecimalPoint.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(23, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 25)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "PRICE DEC. P."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSetLanguage
        '
        Me.btnSetLanguage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSetLanguage.Location = New System.Drawing.Point(443, 26)
        Me.btnSetLanguage.Name = "btnSetLanguage"
        Me.btnSetLanguage.Size = New System.Drawing.Size(33, 20)
        Me.btnSetLanguage.TabIndex = 26
        Me.btnSetLanguage.Text = "..."
        Me.btnSetLanguage.UseVisualStyleBackColor = False
        '
        'txtAppLanguage
        '
        Me.txtAppLanguage.BackColor = System.Drawing.Color.White
        Me.txtAppLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAppLanguage.Location = New System.Drawing.Point(156, 27)
        Me.txtAppLanguage.MaxLength = 12
        Me.txtAppLanguage.Name = "txtAppLanguage"
        Me.txtAppLanguage.ReadOnly = True
        Me.txtAppLanguage.Size = New System.Drawing.Size(280, 20)
        Me.txtAppLanguage.TabIndex = 18
        '
        'chkAutoTicketReadingAfterStartup
        '
        Me.chkAutoTicketReadingAfterStartup.AutoSize = True
        Me.chkAutoTicketReadingAfterStartup.Location = New System.Drawing.Point(45, 54)
        Me.chkAutoTicketReadingAfterStartup.Name = "chkAutoTicketReadingAfterStartup"
        Me.chkAutoTicketReadingAfterStartup.Size = New System.Drawing.Size(174, 17)
        Me.chkAutoTicketReadingAfterStartup.TabIndex = 27
        Me.chkAutoTicketReadingAfterStartup.Text = "Auto ticket reading after startup"
        Me.chkAutoTicketReadingAfterStartup.UseVisualStyleBackColor = True
        '
        'chkUseGlobalOrderNumber
        '
        Me.chkUseGlobalOrderNumber.AutoSize = True
        Me.chkUseGlobalOrderNumber.Location = New System.Drawing.Point(29, 250)
        Me.chkUseGlobalOrderNumber.Name = "chkUseGlobalOrderNumber"
        Me.chkUseGlobalOrderNumber.Size = New System.Drawing.Size(144, 17)
        Me.chkUseGlobalOrderNumber.TabIndex = 28
        Me.chkUseGlobalOrderNumber.Text = "Use global  order number"
        Me.chkUseGlobalOrderNumber.UseVisualStyleBackColor = True
        '
        'chkUseGlobalBatchNumber
        '
        Me.chkUseGlobalBatchNumber.AutoSize = True
        Me.chkUseGlobalBatchNumber.Location = New System.Drawing.Point(29, 273)
        Me.chkUseGlobalBatchNumber.Name = "chkUseGlobalBatchNumber"
        Me.chkUseGlobalBatchNumber.Size = New System.Drawing.Size(147, 17)
        Me.chkUseGlobalBatchNumber.TabIndex = 29
        Me.chkUseGlobalBatchNumber.Text = "Use global  batch number"
        Me.chkUseGlobalBatchNumber.UseVisualStyleBackColor = True
        '
        'chkRememberLastBatchNumber
        '
        Me.chkRememberLastBatchNumber.AutoSize = True
        Me.chkRememberLastBatchNumber.Location = New System.Drawing.Point(305, 273)
        Me.chkRememberLastBatchNumber.Name = "chkRememberLastBatchNumber"
        Me.chkRememberLastBatchNumber.Size = New System.Drawing.Size(159, 17)
        Me.chkRememberLastBatchNumber.TabIndex = 32
        Me.chkRememberLastBatchNumber.Text = "Remeber last  batch number"
        Me.chkRememberLastBatchNumber.UseVisualStyleBackColor = True
        '
        'chkRememberLastOrderNumber
        '
        Me.chkRememberLastOrderNumber.AutoSize = True
        Me.chkRememberLastOrderNumber.Location = New System.Drawing.Point(305, 250)
        Me.chkRememberLastOrderNumber.Name = "chkRememberLastOrderNumber"
        Me.chkRememberLastOrderNumber.Size = New System.Drawing.Size(164, 17)
        Me.chkRememberLastOrderNumber.TabIndex = 31
        Me.chkRememberLastOrderNumber.Text = "Remember last  order number"
        Me.chkRememberLastOrderNumber.UseVisualStyleBackColor = True
        '
        'rbRunInWindow
        '
        Me.rbRunInWindow.AutoSize = True
        Me.rbRunInWindow.Location = New System.Drawing.Point(3, 3)
        Me.rbRunInWindow.Name = "rbRunInWindow"
        Me.rbRunInWindow.Size = New System.Drawing.Size(64, 17)
        Me.rbRunInWindow.TabIndex = 33
        Me.rbRunInWindow.TabStop = True
        Me.rbRunInWindow.Text = "Window"
        Me.rbRunInWindow.UseVisualStyleBackColor = True
        '
        'rbRunInTrayIcon
        '
        Me.rbRunInTrayIcon.AutoSize = True
        Me.rbRunInTrayIcon.Location = New System.Drawing.Point(73, 3)
        Me.rbRunInTrayIcon.Name = "rbRunInTrayIcon"
        Me.rbRunInTrayIcon.Size = New System.Drawing.Size(69, 17)
        Me.rbRunInTrayIcon.TabIndex = 34
        Me.rbRunInTrayIcon.TabStop = True
        Me.rbRunInTrayIcon.Text = "Tray icon"
        Me.rbRunInTrayIcon.UseVisualStyleBackColor = True
        '
        'gbStartupOption
        '
        Me.gbStartupOption.Controls.Add(Me.chkExpandShopTree)
        Me.gbStartupOption.Controls.Add(Me.FlowLayoutPanel1)
        Me.gbStartupOption.Controls.Add(Me.chkAutoTicketReadingAfterStartup)
        Me.gbStartupOption.Location = New System.Drawing.Point(12, 167)
        Me.gbStartupOption.Name = "gbStartupOption"
        Me.gbStartupOption.Size = New System.Drawing.Size(501, 77)
        Me.gbStartupOption.TabIndex = 35
        Me.gbStartupOption.TabStop = False
        Me.gbStartupOption.Text = "StartUpOptions"
        '
        'chkExpandShopTree
        '
        Me.chkExpandShopTree.AutoSize = True
        Me.chkExpandShopTree.Location = New System.Drawing.Point(293, 54)
        Me.chkExpandShopTree.Name = "chkExpandShopTree"
        Me.chkExpandShopTree.Size = New System.Drawing.Size(109, 17)
        Me.chkExpandShopTree.TabIndex = 35
        Me.chkExpandShopTree.Text = "Expand shop tree"
        Me.chkExpandShopTree.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rbRunInWindow)
        Me.FlowLayoutPanel1.Controls.Add(Me.rbRunInTrayIcon)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(14, 19)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(481, 29)
        Me.FlowLayoutPanel1.TabIndex = 35
        '
        'chkApplyAutorestart
        '
        Me.chkApplyAutorestart.AutoSize = True
        Me.chkApplyAutorestart.Location = New System.Drawing.Point(29, 297)
        Me.chkApplyAutorestart.Name = "chkApplyAutorestart"
        Me.chkApplyAutorestart.Size = New System.Drawing.Size(216, 17)
        Me.chkApplyAutorestart.TabIndex = 36
        Me.chkApplyAutorestart.Text = "Apply scale autorestart (Euroscales only)"
        Me.chkApplyAutorestart.UseVisualStyleBackColor = True
        '
        'txtAutoRestartTime
        '
        Me.txtAutoRestartTime.BackColor = System.Drawing.Color.White
        Me.txtAutoRestartTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAutoRestartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAutoRestartTime.Location = New System.Drawing.Point(305, 296)
        Me.txtAutoRestartTime.MaxLength = 6
        Me.txtAutoRestartTime.Name = "txtAutoRestartTime"
        Me.txtAutoRestartTime.ReadOnly = True
        Me.txtAutoRestartTime.Size = New System.Drawing.Size(73, 20)
        Me.txtAutoRestartTime.TabIndex = 37
        Me.txtAutoRestartTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(384, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "ms"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(526, 361)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAutoRestartTime)
        Me.Controls.Add(Me.chkApplyAutorestart)
        Me.Controls.Add(Me.gbStartupOption)
        Me.Controls.Add(Me.chkRememberLastBatchNumber)
        Me.Controls.Add(Me.chkRememberLastOrderNumber)
        Me.Controls.Add(Me.chkUseGlobalBatchNumber)
        Me.Controls.Add(Me.chkUseGlobalOrderNumber)
        Me.Controls.Add(Me.txtAppWeightDecimalPoint)
        Me.Controls.Add(Me.txtAppPriceDecimalPoint)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAppDefaultFont)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtAppIpPrefix)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAppLanguage)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnSetLanguage)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSetFont)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSettings"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.gbStartupOption.ResumeLayout(False)
        Me.gbStartupOption.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtAppIpPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSetFont As System.Windows.Forms.Button
    Friend WithEvents txtAppDefaultFont As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAppWeightDecimalPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAppPriceDecimalPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSetLanguage As System.Windows.Forms.Button
    Friend WithEvents txtAppLanguage As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoTicketReadingAfterStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseGlobalOrderNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseGlobalBatchNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoEraseTickets As System.Windows.Forms.CheckBox
    Friend WithEvents chkRememberLastBatchNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkRememberLastOrderNumber As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents rbRunInWindow As System.Windows.Forms.RadioButton
    Friend WithEvents rbRunInTrayIcon As System.Windows.Forms.RadioButton
    Friend WithEvents gbStartupOption As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkExpandShopTree As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyAutorestart As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoRestartTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
