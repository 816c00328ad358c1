<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportUiItem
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
        Me.panelColumnsAvailable = New System.Windows.Forms.Panel()
        Me.cboColumnsAvailable = New System.Windows.Forms.ComboBox()
        Me.panelName = New System.Windows.Forms.Panel()
        Me.lblColumnName = New System.Windows.Forms.Label()
        Me.panelColumnsAvailable.SuspendLayout()
        Me.panelName.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelColumnsAvailable
        '
        Me.panelColumnsAvailable.Controls.Add(Me.cboColumnsAvailable)
        Me.panelColumnsAvailable.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelColumnsAvailable.Location = New System.Drawing.Point(1, 1)
        Me.panelColumnsAvailable.Name = "panelColumnsAvailable"
        Me.panelColumnsAvailable.Padding = New System.Windows.Forms.Padding(0, 3, 0, 5)
        Me.panelColumnsAvailable.Size = New System.Drawing.Size(148, 29)
        Me.panelColumnsAvailable.TabIndex = 1
        '
        'cboColumnsAvailable
        '
        Me.cboColumnsAvailable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboColumnsAvailable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumnsAvailable.FormattingEnabled = True
        Me.cboColumnsAvailable.Location = New System.Drawing.Point(0, 3)
        Me.cboColumnsAvailable.Name = "cboColumnsAvailable"
        Me.cboColumnsAvailable.Size = New System.Drawing.Size(148, 21)
        Me.cboColumnsAvailable.TabIndex = 190
        '
        'panelName
        '
        Me.panelName.BackColor = System.Drawing.Color.Gray
        Me.panelName.Controls.Add(Me.lblColumnName)
        Me.panelName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelName.Location = New System.Drawing.Point(1, 30)
        Me.panelName.Name = "panelName"
        Me.panelName.Padding = New System.Windows.Forms.Padding(1)
        Me.panelName.Size = New System.Drawing.Size(148, 29)
        Me.panelName.TabIndex = 2
        '
        'lblColumnName
        '
        Me.lblColumnName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColumnName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblColumnName.ForeColor = System.Drawing.Color.Transparent
        Me.lblColumnName.Location = New System.Drawing.Point(1, 1)
        Me.lblColumnName.Name = "lblColumnName"
        Me.lblColumnName.Size = New System.Drawing.Size(146, 27)
        Me.lblColumnName.TabIndex = 0
        Me.lblColumnName.Text = "COLUMN NAME : CSV"
        Me.lblColumnName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImportItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.panelName)
        Me.Controls.Add(Me.panelColumnsAvailable)
        Me.Name = "ImportItem"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(150, 60)
        Me.panelColumnsAvailable.ResumeLayout(False)
        Me.panelName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelColumnsAvailable As System.Windows.Forms.Panel
    Friend WithEvents cboColumnsAvailable As System.Windows.Forms.ComboBox
    Friend WithEvents panelName As System.Windows.Forms.Panel
    Friend WithEvents lblColumnName As System.Windows.Forms.Label

End Class
