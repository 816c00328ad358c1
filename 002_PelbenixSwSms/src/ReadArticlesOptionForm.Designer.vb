<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReadArticlesOptionForm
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
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.rbDontImport = New System.Windows.Forms.RadioButton()
        Me.rbCreateNew = New System.Windows.Forms.RadioButton()
        Me.rbOverWrite = New System.Windows.Forms.RadioButton()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.rbKeepAsReaded = New System.Windows.Forms.RadioButton()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 158)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(364, 33)
        Me.pnlDialogResult.TabIndex = 6
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(184, 0)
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
        'rbDontImport
        '
        Me.rbDontImport.AutoSize = True
        Me.rbDontImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbDontImport.Location = New System.Drawing.Point(39, 126)
        Me.rbDontImport.Name = "rbDontImport"
        Me.rbDontImport.Size = New System.Drawing.Size(101, 17)
        Me.rbDontImport.TabIndex = 2
        Me.rbDontImport.TabStop = True
        Me.rbDontImport.Text = "Neimportovať"
        Me.rbDontImport.UseVisualStyleBackColor = True
        '
        'rbCreateNew
        '
        Me.rbCreateNew.AutoSize = True
        Me.rbCreateNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbCreateNew.Location = New System.Drawing.Point(39, 57)
        Me.rbCreateNew.Name = "rbCreateNew"
        Me.rbCreateNew.Size = New System.Drawing.Size(259, 17)
        Me.rbCreateNew.TabIndex = 0
        Me.rbCreateNew.TabStop = True
        Me.rbCreateNew.Text = "Uložiť na novú pozíciu (prečíslovať PLU)"
        Me.rbCreateNew.UseVisualStyleBackColor = True
        '
        'rbOverWrite
        '
        Me.rbOverWrite.AutoSize = True
        Me.rbOverWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbOverWrite.Location = New System.Drawing.Point(39, 80)
        Me.rbOverWrite.Name = "rbOverWrite"
        Me.rbOverWrite.Size = New System.Drawing.Size(163, 17)
        Me.rbOverWrite.TabIndex = 1
        Me.rbOverWrite.TabStop = True
        Me.rbOverWrite.Text = "Prepísať existujúce PLU"
        Me.rbOverWrite.UseVisualStyleBackColor = True
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(12, 18)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(275, 13)
        Me.lblCaption.TabIndex = 8
        Me.lblCaption.Text = "Pri existujúcom čísle PLU vykonať nasledovné:"
        '
        'rbKeepAsReaded
        '
        Me.rbKeepAsReaded.AutoSize = True
        Me.rbKeepAsReaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbKeepAsReaded.Location = New System.Drawing.Point(39, 103)
        Me.rbKeepAsReaded.Name = "rbKeepAsReaded"
        Me.rbKeepAsReaded.Size = New System.Drawing.Size(210, 17)
        Me.rbKeepAsReaded.TabIndex = 9
        Me.rbKeepAsReaded.TabStop = True
        Me.rbKeepAsReaded.Text = "Ponechať tak ako bolo načítané"
        Me.rbKeepAsReaded.UseVisualStyleBackColor = True
        '
        'ReadArticlesOptionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 191)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbKeepAsReaded)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.rbOverWrite)
        Me.Controls.Add(Me.rbCreateNew)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.Controls.Add(Me.rbDontImport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "ReadArticlesOptionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import"
        Me.pnlDialogResult.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents rbDontImport As System.Windows.Forms.RadioButton
    Friend WithEvents rbCreateNew As System.Windows.Forms.RadioButton
    Friend WithEvents rbOverWrite As System.Windows.Forms.RadioButton
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents rbKeepAsReaded As System.Windows.Forms.RadioButton
End Class
