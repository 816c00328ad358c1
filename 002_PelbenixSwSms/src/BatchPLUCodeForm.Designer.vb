<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchPLUCodeForm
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
        Me.txtPrefix = New System.Windows.Forms.TextBox
        Me.lblPrefix = New System.Windows.Forms.Label
        Me.txtActualCodeLength = New System.Windows.Forms.TextBox
        Me.lblCodeLength = New System.Windows.Forms.Label
        Me.lblSuffix = New System.Windows.Forms.Label
        Me.txtSuffix = New System.Windows.Forms.TextBox
        Me.pnlDialogResult = New System.Windows.Forms.Panel
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.rbPrefixAdd = New System.Windows.Forms.RadioButton
        Me.rbPrefixRemove = New System.Windows.Forms.RadioButton
        Me.rbPrefixChange = New System.Windows.Forms.RadioButton
        Me.rbSuffixChange = New System.Windows.Forms.RadioButton
        Me.rbSuffixRemove = New System.Windows.Forms.RadioButton
        Me.rbSuffixAdd = New System.Windows.Forms.RadioButton
        Me.gbPrefix = New System.Windows.Forms.GroupBox
        Me.gbCodePart = New System.Windows.Forms.GroupBox
        Me.txtActualCodeStart = New System.Windows.Forms.TextBox
        Me.lblCodeLocation = New System.Windows.Forms.Label
        Me.gbSuffix = New System.Windows.Forms.GroupBox
        Me.lblSampleCode = New System.Windows.Forms.Label
        Me.txtSampleCode = New System.Windows.Forms.TextBox
        Me.chkPrefix = New System.Windows.Forms.CheckBox
        Me.chkSuffix = New System.Windows.Forms.CheckBox
        Me.gbPreviousCode = New System.Windows.Forms.GroupBox
        Me.gbNewCode = New System.Windows.Forms.GroupBox
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.gbPrefix.SuspendLayout()
        Me.gbCodePart.SuspendLayout()
        Me.gbSuffix.SuspendLayout()
        Me.gbPreviousCode.SuspendLayout()
        Me.gbNewCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPrefix
        '
        Me.txtPrefix.Enabled = False
        Me.txtPrefix.Location = New System.Drawing.Point(17, 139)
        Me.txtPrefix.MaxLength = 6
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(100, 20)
        Me.txtPrefix.TabIndex = 0
        Me.txtPrefix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrefix
        '
        Me.lblPrefix.AutoSize = True
        Me.lblPrefix.Location = New System.Drawing.Point(14, 123)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(39, 13)
        Me.lblPrefix.TabIndex = 1
        Me.lblPrefix.Text = "Prefix"
        '
        'txtActualCodeLength
        '
        Me.txtActualCodeLength.BackColor = System.Drawing.SystemColors.Info
        Me.txtActualCodeLength.Location = New System.Drawing.Point(176, 36)
        Me.txtActualCodeLength.MaxLength = 1
        Me.txtActualCodeLength.Name = "txtActualCodeLength"
        Me.txtActualCodeLength.Size = New System.Drawing.Size(100, 20)
        Me.txtActualCodeLength.TabIndex = 2
        Me.txtActualCodeLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCodeLength
        '
        Me.lblCodeLength.AutoSize = True
        Me.lblCodeLength.Location = New System.Drawing.Point(173, 20)
        Me.lblCodeLength.Name = "lblCodeLength"
        Me.lblCodeLength.Size = New System.Drawing.Size(39, 13)
        Me.lblCodeLength.TabIndex = 3
        Me.lblCodeLength.Text = "Dlzka"
        '
        'lblSuffix
        '
        Me.lblSuffix.AutoSize = True
        Me.lblSuffix.Location = New System.Drawing.Point(13, 123)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(39, 13)
        Me.lblSuffix.TabIndex = 5
        Me.lblSuffix.Text = "Suffix"
        '
        'txtSuffix
        '
        Me.txtSuffix.Enabled = False
        Me.txtSuffix.Location = New System.Drawing.Point(16, 139)
        Me.txtSuffix.MaxLength = 6
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.Size = New System.Drawing.Size(100, 20)
        Me.txtSuffix.TabIndex = 4
        Me.txtSuffix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 273)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(658, 33)
        Me.pnlDialogResult.TabIndex = 7
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(478, 0)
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
        'rbPrefixAdd
        '
        Me.rbPrefixAdd.AutoSize = True
        Me.rbPrefixAdd.Location = New System.Drawing.Point(17, 28)
        Me.rbPrefixAdd.Name = "rbPrefixAdd"
        Me.rbPrefixAdd.Size = New System.Drawing.Size(58, 17)
        Me.rbPrefixAdd.TabIndex = 8
        Me.rbPrefixAdd.TabStop = True
        Me.rbPrefixAdd.Text = "Pridat"
        Me.rbPrefixAdd.UseVisualStyleBackColor = True
        '
        'rbPrefixRemove
        '
        Me.rbPrefixRemove.AutoSize = True
        Me.rbPrefixRemove.Location = New System.Drawing.Point(17, 51)
        Me.rbPrefixRemove.Name = "rbPrefixRemove"
        Me.rbPrefixRemove.Size = New System.Drawing.Size(56, 17)
        Me.rbPrefixRemove.TabIndex = 9
        Me.rbPrefixRemove.TabStop = True
        Me.rbPrefixRemove.Text = "Ubrat"
        Me.rbPrefixRemove.UseVisualStyleBackColor = True
        '
        'rbPrefixChange
        '
        Me.rbPrefixChange.AutoSize = True
        Me.rbPrefixChange.Location = New System.Drawing.Point(17, 74)
        Me.rbPrefixChange.Name = "rbPrefixChange"
        Me.rbPrefixChange.Size = New System.Drawing.Size(70, 17)
        Me.rbPrefixChange.TabIndex = 10
        Me.rbPrefixChange.TabStop = True
        Me.rbPrefixChange.Text = "Zamenit"
        Me.rbPrefixChange.UseVisualStyleBackColor = True
        '
        'rbSuffixChange
        '
        Me.rbSuffixChange.AutoSize = True
        Me.rbSuffixChange.Location = New System.Drawing.Point(16, 74)
        Me.rbSuffixChange.Name = "rbSuffixChange"
        Me.rbSuffixChange.Size = New System.Drawing.Size(70, 17)
        Me.rbSuffixChange.TabIndex = 13
        Me.rbSuffixChange.TabStop = True
        Me.rbSuffixChange.Text = "Zamenit"
        Me.rbSuffixChange.UseVisualStyleBackColor = True
        '
        'rbSuffixRemove
        '
        Me.rbSuffixRemove.AutoSize = True
        Me.rbSuffixRemove.Location = New System.Drawing.Point(16, 51)
        Me.rbSuffixRemove.Name = "rbSuffixRemove"
        Me.rbSuffixRemove.Size = New System.Drawing.Size(56, 17)
        Me.rbSuffixRemove.TabIndex = 12
        Me.rbSuffixRemove.TabStop = True
        Me.rbSuffixRemove.Text = "Ubrat"
        Me.rbSuffixRemove.UseVisualStyleBackColor = True
        '
        'rbSuffixAdd
        '
        Me.rbSuffixAdd.AutoSize = True
        Me.rbSuffixAdd.Location = New System.Drawing.Point(16, 28)
        Me.rbSuffixAdd.Name = "rbSuffixAdd"
        Me.rbSuffixAdd.Size = New System.Drawing.Size(58, 17)
        Me.rbSuffixAdd.TabIndex = 11
        Me.rbSuffixAdd.TabStop = True
        Me.rbSuffixAdd.Text = "Pridat"
        Me.rbSuffixAdd.UseVisualStyleBackColor = True
        '
        'gbPrefix
        '
        Me.gbPrefix.Controls.Add(Me.txtPrefix)
        Me.gbPrefix.Controls.Add(Me.lblPrefix)
        Me.gbPrefix.Controls.Add(Me.rbPrefixAdd)
        Me.gbPrefix.Controls.Add(Me.rbPrefixRemove)
        Me.gbPrefix.Controls.Add(Me.rbPrefixChange)
        Me.gbPrefix.Enabled = False
        Me.gbPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbPrefix.Location = New System.Drawing.Point(171, 87)
        Me.gbPrefix.Name = "gbPrefix"
        Me.gbPrefix.Size = New System.Drawing.Size(153, 175)
        Me.gbPrefix.TabIndex = 14
        Me.gbPrefix.TabStop = False
        '
        'gbCodePart
        '
        Me.gbCodePart.Controls.Add(Me.txtActualCodeStart)
        Me.gbCodePart.Controls.Add(Me.lblCodeLocation)
        Me.gbCodePart.Controls.Add(Me.txtActualCodeLength)
        Me.gbCodePart.Controls.Add(Me.lblCodeLength)
        Me.gbCodePart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbCodePart.Location = New System.Drawing.Point(171, 12)
        Me.gbCodePart.Name = "gbCodePart"
        Me.gbCodePart.Size = New System.Drawing.Size(312, 69)
        Me.gbCodePart.TabIndex = 15
        Me.gbCodePart.TabStop = False
        Me.gbCodePart.Text = "Cast kodu, ktora musi ostat nezmenea"
        '
        'txtActualCodeStart
        '
        Me.txtActualCodeStart.BackColor = System.Drawing.SystemColors.Info
        Me.txtActualCodeStart.Location = New System.Drawing.Point(20, 36)
        Me.txtActualCodeStart.MaxLength = 1
        Me.txtActualCodeStart.Name = "txtActualCodeStart"
        Me.txtActualCodeStart.Size = New System.Drawing.Size(100, 20)
        Me.txtActualCodeStart.TabIndex = 4
        Me.txtActualCodeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCodeLocation
        '
        Me.lblCodeLocation.AutoSize = True
        Me.lblCodeLocation.Location = New System.Drawing.Point(17, 20)
        Me.lblCodeLocation.Name = "lblCodeLocation"
        Me.lblCodeLocation.Size = New System.Drawing.Size(136, 13)
        Me.lblCodeLocation.TabIndex = 5
        Me.lblCodeLocation.Text = "Pozícia zaciatku zlava"
        '
        'gbSuffix
        '
        Me.gbSuffix.Controls.Add(Me.rbSuffixAdd)
        Me.gbSuffix.Controls.Add(Me.txtSuffix)
        Me.gbSuffix.Controls.Add(Me.lblSuffix)
        Me.gbSuffix.Controls.Add(Me.rbSuffixChange)
        Me.gbSuffix.Controls.Add(Me.rbSuffixRemove)
        Me.gbSuffix.Enabled = False
        Me.gbSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbSuffix.Location = New System.Drawing.Point(330, 87)
        Me.gbSuffix.Name = "gbSuffix"
        Me.gbSuffix.Size = New System.Drawing.Size(153, 175)
        Me.gbSuffix.TabIndex = 16
        Me.gbSuffix.TabStop = False
        '
        'lblSampleCode
        '
        Me.lblSampleCode.BackColor = System.Drawing.Color.Gray
        Me.lblSampleCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSampleCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSampleCode.ForeColor = System.Drawing.Color.White
        Me.lblSampleCode.Location = New System.Drawing.Point(17, 32)
        Me.lblSampleCode.Name = "lblSampleCode"
        Me.lblSampleCode.Size = New System.Drawing.Size(121, 20)
        Me.lblSampleCode.TabIndex = 21
        Me.lblSampleCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSampleCode
        '
        Me.txtSampleCode.BackColor = System.Drawing.Color.White
        Me.txtSampleCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSampleCode.Location = New System.Drawing.Point(17, 36)
        Me.txtSampleCode.MaxLength = 6
        Me.txtSampleCode.Name = "txtSampleCode"
        Me.txtSampleCode.Size = New System.Drawing.Size(100, 20)
        Me.txtSampleCode.TabIndex = 22
        Me.txtSampleCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkPrefix
        '
        Me.chkPrefix.AutoSize = True
        Me.chkPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPrefix.Location = New System.Drawing.Point(178, 85)
        Me.chkPrefix.Name = "chkPrefix"
        Me.chkPrefix.Size = New System.Drawing.Size(99, 17)
        Me.chkPrefix.TabIndex = 23
        Me.chkPrefix.Text = "Zmenit prefix"
        Me.chkPrefix.UseVisualStyleBackColor = True
        '
        'chkSuffix
        '
        Me.chkSuffix.AutoSize = True
        Me.chkSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkSuffix.Location = New System.Drawing.Point(336, 85)
        Me.chkSuffix.Name = "chkSuffix"
        Me.chkSuffix.Size = New System.Drawing.Size(100, 17)
        Me.chkSuffix.TabIndex = 24
        Me.chkSuffix.Text = "Zmenit Suffix"
        Me.chkSuffix.UseVisualStyleBackColor = True
        '
        'gbPreviousCode
        '
        Me.gbPreviousCode.Controls.Add(Me.txtSampleCode)
        Me.gbPreviousCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbPreviousCode.Location = New System.Drawing.Point(12, 12)
        Me.gbPreviousCode.Name = "gbPreviousCode"
        Me.gbPreviousCode.Size = New System.Drawing.Size(153, 69)
        Me.gbPreviousCode.TabIndex = 25
        Me.gbPreviousCode.TabStop = False
        Me.gbPreviousCode.Text = "Povodny kod"
        '
        'gbNewCode
        '
        Me.gbNewCode.Controls.Add(Me.lblSampleCode)
        Me.gbNewCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.gbNewCode.Location = New System.Drawing.Point(488, 193)
        Me.gbNewCode.Name = "gbNewCode"
        Me.gbNewCode.Size = New System.Drawing.Size(153, 69)
        Me.gbNewCode.TabIndex = 26
        Me.gbNewCode.TabStop = False
        Me.gbNewCode.Text = "Novy kod"
        '
        'BatchPLUCodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbNewCode)
        Me.Controls.Add(Me.gbPreviousCode)
        Me.Controls.Add(Me.chkSuffix)
        Me.Controls.Add(Me.chkPrefix)
        Me.Controls.Add(Me.gbSuffix)
        Me.Controls.Add(Me.gbCodePart)
        Me.Controls.Add(Me.gbPrefix)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BatchPLUCodeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hrom. operacie - Kod PLU"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.gbPrefix.ResumeLayout(False)
        Me.gbPrefix.PerformLayout()
        Me.gbCodePart.ResumeLayout(False)
        Me.gbCodePart.PerformLayout()
        Me.gbSuffix.ResumeLayout(False)
        Me.gbSuffix.PerformLayout()
        Me.gbPreviousCode.ResumeLayout(False)
        Me.gbPreviousCode.PerformLayout()
        Me.gbNewCode.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents txtActualCodeLength As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeLength As System.Windows.Forms.Label
    Friend WithEvents lblSuffix As System.Windows.Forms.Label
    Friend WithEvents txtSuffix As System.Windows.Forms.TextBox
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents rbPrefixAdd As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrefixRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrefixChange As System.Windows.Forms.RadioButton
    Friend WithEvents rbSuffixChange As System.Windows.Forms.RadioButton
    Friend WithEvents rbSuffixRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rbSuffixAdd As System.Windows.Forms.RadioButton
    Friend WithEvents gbPrefix As System.Windows.Forms.GroupBox
    Friend WithEvents gbCodePart As System.Windows.Forms.GroupBox
    Friend WithEvents gbSuffix As System.Windows.Forms.GroupBox
    Friend WithEvents lblSampleCode As System.Windows.Forms.Label
    Friend WithEvents txtSampleCode As System.Windows.Forms.TextBox
    Friend WithEvents txtActualCodeStart As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeLocation As System.Windows.Forms.Label
    Friend WithEvents chkPrefix As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuffix As System.Windows.Forms.CheckBox
    Friend WithEvents gbPreviousCode As System.Windows.Forms.GroupBox
    Friend WithEvents gbNewCode As System.Windows.Forms.GroupBox
End Class
