#Region "Imports"

Imports Fenverio.Infragistics.Win.UltraWinDataSource
Imports Fenverio.Infragistics.Win.UltraWinGrid
Imports fenverio.infragistics.win
Imports Fenverio.Infragistics.Win.UltraWinTabControl
Imports Fenverio.Infragistics.Win.UltraWinTree
Imports System.Windows.Forms
Imports System.Drawing

#End Region

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.panelPelravioKey13.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey13.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey13.TabIndex = 3
        '
        'lblPelravioKey13
        '
        Me.lblPelravioKey13.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey13.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey13.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey13.Name = "lblPelravioKey13"
        Me.lblPelravioKey13.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey13.TabIndex = 3
        Me.lblPelravioKey13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(51, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 36)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "13"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey29
        '
        Me.panelPelravioKey29.AllowDrop = True
        Me.panelPelravioKey29.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey29.Controls.Add(Me.lblPelravioKey29)
        Me.panelPelravioKey29.Controls.Add(Me.Label14)
        Me.panelPelravioKey29.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey29.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey29.Name = "panelPelravioKey29"
        Me.panelPelravioKey29.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey29.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey29.TabIndex = 2
        '
        'lblPelravioKey29
        '
        Me.lblPelravioKey29.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey29.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey29.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey29.Name = "lblPelravioKey29"
        Me.lblPelravioKey29.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey29.TabIndex = 2
        Me.lblPelravioKey29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Location = New System.Drawing.Point(51, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 36)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "29"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel56
        '
        Me.Panel56.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel56.Controls.Add(Me.panelPelravioKey12)
        Me.Panel56.Controls.Add(Me.panelPelravioKey28)
        Me.Panel56.Location = New System.Drawing.Point(246, 164)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel56.Size = New System.Drawing.Size(76, 76)
        Me.Panel56.TabIndex = 52
        '
        'panelPelravioKey12
        '
        Me.panelPelravioKey12.AllowDrop = True
        Me.panelPelravioKey12.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey12.Controls.Add(Me.lblPelravioKey12)
        Me.panelPelravioKey12.Controls.Add(Me.Label29)
        Me.panelPelravioKey12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey12.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey12.Name = "panelPelravioKey12"
        Me.panelPelravioKey12.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey12.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey12.TabIndex = 3
        '
        'lblPelravioKey12
        '
        Me.lblPelravioKey12.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey12.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey12.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey12.Name = "lblPelravioKey12"
        Me.lblPelravioKey12.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey12.TabIndex = 3
        Me.lblPelravioKey12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(51, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(21, 36)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "12"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey28
        '
        Me.panelPelravioKey28.AllowDrop = True
        Me.panelPelravioKey28.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey28.Controls.Add(Me.lblPelravioKey28)
        Me.panelPelravioKey28.Controls.Add(Me.Label13)
        Me.panelPelravioKey28.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey28.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey28.Name = "panelPelravioKey28"
        Me.panelPelravioKey28.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey28.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey28.TabIndex = 2
        '
        'lblPelravioKey28
        '
        Me.lblPelravioKey28.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey28.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey28.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey28.Name = "lblPelravioKey28"
        Me.lblPelravioKey28.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey28.TabIndex = 2
        Me.lblPelravioKey28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(51, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 36)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "28"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel57.Controls.Add(Me.panelPelravioKey11)
        Me.Panel57.Controls.Add(Me.panelPelravioKey27)
        Me.Panel57.Location = New System.Drawing.Point(165, 164)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel57.Size = New System.Drawing.Size(76, 76)
        Me.Panel57.TabIndex = 51
        '
        'panelPelravioKey11
        '
        Me.panelPelravioKey11.AllowDrop = True
        Me.panelPelravioKey11.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey11.Controls.Add(Me.lblPelravioKey11)
        Me.panelPelravioKey11.Controls.Add(Me.Label28)
        Me.panelPelravioKey11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey11.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey11.Name = "panelPelravioKey11"
        Me.panelPelravioKey11.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey11.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey11.TabIndex = 3
        '
        'lblPelravioKey11
        '
        Me.lblPelravioKey11.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey11.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey11.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey11.Name = "lblPelravioKey11"
        Me.lblPelravioKey11.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey11.TabIndex = 3
        Me.lblPelravioKey11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(51, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(21, 36)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "11"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey27
        '
        Me.panelPelravioKey27.AllowDrop = True
        Me.panelPelravioKey27.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey27.Controls.Add(Me.lblPelravioKey27)
        Me.panelPelravioKey27.Controls.Add(Me.Label12)
        Me.panelPelravioKey27.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey27.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey27.Name = "panelPelravioKey27"
        Me.panelPelravioKey27.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey27.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey27.TabIndex = 2
        '
        'lblPelravioKey27
        '
        Me.lblPelravioKey27.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey27.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey27.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey27.Name = "lblPelravioKey27"
        Me.lblPelravioKey27.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey27.TabIndex = 2
        Me.lblPelravioKey27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Location = New System.Drawing.Point(51, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 36)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "27"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel58.Controls.Add(Me.panelPelravioKey10)
        Me.Panel58.Controls.Add(Me.panelPelravioKey26)
        Me.Panel58.Location = New System.Drawing.Point(84, 164)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel58.Size = New System.Drawing.Size(76, 76)
        Me.Panel58.TabIndex = 50
        '
        'panelPelravioKey10
        '
        Me.panelPelravioKey10.AllowDrop = True
        Me.panelPelravioKey10.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey10.Controls.Add(Me.lblPelravioKey10)
        Me.panelPelravioKey10.Controls.Add(Me.Label27)
        Me.panelPelravioKey10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey10.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey10.Name = "panelPelravioKey10"
        Me.panelPelravioKey10.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey10.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey10.TabIndex = 3
        '
        'lblPelravioKey10
        '
        Me.lblPelravioKey10.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey10.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey10.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey10.Name = "lblPelravioKey10"
        Me.lblPelravioKey10.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey10.TabIndex = 3
        Me.lblPelravioKey10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(51, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 36)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "10"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey26
        '
        Me.panelPelravioKey26.AllowDrop = True
        Me.panelPelravioKey26.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey26.Controls.Add(Me.lblPelravioKey26)
        Me.panelPelravioKey26.Controls.Add(Me.Label11)
        Me.panelPelravioKey26.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey26.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey26.Name = "panelPelravioKey26"
        Me.panelPelravioKey26.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey26.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey26.TabIndex = 2
        '
        'lblPelravioKey26
        '
        Me.lblPelravioKey26.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey26.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey26.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey26.Name = "lblPelravioKey26"
        Me.lblPelravioKey26.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey26.TabIndex = 2
        Me.lblPelravioKey26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(51, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 36)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "26"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel59.Controls.Add(Me.panelPelravioKey9)
        Me.Panel59.Controls.Add(Me.panelPelravioKey25)
        Me.Panel59.Location = New System.Drawing.Point(3, 164)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel59.Size = New System.Drawing.Size(76, 76)
        Me.Panel59.TabIndex = 49
        '
        'panelPelravioKey9
        '
        Me.panelPelravioKey9.AllowDrop = True
        Me.panelPelravioKey9.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey9.Controls.Add(Me.lblPelravioKey9)
        Me.panelPelravioKey9.Controls.Add(Me.Label26)
        Me.panelPelravioKey9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey9.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey9.Name = "panelPelravioKey9"
        Me.panelPelravioKey9.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey9.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey9.TabIndex = 3
        '
        'lblPelravioKey9
        '
        Me.lblPelravioKey9.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey9.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey9.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey9.Name = "lblPelravioKey9"
        Me.lblPelravioKey9.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey9.TabIndex = 3
        Me.lblPelravioKey9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(51, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 36)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "9"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey25
        '
        Me.panelPelravioKey25.AllowDrop = True
        Me.panelPelravioKey25.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey25.Controls.Add(Me.lblPelravioKey25)
        Me.panelPelravioKey25.Controls.Add(Me.Label10)
        Me.panelPelravioKey25.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey25.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey25.Name = "panelPelravioKey25"
        Me.panelPelravioKey25.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey25.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey25.TabIndex = 2
        '
        'lblPelravioKey25
        '
        Me.lblPelravioKey25.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey25.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey25.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey25.Name = "lblPelravioKey25"
        Me.lblPelravioKey25.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey25.TabIndex = 2
        Me.lblPelravioKey25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Location = New System.Drawing.Point(51, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 36)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "25"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel60
        '
        Me.Panel60.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel60.Controls.Add(Me.panelPelravioKey8)
        Me.Panel60.Controls.Add(Me.panelPelravioKey24)
        Me.Panel60.Location = New System.Drawing.Point(246, 83)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel60.Size = New System.Drawing.Size(76, 76)
        Me.Panel60.TabIndex = 48
        '
        'panelPelravioKey8
        '
        Me.panelPelravioKey8.AllowDrop = True
        Me.panelPelravioKey8.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey8.Controls.Add(Me.lblPelravioKey8)
        Me.panelPelravioKey8.Controls.Add(Me.Label25)
        Me.panelPelravioKey8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey8.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey8.Name = "panelPelravioKey8"
        Me.panelPelravioKey8.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey8.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey8.TabIndex = 3
        '
        'lblPelravioKey8
        '
        Me.lblPelravioKey8.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey8.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey8.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey8.Name = "lblPelravioKey8"
        Me.lblPelravioKey8.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey8.TabIndex = 3
        Me.lblPelravioKey8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(51, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 36)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "8"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey24
        '
        Me.panelPelravioKey24.AllowDrop = True
        Me.panelPelravioKey24.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey24.Controls.Add(Me.lblPelravioKey24)
        Me.panelPelravioKey24.Controls.Add(Me.Label9)
        Me.panelPelravioKey24.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey24.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey24.Name = "panelPelravioKey24"
        Me.panelPelravioKey24.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey24.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey24.TabIndex = 2
        '
        'lblPelravioKey24
        '
        Me.lblPelravioKey24.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey24.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey24.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey24.Name = "lblPelravioKey24"
        Me.lblPelravioKey24.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey24.TabIndex = 2
        Me.lblPelravioKey24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Location = New System.Drawing.Point(51, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 36)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "24"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel61
        '
        Me.Panel61.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel61.Controls.Add(Me.panelPelravioKey4)
        Me.Panel61.Controls.Add(Me.panelPelravioKey20)
        Me.Panel61.Location = New System.Drawing.Point(246, 3)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel61.Size = New System.Drawing.Size(76, 76)
        Me.Panel61.TabIndex = 44
        '
        'panelPelravioKey4
        '
        Me.panelPelravioKey4.AllowDrop = True
        Me.panelPelravioKey4.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey4.Controls.Add(Me.lblPelravioKey4)
        Me.panelPelravioKey4.Controls.Add(Me.Label21)
        Me.panelPelravioKey4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey4.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey4.Name = "panelPelravioKey4"
        Me.panelPelravioKey4.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey4.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey4.TabIndex = 3
        '
        'lblPelravioKey4
        '
        Me.lblPelravioKey4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey4.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey4.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey4.Name = "lblPelravioKey4"
        Me.lblPelravioKey4.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey4.TabIndex = 3
        Me.lblPelravioKey4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(51, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 36)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "4"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey20
        '
        Me.panelPelravioKey20.AllowDrop = True
        Me.panelPelravioKey20.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey20.Controls.Add(Me.lblPelravioKey20)
        Me.panelPelravioKey20.Controls.Add(Me.Label5)
        Me.panelPelravioKey20.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey20.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey20.Name = "panelPelravioKey20"
        Me.panelPelravioKey20.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey20.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey20.TabIndex = 2
        '
        'lblPelravioKey20
        '
        Me.lblPelravioKey20.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey20.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey20.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey20.Name = "lblPelravioKey20"
        Me.lblPelravioKey20.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey20.TabIndex = 2
        Me.lblPelravioKey20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(51, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 36)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "20"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel62.Controls.Add(Me.panelPelravioKey7)
        Me.Panel62.Controls.Add(Me.panelPelravioKey23)
        Me.Panel62.Location = New System.Drawing.Point(165, 83)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel62.Size = New System.Drawing.Size(76, 76)
        Me.Panel62.TabIndex = 47
        '
        'panelPelravioKey7
        '
        Me.panelPelravioKey7.AllowDrop = True
        Me.panelPelravioKey7.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey7.Controls.Add(Me.lblPelravioKey7)
        Me.panelPelravioKey7.Controls.Add(Me.Label24)
        Me.panelPelravioKey7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey7.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey7.Name = "panelPelravioKey7"
        Me.panelPelravioKey7.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey7.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey7.TabIndex = 3
        '
        'lblPelravioKey7
        '
        Me.lblPelravioKey7.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey7.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey7.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey7.Name = "lblPelravioKey7"
        Me.lblPelravioKey7.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey7.TabIndex = 3
        Me.lblPelravioKey7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(51, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 36)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "7"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey23
        '
        Me.panelPelravioKey23.AllowDrop = True
        Me.panelPelravioKey23.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey23.Controls.Add(Me.lblPelravioKey23)
        Me.panelPelravioKey23.Controls.Add(Me.Label8)
        Me.panelPelravioKey23.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey23.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey23.Name = "panelPelravioKey23"
        Me.panelPelravioKey23.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey23.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey23.TabIndex = 2
        '
        'lblPelravioKey23
        '
        Me.lblPelravioKey23.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey23.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey23.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey23.Name = "lblPelravioKey23"
        Me.lblPelravioKey23.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey23.TabIndex = 2
        Me.lblPelravioKey23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(51, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 36)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "23"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel63
        '
        Me.Panel63.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel63.Controls.Add(Me.panelPelravioKey3)
        Me.Panel63.Controls.Add(Me.panelPelravioKey19)
        Me.Panel63.Location = New System.Drawing.Point(165, 3)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel63.Size = New System.Drawing.Size(76, 76)
        Me.Panel63.TabIndex = 43
        '
        'panelPelravioKey3
        '
        Me.panelPelravioKey3.AllowDrop = True
        Me.panelPelravioKey3.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey3.Controls.Add(Me.lblPelravioKey3)
        Me.panelPelravioKey3.Controls.Add(Me.Label20)
        Me.panelPelravioKey3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey3.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey3.Name = "panelPelravioKey3"
        Me.panelPelravioKey3.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey3.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey3.TabIndex = 3
        '
        'lblPelravioKey3
        '
        Me.lblPelravioKey3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey3.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey3.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey3.Name = "lblPelravioKey3"
        Me.lblPelravioKey3.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey3.TabIndex = 3
        Me.lblPelravioKey3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(51, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 36)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "3"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey19
        '
        Me.panelPelravioKey19.AllowDrop = True
        Me.panelPelravioKey19.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey19.Controls.Add(Me.lblPelravioKey19)
        Me.panelPelravioKey19.Controls.Add(Me.Label4)
        Me.panelPelravioKey19.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey19.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey19.Name = "panelPelravioKey19"
        Me.panelPelravioKey19.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey19.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey19.TabIndex = 2
        '
        'lblPelravioKey19
        '
        Me.lblPelravioKey19.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey19.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey19.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey19.Name = "lblPelravioKey19"
        Me.lblPelravioKey19.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey19.TabIndex = 2
        Me.lblPelravioKey19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(51, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 36)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "19"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel64
        '
        Me.Panel64.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel64.Controls.Add(Me.panelPelravioKey6)
        Me.Panel64.Controls.Add(Me.panelPelravioKey22)
        Me.Panel64.Location = New System.Drawing.Point(84, 83)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel64.Size = New System.Drawing.Size(76, 76)
        Me.Panel64.TabIndex = 46
        '
        'panelPelravioKey6
        '
        Me.panelPelravioKey6.AllowDrop = True
        Me.panelPelravioKey6.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey6.Controls.Add(Me.lblPelravioKey6)
        Me.panelPelravioKey6.Controls.Add(Me.Label23)
        Me.panelPelravioKey6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey6.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey6.Name = "panelPelravioKey6"
        Me.panelPelravioKey6.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey6.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey6.TabIndex = 3
        '
        'lblPelravioKey6
        '
        Me.lblPelravioKey6.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey6.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey6.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey6.Name = "lblPelravioKey6"
        Me.lblPelravioKey6.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey6.TabIndex = 3
        Me.lblPelravioKey6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(51, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label23.Size = New System.Drawing.Size(21, 36)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "6"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey22
        '
        Me.panelPelravioKey22.AllowDrop = True
        Me.panelPelravioKey22.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey22.Controls.Add(Me.lblPelravioKey22)
        Me.panelPelravioKey22.Controls.Add(Me.Label7)
        Me.panelPelravioKey22.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey22.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey22.Name = "panelPelravioKey22"
        Me.panelPelravioKey22.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey22.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey22.TabIndex = 2
        '
        'lblPelravioKey22
        '
        Me.lblPelravioKey22.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey22.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey22.Name = "lblPelravioKey22"
        Me.lblPelravioKey22.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey22.TabIndex = 2
        Me.lblPelravioKey22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(51, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 36)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "22"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel65
        '
        Me.Panel65.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel65.Controls.Add(Me.panelPelravioKey2)
        Me.Panel65.Controls.Add(Me.panelPelravioKey18)
        Me.Panel65.Location = New System.Drawing.Point(84, 3)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel65.Size = New System.Drawing.Size(76, 76)
        Me.Panel65.TabIndex = 42
        '
        'panelPelravioKey2
        '
        Me.panelPelravioKey2.AllowDrop = True
        Me.panelPelravioKey2.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey2.Controls.Add(Me.lblPelravioKey2)
        Me.panelPelravioKey2.Controls.Add(Me.Label19)
        Me.panelPelravioKey2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey2.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey2.Name = "panelPelravioKey2"
        Me.panelPelravioKey2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey2.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey2.TabIndex = 3
        '
        'lblPelravioKey2
        '
        Me.lblPelravioKey2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey2.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey2.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey2.Name = "lblPelravioKey2"
        Me.lblPelravioKey2.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey2.TabIndex = 3
        Me.lblPelravioKey2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(51, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 36)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "2"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey18
        '
        Me.panelPelravioKey18.AllowDrop = True
        Me.panelPelravioKey18.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey18.Controls.Add(Me.lblPelravioKey18)
        Me.panelPelravioKey18.Controls.Add(Me.Label3)
        Me.panelPelravioKey18.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey18.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey18.Name = "panelPelravioKey18"
        Me.panelPelravioKey18.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey18.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey18.TabIndex = 2
        '
        'lblPelravioKey18
        '
        Me.lblPelravioKey18.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey18.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey18.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey18.Name = "lblPelravioKey18"
        Me.lblPelravioKey18.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey18.TabIndex = 2
        Me.lblPelravioKey18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(51, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 36)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "18"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel66
        '
        Me.Panel66.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel66.Controls.Add(Me.panelPelravioKey5)
        Me.Panel66.Controls.Add(Me.panelPelravioKey21)
        Me.Panel66.Location = New System.Drawing.Point(3, 83)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel66.Size = New System.Drawing.Size(76, 76)
        Me.Panel66.TabIndex = 45
        '
        'panelPelravioKey5
        '
        Me.panelPelravioKey5.AllowDrop = True
        Me.panelPelravioKey5.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey5.Controls.Add(Me.lblPelravioKey5)
        Me.panelPelravioKey5.Controls.Add(Me.Label22)
        Me.panelPelravioKey5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey5.Location = New System.Drawing.Point(1, 39)
        Me.panelPelravioKey5.Name = "panelPelravioKey5"
        Me.panelPelravioKey5.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey5.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey5.TabIndex = 3
        '
        'lblPelravioKey5
        '
        Me.lblPelravioKey5.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey5.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey5.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey5.Name = "lblPelravioKey5"
        Me.lblPelravioKey5.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey5.TabIndex = 3
        Me.lblPelravioKey5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(51, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label22.Size = New System.Drawing.Size(21, 36)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "5"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey21
        '
        Me.panelPelravioKey21.AllowDrop = True
        Me.panelPelravioKey21.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey21.Controls.Add(Me.lblPelravioKey21)
        Me.panelPelravioKey21.Controls.Add(Me.Label6)
        Me.panelPelravioKey21.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey21.Location = New System.Drawing.Point(1, 1)
        Me.panelPelravioKey21.Name = "panelPelravioKey21"
        Me.panelPelravioKey21.Size = New System.Drawing.Size(74, 36)
        Me.panelPelravioKey21.TabIndex = 2
        '
        'lblPelravioKey21
        '
        Me.lblPelravioKey21.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey21.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey21.Name = "lblPelravioKey21"
        Me.lblPelravioKey21.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey21.TabIndex = 2
        Me.lblPelravioKey21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(53, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 36)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "21"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel68.Controls.Add(Me.panelPelravioKey1)
        Me.Panel68.Controls.Add(Me.panelPelravioKey17)
        Me.Panel68.Location = New System.Drawing.Point(3, 3)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel68.Size = New System.Drawing.Size(76, 76)
        Me.Panel68.TabIndex = 41
        '
        'panelPelravioKey1
        '
        Me.panelPelravioKey1.AllowDrop = True
        Me.panelPelravioKey1.BackColor = System.Drawing.Color.LemonChiffon
        Me.panelPelravioKey1.Controls.Add(Me.lblPelravioKey1)
        Me.panelPelravioKey1.Controls.Add(Me.Label18)
        Me.panelPelravioKey1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPelravioKey1.Location = New System.Drawing.Point(2, 38)
        Me.panelPelravioKey1.Name = "panelPelravioKey1"
        Me.panelPelravioKey1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey1.Size = New System.Drawing.Size(72, 36)
        Me.panelPelravioKey1.TabIndex = 1
        '
        'lblPelravioKey1
        '
        Me.lblPelravioKey1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey1.ForeColor = System.Drawing.Color.Black
        Me.lblPelravioKey1.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey1.Name = "lblPelravioKey1"
        Me.lblPelravioKey1.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey1.TabIndex = 2
        Me.lblPelravioKey1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(49, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 36)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "1"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelPelravioKey17
        '
        Me.panelPelravioKey17.AllowDrop = True
        Me.panelPelravioKey17.BackColor = System.Drawing.Color.RoyalBlue
        Me.panelPelravioKey17.Controls.Add(Me.lblPelravioKey17)
        Me.panelPelravioKey17.Controls.Add(Me.Label2)
        Me.panelPelravioKey17.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelPelravioKey17.Location = New System.Drawing.Point(2, 2)
        Me.panelPelravioKey17.Name = "panelPelravioKey17"
        Me.panelPelravioKey17.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.panelPelravioKey17.Size = New System.Drawing.Size(72, 36)
        Me.panelPelravioKey17.TabIndex = 0
        '
        'lblPelravioKey17
        '
        Me.lblPelravioKey17.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelravioKey17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPelravioKey17.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPelravioKey17.Location = New System.Drawing.Point(0, 0)
        Me.lblPelravioKey17.Name = "lblPelravioKey17"
        Me.lblPelravioKey17.Size = New System.Drawing.Size(50, 36)
        Me.lblPelravioKey17.TabIndex = 1
        Me.lblPelravioKey17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(49, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 36)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "17"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvArticlesDirectKeys
        '
        Me.lvArticlesDirectKeys.AllowDrop = True
        Me.lvArticlesDirectKeys.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvArticlesDirectKeys.HideSelection = False
        Me.lvArticlesDirectKeys.Location = New System.Drawing.Point(5, 5)
        Me.lvArticlesDirectKeys.Name = "lvArticlesDirectKeys"
        Me.lvArticlesDirectKeys.Size = New System.Drawing.Size(250, 337)
        Me.lvArticlesDirectKeys.TabIndex = 41
        Me.lvArticlesDirectKeys.UseCompatibleStateImageBehavior = False
        '
        'tsTicketsHandling
        '
        Me.tsTicketsHandling.AutoSize = False
        Me.tsTicketsHandling.BackgroundImage = CType(resources.GetObject("tsTicketsHandling.BackgroundImage"), System.Drawing.Image)
        Me.tsTicketsHandling.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsTicketsHandling.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTicketsHandling.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsTicketsHandling.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.tsLblScaleNameTicketsPDA, Me.tsSeparatorPDA, Me.tsBtnManualReadTickets2, Me.tsBtnManualClearTickets2, Me.ToolStripLabel3, Me.ToolStripSeparator35, Me.tsBtnStartAutomaticTicketReading2, Me.tsBtnStopAutomaticTicketReading2, Me.ToolStripSeparator36})
        Me.tsTicketsHandling.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsTicketsHandling.Location = New System.Drawing.Point(0, 50)
        Me.tsTicketsHandling.Name = "tsTicketsHandling"
        Me.tsTicketsHandling.Size = New System.Drawing.Size(1481, 50)
        Me.tsTicketsHandling.TabIndex = 3
        Me.tsTicketsHandling.Text = "ToolStrip1"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(13, 47)
        '
        'tsLblScaleNameTicketsPDA
        '
        Me.tsLblScaleNameTicketsPDA.AutoSize = False
        Me.tsLblScaleNameTicketsPDA.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tsLblScaleNameTicketsPDA.Name = "tsLblScaleNameTicketsPDA"
        Me.tsLblScaleNameTicketsPDA.Size = New System.Drawing.Size(150, 47)
        Me.tsLblScaleNameTicketsPDA.Text = "-"
        '
        'tsSeparatorPDA
        '
        Me.tsSeparatorPDA.Name = "tsSeparatorPDA"
        Me.tsSeparatorPDA.Size = New System.Drawing.Size(6, 50)
        '
        'tsBtnManualReadTickets2
        '
        Me.tsBtnManualReadTickets2.AutoSize = False
        Me.tsBtnManualReadTickets2.Enabled = False
        Me.tsBtnManualReadTickets2.Image = CType(resources.GetObject("tsBtnManualReadTickets2.Image"), System.Drawing.Image)
        Me.tsBtnManualReadTickets2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnManualReadTickets2.Name = "tsBtnManualReadTickets2"
        Me.tsBtnManualReadTickets2.Size = New System.Drawing.Size(70, 47)
        Me.tsBtnManualReadTickets2.Text = "Read"
        Me.tsBtnManualReadTickets2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnManualClearTickets2
        '
        Me.tsBtnManualClearTickets2.AutoSize = False
        Me.tsBtnManualClearTickets2.Enabled = False
        Me.tsBtnManualClearTickets2.Image = CType(resources.GetObject("tsBtnManualClearTickets2.Image"), System.Drawing.Image)
        Me.tsBtnManualClearTickets2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnManualClearTickets2.Name = "tsBtnManualClearTickets2"
        Me.tsBtnManualClearTickets2.Size = New System.Drawing.Size(70, 47)
        Me.tsBtnManualClearTickets2.Text = "Clear"
        Me.tsBtnManualClearTickets2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.AutoSize = False
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(12, 47)
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(6, 50)
        '
        'tsBtnStartAutomaticTicketReading2
        '
        Me.tsBtnStartAutomaticTicketReading2.AutoSize = False
        Me.tsBtnStartAutomaticTicketReading2.Image = CType(resources.GetObject("tsBtnStartAutomaticTicketReading2.Image"), System.Drawing.Image)
        Me.tsBtnStartAutomaticTicketReading2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnStartAutomaticTicketReading2.Name = "tsBtnStartAutomaticTicketReading2"
        Me.tsBtnStartAutomaticTicketReading2.Size = New System.Drawing.Size(70, 47)
        Me.tsBtnStartAutomaticTicketReading2.Text = "Start"
        Me.tsBtnStartAutomaticTicketReading2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsBtnStopAutomaticTicketReading2
        '
        Me.tsBtnStopAutomaticTicketReading2.AutoSize = False
        Me.tsBtnStopAutomaticTicketReading2.Enabled = False
        Me.tsBtnStopAutomaticTicketReading2.Image = CType(resources.GetObject("tsBtnStopAutomaticTicketReading2.Image"), System.Drawing.Image)
        Me.tsBtnStopAutomaticTicketReading2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnStopAutomaticTicketReading2.Name = "tsBtnStopAutomaticTicketReading2"
        Me.tsBtnStopAutomaticTicketReading2.Size = New System.Drawing.Size(70, 47)
        Me.tsBtnStopAutomaticTicketReading2.Text = "Stop"
        Me.tsBtnStopAutomaticTicketReading2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 50)
        '
        'tsTicketsData
        '
        Me.tsTicketsData.AutoSize = False
        Me.tsTicketsData.BackgroundImage = CType(resources.GetObject("tsTicketsData.BackgroundImage"), System.Drawing.Image)
        Me.tsTicketsData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsTicketsData.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTicketsData.ImageScalingSize = New System.Drawing.Size(32, 32)

    End Sub

End Class 'frmMain
