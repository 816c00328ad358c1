<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlu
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
        Me.tabPlu = New System.Windows.Forms.TabControl()
        Me.tpBasic = New System.Windows.Forms.TabPage()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.pnlPluNumber = New System.Windows.Forms.Panel()
        Me.lblPluNumber = New System.Windows.Forms.Label()
        Me.txtPluNumber = New System.Windows.Forms.TextBox()
        Me.pnlCode = New System.Windows.Forms.Panel()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.pnlPrice = New System.Windows.Forms.Panel()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.lblType = New System.Windows.Forms.Label()
        Me.rbWeighed = New System.Windows.Forms.RadioButton()
        Me.rbUnweighed = New System.Windows.Forms.RadioButton()
        Me.pnlEAN13 = New System.Windows.Forms.Panel()
        Me.lblEAN13 = New System.Windows.Forms.Label()
        Me.txtEAN13 = New System.Windows.Forms.TextBox()
        Me.pnlBestBefore = New System.Windows.Forms.Panel()
        Me.lblBestBefore = New System.Windows.Forms.Label()
        Me.txtBestBefore = New System.Windows.Forms.TextBox()
        Me.pnlShelf = New System.Windows.Forms.Panel()
        Me.lblShelf = New System.Windows.Forms.Label()
        Me.txtShelf = New System.Windows.Forms.TextBox()
        Me.pnlTare = New System.Windows.Forms.Panel()
        Me.lblTare = New System.Windows.Forms.Label()
        Me.txtTare = New System.Windows.Forms.TextBox()
        Me.btnTare = New System.Windows.Forms.Button()
        Me.pnlVAT = New System.Windows.Forms.Panel()
        Me.lblVAT = New System.Windows.Forms.Label()
        Me.txtVAT = New System.Windows.Forms.TextBox()
        Me.btnVAT = New System.Windows.Forms.Button()
        Me.pnlFont = New System.Windows.Forms.Panel()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.txtFont = New System.Windows.Forms.TextBox()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.pnlLabel = New System.Windows.Forms.Panel()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.cboLabel = New System.Windows.Forms.ComboBox()
        Me.pnlTraceability = New System.Windows.Forms.Panel()
        Me.lblTraceability = New System.Windows.Forms.Label()
        Me.chkTraceability = New System.Windows.Forms.CheckBox()
        Me.txtTraceability = New System.Windows.Forms.TextBox()
        Me.btnTraceability = New System.Windows.Forms.Button()
        Me.panelDallaza = New System.Windows.Forms.Panel()
        Me.pnlLabelTotalising = New System.Windows.Forms.Panel()
        Me.lblLabelTotalising = New System.Windows.Forms.Label()
        Me.cboLabelTotalising = New System.Windows.Forms.ComboBox()
        Me.pnlLabelPartialTotal = New System.Windows.Forms.Panel()
        Me.lblLabelPartialTotal = New System.Windows.Forms.Label()
        Me.cboLabelPartialTotal = New System.Windows.Forms.ComboBox()
        Me.pnlPrint = New System.Windows.Forms.Panel()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.rbPrintManual = New System.Windows.Forms.RadioButton()
        Me.rbPrintAutomatic = New System.Windows.Forms.RadioButton()
        Me.tpTexts = New System.Windows.Forms.TabPage()
        Me.lblTexts = New System.Windows.Forms.Label()
        Me.txtTexts = New System.Windows.Forms.TextBox()
        Me.pnlDescription2 = New System.Windows.Forms.Panel()
        Me.lblDescription2 = New System.Windows.Forms.Label()
        Me.txtDescription2 = New System.Windows.Forms.TextBox()
        Me.pnlDescription3 = New System.Windows.Forms.Panel()
        Me.lblDescription3 = New System.Windows.Forms.Label()
        Me.txtDescription3 = New System.Windows.Forms.TextBox()
        Me.pnlDescription4 = New System.Windows.Forms.Panel()
        Me.lblDescription4 = New System.Windows.Forms.Label()
        Me.txtDescription4 = New System.Windows.Forms.TextBox()
        Me.pnlDescription5 = New System.Windows.Forms.Panel()
        Me.lblDescription5 = New System.Windows.Forms.Label()
        Me.txtDescription5 = New System.Windows.Forms.TextBox()
        Me.chkUseLongText = New System.Windows.Forms.CheckBox()
        Me.pnlLongTextsStartAt = New System.Windows.Forms.Panel()
        Me.lblLongTextsStartAt = New System.Windows.Forms.Label()
        Me.txtLongTextsStartAt = New System.Windows.Forms.TextBox()
        Me.lblLongText = New System.Windows.Forms.Label()
        Me.txtLongText = New System.Windows.Forms.TextBox()
        Me.tpIngredients = New System.Windows.Forms.TabPage()
        Me.flpTextBlocks = New System.Windows.Forms.FlowLayoutPanel()
        Me.tpLocation = New System.Windows.Forms.TabPage()
        Me.pnlSection = New System.Windows.Forms.Panel()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.txtSection = New System.Windows.Forms.TextBox()
        Me.pnlScale = New System.Windows.Forms.Panel()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.pnlFamily = New System.Windows.Forms.Panel()
        Me.lblFamily = New System.Windows.Forms.Label()
        Me.txtFamily = New System.Windows.Forms.TextBox()
        Me.btnFamily = New System.Windows.Forms.Button()
        Me.pnlDialogResult = New System.Windows.Forms.Panel()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.tabPlu.SuspendLayout()
        Me.tpBasic.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.pnlPluNumber.SuspendLayout()
        Me.pnlCode.SuspendLayout()
        Me.pnlPrice.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlEAN13.SuspendLayout()
        Me.pnlBestBefore.SuspendLayout()
        Me.pnlShelf.SuspendLayout()
        Me.pnlTare.SuspendLayout()
        Me.pnlVAT.SuspendLayout()
        Me.pnlFont.SuspendLayout()
        Me.pnlLabel.SuspendLayout()
        Me.pnlTraceability.SuspendLayout()
        Me.panelDallaza.SuspendLayout()
        Me.pnlLabelTotalising.SuspendLayout()
        Me.pnlLabelPartialTotal.SuspendLayout()
        Me.pnlPrint.SuspendLayout()
        Me.tpTexts.SuspendLayout()
        Me.pnlDescription2.SuspendLayout()
        Me.pnlDescription3.SuspendLayout()
        Me.pnlDescription4.SuspendLayout()
        Me.pnlDescription5.SuspendLayout()
        Me.pnlLongTextsStartAt.SuspendLayout()
        Me.tpIngredients.SuspendLayout()
        Me.flpTextBlocks.SuspendLayout()
        Me.tpLocation.SuspendLayout()
        Me.pnlSection.SuspendLayout()
        Me.pnlScale.SuspendLayout()
        Me.pnlFamily.SuspendLayout()
        Me.pnlDialogResult.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPlu
        '
        Me.tabPlu.Controls.Add(Me.tpBasic)
        Me.tabPlu.Controls.Add(Me.tpTexts)
        Me.tabPlu.Controls.Add(Me.tpIngredients)
        Me.tabPlu.Controls.Add(Me.tpLocation)
        Me.tabPlu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPlu.Location = New System.Drawing.Point(0, 0)
        Me.tabPlu.Name = "tabPlu"
        Me.tabPlu.SelectedIndex = 0
        Me.tabPlu.Size = New System.Drawing.Size(640, 367)
        Me.tabPlu.TabIndex = 0
        '
        'tpBasic
        '
        Me.tpBasic.BackColor = System.Drawing.Color.DimGray
        Me.tpBasic.Controls.Add(Me.pnlName)
        Me.tpBasic.Controls.Add(Me.pnlPluNumber)
        Me.tpBasic.Controls.Add(Me.pnlCode)
        Me.tpBasic.Controls.Add(Me.pnlPrice)
        Me.tpBasic.Controls.Add(Me.pnlType)
        Me.tpBasic.Controls.Add(Me.pnlEAN13)
        Me.tpBasic.Controls.Add(Me.pnlBestBefore)
        Me.tpBasic.Controls.Add(Me.pnlShelf)
        Me.tpBasic.Controls.Add(Me.pnlTare)
        Me.tpBasic.Controls.Add(Me.pnlVAT)
        Me.tpBasic.Controls.Add(Me.pnlFont)
        Me.tpBasic.Controls.Add(Me.pnlLabel)
        Me.tpBasic.Controls.Add(Me.pnlTraceability)
        Me.tpBasic.Controls.Add(Me.panelDallaza)
        Me.tpBasic.Location = New System.Drawing.Point(4, 22)
        Me.tpBasic.Name = "tpBasic"
        Me.tpBasic.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBasic.Size = New System.Drawing.Size(632, 341)
        Me.tpBasic.TabIndex = 0
        Me.tpBasic.Text = "BASIC DATA"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Location = New System.Drawing.Point(10, 10)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(615, 25)
        Me.pnlName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblName.Location = New System.Drawing.Point(3, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(113, 25)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "NAME"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtName.Location = New System.Drawing.Point(125, 6)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(480, 13)
        Me.txtName.TabIndex = 1
        '
        'pnlPluNumber
        '
        Me.pnlPluNumber.Controls.Add(Me.lblPluNumber)
        Me.pnlPluNumber.Controls.Add(Me.txtPluNumber)
        Me.pnlPluNumber.Location = New System.Drawing.Point(10, 41)
        Me.pnlPluNumber.Name = "pnlPluNumber"
        Me.pnlPluNumber.Size = New System.Drawing.Size(300, 25)
        Me.pnlPluNumber.TabIndex = 1
        '
        'lblPluNumber
        '
        Me.lblPluNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblPluNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPluNumber.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPluNumber.Location = New System.Drawing.Point(3, 0)
        Me.lblPluNumber.Name = "lblPluNumber"
        Me.lblPluNumber.Size = New System.Drawing.Size(113, 25)
        Me.lblPluNumber.TabIndex = 0
        Me.lblPluNumber.Text = "PLU"
        Me.lblPluNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPluNumber
        '
        Me.txtPluNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPluNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPluNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPluNumber.Location = New System.Drawing.Point(125, 6)
        Me.txtPluNumber.MaxLength = 4
        Me.txtPluNumber.Name = "txtPluNumber"
        Me.txtPluNumber.Size = New System.Drawing.Size(165, 13)
        Me.txtPluNumber.TabIndex = 1
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.lblCode)
        Me.pnlCode.Controls.Add(Me.txtCode)
        Me.pnlCode.Location = New System.Drawing.Point(10, 72)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(300, 25)
        Me.pnlCode.TabIndex = 2
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCode.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCode.Location = New System.Drawing.Point(3, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(113, 25)
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "CODE"
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCode.Location = New System.Drawing.Point(125, 6)
        Me.txtCode.MaxLength = 6
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(165, 13)
        Me.txtCode.TabIndex = 1
        '
        'pnlPrice
        '
        Me.pnlPrice.Controls.Add(Me.lblPrice)
        Me.pnlPrice.Controls.Add(Me.txtPrice)
        Me.pnlPrice.Location = New System.Drawing.Point(10, 103)
        Me.pnlPrice.Name = "pnlPrice"
        Me.pnlPrice.Size = New System.Drawing.Size(300, 25)
        Me.pnlPrice.TabIndex = 3
        '
        'lblPrice
        '
        Me.lblPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrice.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPrice.Location = New System.Drawing.Point(3, 0)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(113, 25)
        Me.lblPrice.TabIndex = 0
        Me.lblPrice.Text = "UNIT PRICE"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(125, 6)
        Me.txtPrice.MaxLength = 12
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(165, 13)
        Me.txtPrice.TabIndex = 1
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.lblType)
        Me.pnlType.Controls.Add(Me.rbWeighed)
        Me.pnlType.Controls.Add(Me.rbUnweighed)
        Me.pnlType.Location = New System.Drawing.Point(10, 134)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Size = New System.Drawing.Size(300, 25)
        Me.pnlType.TabIndex = 4
        '
        'lblType
        '
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblType.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblType.Location = New System.Drawing.Point(3, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(113, 25)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "TYPE"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbWeighed
        '
        Me.rbWeighed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbWeighed.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbWeighed.Location = New System.Drawing.Point(125, 4)
        Me.rbWeighed.Name = "rbWeighed"
        Me.rbWeighed.Size = New System.Drawing.Size(85, 17)
        Me.rbWeighed.TabIndex = 1
        Me.rbWeighed.Text = "WEIGHED"
        Me.rbWeighed.UseVisualStyleBackColor = True
        '
        'rbUnweighed
        '
        Me.rbUnweighed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbUnweighed.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUnweighed.Location = New System.Drawing.Point(212, 4)
        Me.rbUnweighed.Name = "rbUnweighed"
        Me.rbUnweighed.Size = New System.Drawing.Size(85, 17)
        Me.rbUnweighed.TabIndex = 2
        Me.rbUnweighed.Text = "UNWEIGHED"
        Me.rbUnweighed.UseVisualStyleBackColor = True
        '
        'pnlEAN13
        '
        Me.pnlEAN13.Controls.Add(Me.lblEAN13)
        Me.pnlEAN13.Controls.Add(Me.txtEAN13)
        Me.pnlEAN13.Location = New System.Drawing.Point(10, 165)
        Me.pnlEAN13.Name = "pnlEAN13"
        Me.pnlEAN13.Size = New System.Drawing.Size(300, 25)
        Me.pnlEAN13.TabIndex = 5
        '
        'lblEAN13
        '
        Me.lblEAN13.BackColor = System.Drawing.Color.Transparent
        Me.lblEAN13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEAN13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblEAN13.Location = New System.Drawing.Point(3, 0)
        Me.lblEAN13.Name = "lblEAN13"
        Me.lblEAN13.Size = New System.Drawing.Size(113, 25)
        Me.lblEAN13.TabIndex = 0
        Me.lblEAN13.Text = "EAN 13"
        Me.lblEAN13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEAN13
        '
        Me.txtEAN13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEAN13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEAN13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEAN13.Location = New System.Drawing.Point(125, 6)
        Me.txtEAN13.MaxLength = 13
        Me.txtEAN13.Name = "txtEAN13"
        Me.txtEAN13.Size = New System.Drawing.Size(165, 13)
        Me.txtEAN13.TabIndex = 1
        '
        'pnlBestBefore
        '
        Me.pnlBestBefore.Controls.Add(Me.lblBestBefore)
        Me.pnlBestBefore.Controls.Add(Me.txtBestBefore)
        Me.pnlBestBefore.Location = New System.Drawing.Point(10, 196)
        Me.pnlBestBefore.Name = "pnlBestBefore"
        Me.pnlBestBefore.Size = New System.Drawing.Size(300, 25)
        Me.pnlBestBefore.TabIndex = 6
        '
        'lblBestBefore
        '
        Me.lblBestBefore.BackColor = System.Drawing.Color.Transparent
        Me.lblBestBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBestBefore.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblBestBefore.Location = New System.Drawing.Point(3, 0)
        Me.lblBestBefore.Name = "lblBestBefore"
        Me.lblBestBefore.Size = New System.Drawing.Size(113, 25)
        Me.lblBestBefore.TabIndex = 0
        Me.lblBestBefore.Text = "BEST BEFORE"
        Me.lblBestBefore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBestBefore
        '
        Me.txtBestBefore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtBestBefore.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBestBefore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBestBefore.Location = New System.Drawing.Point(125, 6)
        Me.txtBestBefore.MaxLength = 3
        Me.txtBestBefore.Name = "txtBestBefore"
        Me.txtBestBefore.Size = New System.Drawing.Size(165, 13)
        Me.txtBestBefore.TabIndex = 1
        '
        'pnlShelf
        '
        Me.pnlShelf.Controls.Add(Me.lblShelf)
        Me.pnlShelf.Controls.Add(Me.txtShelf)
        Me.pnlShelf.Location = New System.Drawing.Point(10, 227)
        Me.pnlShelf.Name = "pnlShelf"
        Me.pnlShelf.Size = New System.Drawing.Size(300, 25)
        Me.pnlShelf.TabIndex = 7
        '
        'lblShelf
        '
        Me.lblShelf.BackColor = System.Drawing.Color.Transparent
        Me.lblShelf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblShelf.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblShelf.Location = New System.Drawing.Point(3, 0)
        Me.lblShelf.Name = "lblShelf"
        Me.lblShelf.Size = New System.Drawing.Size(113, 25)
        Me.lblShelf.TabIndex = 0
        Me.lblShelf.Text = "EXPIRY"
        Me.lblShelf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShelf
        '
        Me.txtShelf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtShelf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtShelf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtShelf.Location = New System.Drawing.Point(125, 6)
        Me.txtShelf.MaxLength = 3
        Me.txtShelf.Name = "txtShelf"
        Me.txtShelf.Size = New System.Drawing.Size(165, 13)
        Me.txtShelf.TabIndex = 1
        '
        'pnlTare
        '
        Me.pnlTare.Controls.Add(Me.lblTare)
        Me.pnlTare.Controls.Add(Me.txtTare)
        Me.pnlTare.Controls.Add(Me.btnTare)
        Me.pnlTare.Location = New System.Drawing.Point(325, 41)
        Me.pnlTare.Name = "pnlTare"
        Me.pnlTare.Size = New System.Drawing.Size(300, 25)
        Me.pnlTare.TabIndex = 8
        '
        'lblTare
        '
        Me.lblTare.BackColor = System.Drawing.Color.Transparent
        Me.lblTare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTare.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTare.Location = New System.Drawing.Point(3, 0)
        Me.lblTare.Name = "lblTare"
        Me.lblTare.Size = New System.Drawing.Size(113, 25)
        Me.lblTare.TabIndex = 0
        Me.lblTare.Text = "TARE"
        Me.lblTare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTare
        '
        Me.txtTare.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTare.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTare.Location = New System.Drawing.Point(125, 6)
        Me.txtTare.MaxLength = 5
        Me.txtTare.Name = "txtTare"
        Me.txtTare.Size = New System.Drawing.Size(120, 13)
        Me.txtTare.TabIndex = 1
        '
        'btnTare
        '
        Me.btnTare.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTare.Location = New System.Drawing.Point(260, 2)
        Me.btnTare.Name = "btnTare"
        Me.btnTare.Size = New System.Drawing.Size(33, 20)
        Me.btnTare.TabIndex = 0
        Me.btnTare.Text = "..."
        Me.btnTare.UseVisualStyleBackColor = False
        '
        'pnlVAT
        '
        Me.pnlVAT.Controls.Add(Me.lblVAT)
        Me.pnlVAT.Controls.Add(Me.txtVAT)
        Me.pnlVAT.Controls.Add(Me.btnVAT)
        Me.pnlVAT.Location = New System.Drawing.Point(325, 72)
        Me.pnlVAT.Name = "pnlVAT"
        Me.pnlVAT.Size = New System.Drawing.Size(300, 25)
        Me.pnlVAT.TabIndex = 9
        '
        'lblVAT
        '
        Me.lblVAT.BackColor = System.Drawing.Color.Transparent
        Me.lblVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVAT.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblVAT.Location = New System.Drawing.Point(3, 0)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(113, 25)
        Me.lblVAT.TabIndex = 0
        Me.lblVAT.Text = "VAT"
        Me.lblVAT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVAT
        '
        Me.txtVAT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtVAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtVAT.Location = New System.Drawing.Point(125, 6)
        Me.txtVAT.MaxLength = 1
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(120, 13)
        Me.txtVAT.TabIndex = 1
        '
        'btnVAT
        '
        Me.btnVAT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnVAT.Location = New System.Drawing.Point(260, 2)
        Me.btnVAT.Name = "btnVAT"
        Me.btnVAT.Size = New System.Drawing.Size(33, 20)
        Me.btnVAT.TabIndex = 0
        Me.btnVAT.Text = "..."
        Me.btnVAT.UseVisualStyleBackColor = False
        '
        'pnlFont
        '
        Me.pnlFont.Controls.Add(Me.lblFont)
        Me.pnlFont.Controls.Add(Me.txtFont)
        Me.pnlFont.Controls.Add(Me.btnFont)
        Me.pnlFont.Location = New System.Drawing.Point(325, 103)
        Me.pnlFont.Name = "pnlFont"
        Me.pnlFont.Size = New System.Drawing.Size(300, 25)
        Me.pnlFont.TabIndex = 10
        '
        'lblFont
        '
        Me.lblFont.BackColor = System.Drawing.Color.Transparent
        Me.lblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFont.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFont.Location = New System.Drawing.Point(3, 0)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(113, 25)
        Me.lblFont.TabIndex = 0
        Me.lblFont.Text = "FONT"
        Me.lblFont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFont
        '
        Me.txtFont.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFont.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFont.Location = New System.Drawing.Point(125, 6)
        Me.txtFont.MaxLength = 2
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Size = New System.Drawing.Size(120, 13)
        Me.txtFont.TabIndex = 1
        '
        'btnFont
        '
        Me.btnFont.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFont.Location = New System.Drawing.Point(260, 2)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(33, 20)
        Me.btnFont.TabIndex = 0
        Me.btnFont.Text = "..."
        Me.btnFont.UseVisualStyleBackColor = False
        '
        'pnlLabel
        '
        Me.pnlLabel.Controls.Add(Me.lblLabel)
        Me.pnlLabel.Controls.Add(Me.cboLabel)
        Me.pnlLabel.Location = New System.Drawing.Point(325, 134)
        Me.pnlLabel.Name = "pnlLabel"
        Me.pnlLabel.Size = New System.Drawing.Size(300, 25)
        Me.pnlLabel.TabIndex = 11
        '
        'lblLabel
        '
        Me.lblLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabel.Location = New System.Drawing.Point(3, 0)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(113, 25)
        Me.lblLabel.TabIndex = 0
        Me.lblLabel.Text = "LABEL"
        Me.lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLabel
        '
        Me.cboLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboLabel.FormattingEnabled = True
        Me.cboLabel.Location = New System.Drawing.Point(125, 2)
        Me.cboLabel.Name = "cboLabel"
        Me.cboLabel.Size = New System.Drawing.Size(165, 21)
        Me.cboLabel.TabIndex = 1
        '
        'pnlTraceability
        '
        Me.pnlTraceability.Controls.Add(Me.lblTraceability)
        Me.pnlTraceability.Controls.Add(Me.chkTraceability)
        Me.pnlTraceability.Controls.Add(Me.txtTraceability)
        Me.pnlTraceability.Controls.Add(Me.btnTraceability)
        Me.pnlTraceability.Location = New System.Drawing.Point(325, 165)
        Me.pnlTraceability.Name = "pnlTraceability"
        Me.pnlTraceability.Size = New System.Drawing.Size(300, 25)
        Me.pnlTraceability.TabIndex = 12
        '
        'lblTraceability
        '
        Me.lblTraceability.BackColor = System.Drawing.Color.Transparent
        Me.lblTraceability.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTraceability.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTraceability.Location = New System.Drawing.Point(3, 0)
        Me.lblTraceability.Name = "lblTraceability"
        Me.lblTraceability.Size = New System.Drawing.Size(113, 25)
        Me.lblTraceability.TabIndex = 0
        Me.lblTraceability.Text = "TRACEABILITY"
        Me.lblTraceability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTraceability
        '
        Me.chkTraceability.Location = New System.Drawing.Point(125, 5)
        Me.chkTraceability.Name = "chkTraceability"
        Me.chkTraceability.Size = New System.Drawing.Size(15, 15)
        Me.chkTraceability.TabIndex = 1
        Me.chkTraceability.UseVisualStyleBackColor = True
        '
        'txtTraceability
        '
        Me.txtTraceability.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTraceability.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTraceability.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTraceability.Location = New System.Drawing.Point(145, 6)
        Me.txtTraceability.Name = "txtTraceability"
        Me.txtTraceability.ReadOnly = True
        Me.txtTraceability.Size = New System.Drawing.Size(108, 13)
        Me.txtTraceability.TabIndex = 2
        '
        'btnTraceability
        '
        Me.btnTraceability.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTraceability.Location = New System.Drawing.Point(260, 2)
        Me.btnTraceability.Name = "btnTraceability"
        Me.btnTraceability.Size = New System.Drawing.Size(33, 20)
        Me.btnTraceability.TabIndex = 3
        Me.btnTraceability.Text = "..."
        Me.btnTraceability.UseVisualStyleBackColor = False
        '
        'panelDallaza
        '
        Me.panelDallaza.Controls.Add(Me.pnlLabelTotalising)
        Me.panelDallaza.Controls.Add(Me.pnlLabelPartialTotal)
        Me.panelDallaza.Controls.Add(Me.pnlPrint)
        Me.panelDallaza.Location = New System.Drawing.Point(325, 196)
        Me.panelDallaza.Name = "panelDallaza"
        Me.panelDallaza.Size = New System.Drawing.Size(300, 93)
        Me.panelDallaza.TabIndex = 13
        '
        'pnlLabelTotalising
        '
        Me.pnlLabelTotalising.Controls.Add(Me.lblLabelTotalising)
        Me.pnlLabelTotalising.Controls.Add(Me.cboLabelTotalising)
        Me.pnlLabelTotalising.Location = New System.Drawing.Point(0, 0)
        Me.pnlLabelTotalising.Name = "pnlLabelTotalising"
        Me.pnlLabelTotalising.Size = New System.Drawing.Size(300, 25)
        Me.pnlLabelTotalising.TabIndex = 0
        '
        'lblLabelTotalising
        '
        Me.lblLabelTotalising.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelTotalising.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelTotalising.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelTotalising.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelTotalising.Name = "lblLabelTotalising"
        Me.lblLabelTotalising.Size = New System.Drawing.Size(113, 25)
        Me.lblLabelTotalising.TabIndex = 0
        Me.lblLabelTotalising.Text = "FORMAT TOTALIZE"
        Me.lblLabelTotalising.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLabelTotalising
        '
        Me.cboLabelTotalising.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboLabelTotalising.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabelTotalising.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboLabelTotalising.FormattingEnabled = True
        Me.cboLabelTotalising.Location = New System.Drawing.Point(125, 2)
        Me.cboLabelTotalising.Name = "cboLabelTotalising"
        Me.cboLabelTotalising.Size = New System.Drawing.Size(165, 21)
        Me.cboLabelTotalising.TabIndex = 1
        '
        'pnlLabelPartialTotal
        '
        Me.pnlLabelPartialTotal.Controls.Add(Me.lblLabelPartialTotal)
        Me.pnlLabelPartialTotal.Controls.Add(Me.cboLabelPartialTotal)
        Me.pnlLabelPartialTotal.Location = New System.Drawing.Point(0, 31)
        Me.pnlLabelPartialTotal.Name = "pnlLabelPartialTotal"
        Me.pnlLabelPartialTotal.Size = New System.Drawing.Size(300, 25)
        Me.pnlLabelPartialTotal.TabIndex = 1
        '
        'lblLabelPartialTotal
        '
        Me.lblLabelPartialTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelPartialTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLabelPartialTotal.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLabelPartialTotal.Location = New System.Drawing.Point(3, 0)
        Me.lblLabelPartialTotal.Name = "lblLabelPartialTotal"
        Me.lblLabelPartialTotal.Size = New System.Drawing.Size(113, 25)
        Me.lblLabelPartialTotal.TabIndex = 0
        Me.lblLabelPartialTotal.Text = "FORMAT PART. T."
        Me.lblLabelPartialTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLabelPartialTotal
        '
        Me.cboLabelPartialTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboLabelPartialTotal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabelPartialTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboLabelPartialTotal.FormattingEnabled = True
        Me.cboLabelPartialTotal.Location = New System.Drawing.Point(125, 2)
        Me.cboLabelPartialTotal.Name = "cboLabelPartialTotal"
        Me.cboLabelPartialTotal.Size = New System.Drawing.Size(165, 21)
        Me.cboLabelPartialTotal.TabIndex = 1
        '
        'pnlPrint
        '
        Me.pnlPrint.Controls.Add(Me.lblPrint)
        Me.pnlPrint.Controls.Add(Me.rbPrintManual)
        Me.pnlPrint.Controls.Add(Me.rbPrintAutomatic)
        Me.pnlPrint.Location = New System.Drawing.Point(0, 62)
        Me.pnlPrint.Name = "pnlPrint"
        Me.pnlPrint.Size = New System.Drawing.Size(300, 25)
        Me.pnlPrint.TabIndex = 2
        '
        'lblPrint
        '
        Me.lblPrint.BackColor = System.Drawing.Color.Transparent
        Me.lblPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPrint.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblPrint.Location = New System.Drawing.Point(3, 0)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(113, 25)
        Me.lblPrint.TabIndex = 0
        Me.lblPrint.Text = "PRINT"
        Me.lblPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbPrintManual
        '
        Me.rbPrintManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbPrintManual.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbPrintManual.Location = New System.Drawing.Point(125, 4)
        Me.rbPrintManual.Name = "rbPrintManual"
        Me.rbPrintManual.Size = New System.Drawing.Size(85, 17)
        Me.rbPrintManual.TabIndex = 1
        Me.rbPrintManual.Text = "MANUAL"
        Me.rbPrintManual.UseVisualStyleBackColor = True
        '
        'rbPrintAutomatic
        '
        Me.rbPrintAutomatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbPrintAutomatic.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbPrintAutomatic.Location = New System.Drawing.Point(212, 4)
        Me.rbPrintAutomatic.Name = "rbPrintAutomatic"
        Me.rbPrintAutomatic.Size = New System.Drawing.Size(85, 17)
        Me.rbPrintAutomatic.TabIndex = 2
        Me.rbPrintAutomatic.Text = "AUTOMATIC"
        Me.rbPrintAutomatic.UseVisualStyleBackColor = True
        '
        'tpTexts
        '
        Me.tpTexts.BackColor = System.Drawing.Color.DimGray
        Me.tpTexts.Controls.Add(Me.lblTexts)
        Me.tpTexts.Controls.Add(Me.txtTexts)
        Me.tpTexts.Controls.Add(Me.pnlDescription2)
        Me.tpTexts.Controls.Add(Me.pnlDescription3)
        Me.tpTexts.Controls.Add(Me.pnlDescription4)
        Me.tpTexts.Controls.Add(Me.pnlDescription5)
        Me.tpTexts.Controls.Add(Me.chkUseLongText)
        Me.tpTexts.Controls.Add(Me.pnlLongTextsStartAt)
        Me.tpTexts.Controls.Add(Me.lblLongText)
        Me.tpTexts.Controls.Add(Me.txtLongText)
        Me.tpTexts.Location = New System.Drawing.Point(4, 22)
        Me.tpTexts.Name = "tpTexts"
        Me.tpTexts.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTexts.Size = New System.Drawing.Size(632, 341)
        Me.tpTexts.TabIndex = 1
        Me.tpTexts.Text = "TEXTS"
        '
        'lblTexts
        '
        Me.lblTexts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTexts.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTexts.Location = New System.Drawing.Point(10, 10)
        Me.lblTexts.Name = "lblTexts"
        Me.lblTexts.Size = New System.Drawing.Size(300, 15)
        Me.lblTexts.TabIndex = 0
        Me.lblTexts.Text = "TEXTS"
        '
        'txtTexts
        '
        Me.txtTexts.AcceptsReturn = True
        Me.txtTexts.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTexts.Location = New System.Drawing.Point(10, 28)
        Me.txtTexts.Multiline = True
        Me.txtTexts.Name = "txtTexts"
        Me.txtTexts.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTexts.Size = New System.Drawing.Size(300, 305)
        Me.txtTexts.TabIndex = 1
        Me.txtTexts.WordWrap = False
        '
        'pnlDescription2
        '
        Me.pnlDescription2.Controls.Add(Me.lblDescription2)
        Me.pnlDescription2.Controls.Add(Me.txtDescription2)
        Me.pnlDescription2.Location = New System.Drawing.Point(325, 10)
        Me.pnlDescription2.Name = "pnlDescription2"
        Me.pnlDescription2.Size = New System.Drawing.Size(300, 25)
        Me.pnlDescription2.TabIndex = 2
        '
        'lblDescription2
        '
        Me.lblDescription2.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDescription2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescription2.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Size = New System.Drawing.Size(113, 25)
        Me.lblDescription2.TabIndex = 0
        Me.lblDescription2.Text = "NAME 2"
        Me.lblDescription2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription2
        '
        Me.txtDescription2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDescription2.Location = New System.Drawing.Point(125, 6)
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.Size = New System.Drawing.Size(165, 13)
        Me.txtDescription2.TabIndex = 1
        '
        'pnlDescription3
        '
        Me.pnlDescription3.Controls.Add(Me.lblDescription3)
        Me.pnlDescription3.Controls.Add(Me.txtDescription3)
        Me.pnlDescription3.Location = New System.Drawing.Point(325, 41)
        Me.pnlDescription3.Name = "pnlDescription3"
        Me.pnlDescription3.Size = New System.Drawing.Size(300, 25)
        Me.pnlDescription3.TabIndex = 3
        '
        'lblDescription3
        '
        Me.lblDescription3.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDescription3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescription3.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription3.Name = "lblDescription3"
        Me.lblDescription3.Size = New System.Drawing.Size(113, 25)
        Me.lblDescription3.TabIndex = 0
        Me.lblDescription3.Text = "NAME 3"
        Me.lblDescription3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription3
        '
        Me.txtDescription3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDescription3.Location = New System.Drawing.Point(125, 6)
        Me.txtDescription3.Name = "txtDescription3"
        Me.txtDescription3.Size = New System.Drawing.Size(165, 13)
        Me.txtDescription3.TabIndex = 1
        '
        'pnlDescription4
        '
        Me.pnlDescription4.Controls.Add(Me.lblDescription4)
        Me.pnlDescription4.Controls.Add(Me.txtDescription4)
        Me.pnlDescription4.Location = New System.Drawing.Point(325, 72)
        Me.pnlDescription4.Name = "pnlDescription4"
        Me.pnlDescription4.Size = New System.Drawing.Size(300, 25)
        Me.pnlDescription4.TabIndex = 4
        '
        'lblDescription4
        '
        Me.lblDescription4.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDescription4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescription4.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription4.Name = "lblDescription4"
        Me.lblDescription4.Size = New System.Drawing.Size(113, 25)
        Me.lblDescription4.TabIndex = 0
        Me.lblDescription4.Text = "NAME 4"
        Me.lblDescription4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription4
        '
        Me.txtDescription4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDescription4.Location = New System.Drawing.Point(125, 6)
        Me.txtDescription4.Name = "txtDescription4"
        Me.txtDescription4.Size = New System.Drawing.Size(165, 13)
        Me.txtDescription4.TabIndex = 1
        '
        'pnlDescription5
        '
        Me.pnlDescription5.Controls.Add(Me.lblDescription5)
        Me.pnlDescription5.Controls.Add(Me.txtDescription5)
        Me.pnlDescription5.Location = New System.Drawing.Point(325, 103)
        Me.pnlDescription5.Name = "pnlDescription5"
        Me.pnlDescription5.Size = New System.Drawing.Size(300, 25)
        Me.pnlDescription5.TabIndex = 5
        '
        'lblDescription5
        '
        Me.lblDescription5.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDescription5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescription5.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription5.Name = "lblDescription5"
        Me.lblDescription5.Size = New System.Drawing.Size(113, 25)
        Me.lblDescription5.TabIndex = 0
        Me.lblDescription5.Text = "NAME 5"
        Me.lblDescription5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription5
        '
        Me.txtDescription5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDescription5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDescription5.Location = New System.Drawing.Point(125, 6)
        Me.txtDescription5.Name = "txtDescription5"
        Me.txtDescription5.Size = New System.Drawing.Size(165, 13)
        Me.txtDescription5.TabIndex = 1
        '
        'chkUseLongText
        '
        Me.chkUseLongText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUseLongText.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkUseLongText.Location = New System.Drawing.Point(331, 138)
        Me.chkUseLongText.Name = "chkUseLongText"
        Me.chkUseLongText.Size = New System.Drawing.Size(294, 17)
        Me.chkUseLongText.TabIndex = 6
        Me.chkUseLongText.Text = "USE LONG TEXT"
        Me.chkUseLongText.UseVisualStyleBackColor = True
        '
        'pnlLongTextsStartAt
        '
        Me.pnlLongTextsStartAt.Controls.Add(Me.lblLongTextsStartAt)
        Me.pnlLongTextsStartAt.Controls.Add(Me.txtLongTextsStartAt)
        Me.pnlLongTextsStartAt.Location = New System.Drawing.Point(325, 165)
        Me.pnlLongTextsStartAt.Name = "pnlLongTextsStartAt"
        Me.pnlLongTextsStartAt.Size = New System.Drawing.Size(300, 25)
        Me.pnlLongTextsStartAt.TabIndex = 7
        '
        'lblLongTextsStartAt
        '
        Me.lblLongTextsStartAt.BackColor = System.Drawing.Color.Transparent
        Me.lblLongTextsStartAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLongTextsStartAt.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLongTextsStartAt.Location = New System.Drawing.Point(3, 0)
        Me.lblLongTextsStartAt.Name = "lblLongTextsStartAt"
        Me.lblLongTextsStartAt.Size = New System.Drawing.Size(113, 25)
        Me.lblLongTextsStartAt.TabIndex = 0
        Me.lblLongTextsStartAt.Text = "TEXTS STARTS FROM :"
        Me.lblLongTextsStartAt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLongTextsStartAt
        '
        Me.txtLongTextsStartAt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLongTextsStartAt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLongTextsStartAt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLongTextsStartAt.Location = New System.Drawing.Point(125, 6)
        Me.txtLongTextsStartAt.MaxLength = 2
        Me.txtLongTextsStartAt.Name = "txtLongTextsStartAt"
        Me.txtLongTextsStartAt.Size = New System.Drawing.Size(165, 13)
        Me.txtLongTextsStartAt.TabIndex = 1
        '
        'lblLongText
        '
        Me.lblLongText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLongText.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblLongText.Location = New System.Drawing.Point(325, 196)
        Me.lblLongText.Name = "lblLongText"
        Me.lblLongText.Size = New System.Drawing.Size(300, 15)
        Me.lblLongText.TabIndex = 8
        Me.lblLongText.Text = "LONG TEXT"
        '
        'txtLongText
        '
        Me.txtLongText.AcceptsReturn = True
        Me.txtLongText.Location = New System.Drawing.Point(325, 214)
        Me.txtLongText.Multiline = True
        Me.txtLongText.Name = "txtLongText"
        Me.txtLongText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLongText.Size = New System.Drawing.Size(300, 119)
        Me.txtLongText.TabIndex = 9
        '
        'tpIngredients
        '
        Me.tpIngredients.BackColor = System.Drawing.Color.DimGray
        Me.tpIngredients.Controls.Add(Me.flpTextBlocks)
        Me.tpIngredients.Location = New System.Drawing.Point(4, 22)
        Me.tpIngredients.Name = "tpIngredients"
        Me.tpIngredients.Padding = New System.Windows.Forms.Padding(3)
        Me.tpIngredients.Size = New System.Drawing.Size(632, 341)
        Me.tpIngredients.TabIndex = 2
        Me.tpIngredients.Text = "INGREDIENTS"
        '
        'flpTextBlocks
        '
        Me.flpTextBlocks.AutoScroll = True
        Me.flpTextBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpTextBlocks.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpTextBlocks.Location = New System.Drawing.Point(3, 3)
        Me.flpTextBlocks.Name = "flpTextBlocks"
        Me.flpTextBlocks.Size = New System.Drawing.Size(626, 335)
        Me.flpTextBlocks.TabIndex = 0
        Me.flpTextBlocks.WrapContents = False
        '
        'tpLocation
        '
        Me.tpLocation.BackColor = System.Drawing.Color.DimGray
        Me.tpLocation.Controls.Add(Me.pnlSection)
        Me.tpLocation.Controls.Add(Me.pnlScale)
        Me.tpLocation.Controls.Add(Me.pnlFamily)
        Me.tpLocation.Location = New System.Drawing.Point(4, 22)
        Me.tpLocation.Name = "tpLocation"
        Me.tpLocation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLocation.Size = New System.Drawing.Size(632, 341)
        Me.tpLocation.TabIndex = 3
        Me.tpLocation.Text = "PRODUCT LOCATION"
        '
        'pnlSection
        '
        Me.pnlSection.Controls.Add(Me.lblSection)
        Me.pnlSection.Controls.Add(Me.txtSection)
        Me.pnlSection.Location = New System.Drawing.Point(10, 10)
        Me.pnlSection.Name = "pnlSection"
        Me.pnlSection.Size = New System.Drawing.Size(615, 25)
        Me.pnlSection.TabIndex = 0
        '
        'lblSection
        '
        Me.lblSection.BackColor = System.Drawing.Color.Transparent
        Me.lblSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSection.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSection.Location = New System.Drawing.Point(3, 0)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(113, 25)
        Me.lblSection.TabIndex = 0
        Me.lblSection.Text = "SECTION"
        Me.lblSection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSection
        '
        Me.txtSection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSection.Location = New System.Drawing.Point(125, 6)
        Me.txtSection.Name = "txtSection"
        Me.txtSection.ReadOnly = True
        Me.txtSection.Size = New System.Drawing.Size(480, 13)
        Me.txtSection.TabIndex = 1
        '
        'pnlScale
        '
        Me.pnlScale.Controls.Add(Me.lblScale)
        Me.pnlScale.Controls.Add(Me.txtScale)
        Me.pnlScale.Location = New System.Drawing.Point(10, 41)
        Me.pnlScale.Name = "pnlScale"
        Me.pnlScale.Size = New System.Drawing.Size(615, 25)
        Me.pnlScale.TabIndex = 1
        '
        'lblScale
        '
        Me.lblScale.BackColor = System.Drawing.Color.Transparent
        Me.lblScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblScale.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblScale.Location = New System.Drawing.Point(3, 0)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(113, 25)
        Me.lblScale.TabIndex = 0
        Me.lblScale.Text = "SCALE"
        Me.lblScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtScale
        '
        Me.txtScale.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtScale.Location = New System.Drawing.Point(125, 6)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.ReadOnly = True
        Me.txtScale.Size = New System.Drawing.Size(480, 13)
        Me.txtScale.TabIndex = 1
        '
        'pnlFamily
        '
        Me.pnlFamily.Controls.Add(Me.lblFamily)
        Me.pnlFamily.Controls.Add(Me.txtFamily)
        Me.pnlFamily.Controls.Add(Me.btnFamily)
        Me.pnlFamily.Location = New System.Drawing.Point(10, 72)
        Me.pnlFamily.Name = "pnlFamily"
        Me.pnlFamily.Size = New System.Drawing.Size(615, 25)
        Me.pnlFamily.TabIndex = 2
        '
        'lblFamily
        '
        Me.lblFamily.BackColor = System.Drawing.Color.Transparent
        Me.lblFamily.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFamily.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFamily.Location = New System.Drawing.Point(3, 0)
        Me.lblFamily.Name = "lblFamily"
        Me.lblFamily.Size = New System.Drawing.Size(113, 25)
        Me.lblFamily.TabIndex = 0
        Me.lblFamily.Text = "FAMILY"
        Me.lblFamily.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFamily
        '
        Me.txtFamily.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFamily.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFamily.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtFamily.Location = New System.Drawing.Point(125, 6)
        Me.txtFamily.Name = "txtFamily"
        Me.txtFamily.ReadOnly = True
        Me.txtFamily.Size = New System.Drawing.Size(435, 13)
        Me.txtFamily.TabIndex = 1
        '
        'btnFamily
        '
        Me.btnFamily.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFamily.Location = New System.Drawing.Point(575, 2)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(33, 20)
        Me.btnFamily.TabIndex = 0
        Me.btnFamily.Text = "..."
        Me.btnFamily.UseVisualStyleBackColor = False
        '
        'pnlDialogResult
        '
        Me.pnlDialogResult.Controls.Add(Me.Panel54)
        Me.pnlDialogResult.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDialogResult.Location = New System.Drawing.Point(0, 367)
        Me.pnlDialogResult.Name = "pnlDialogResult"
        Me.pnlDialogResult.Size = New System.Drawing.Size(640, 33)
        Me.pnlDialogResult.TabIndex = 1
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.btnCancel)
        Me.Panel54.Controls.Add(Me.btnOk)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel54.Location = New System.Drawing.Point(460, 0)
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
        Me.btnOk.Text = "&Uložiť"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'frmPlu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.tabPlu)
        Me.Controls.Add(Me.pnlDialogResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PLU"
        Me.tabPlu.ResumeLayout(False)
        Me.tpBasic.ResumeLayout(False)
        Me.tpBasic.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlPluNumber.ResumeLayout(False)
        Me.pnlPluNumber.PerformLayout()
        Me.pnlCode.ResumeLayout(False)
        Me.pnlCode.PerformLayout()
        Me.pnlPrice.ResumeLayout(False)
        Me.pnlPrice.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlType.PerformLayout()
        Me.pnlEAN13.ResumeLayout(False)
        Me.pnlEAN13.PerformLayout()
        Me.pnlBestBefore.ResumeLayout(False)
        Me.pnlBestBefore.PerformLayout()
        Me.pnlShelf.ResumeLayout(False)
        Me.pnlShelf.PerformLayout()
        Me.pnlTare.ResumeLayout(False)
        Me.pnlTare.PerformLayout()
        Me.pnlVAT.ResumeLayout(False)
        Me.pnlVAT.PerformLayout()
        Me.pnlFont.ResumeLayout(False)
        Me.pnlFont.PerformLayout()
        Me.pnlLabel.ResumeLayout(False)
        Me.pnlLabel.PerformLayout()
        Me.pnlTraceability.ResumeLayout(False)
        Me.pnlTraceability.PerformLayout()
        Me.panelDallaza.ResumeLayout(False)
        Me.panelDallaza.PerformLayout()
        Me.pnlLabelTotalising.ResumeLayout(False)
        Me.pnlLabelTotalising.PerformLayout()
        Me.pnlLabelPartialTotal.ResumeLayout(False)
        Me.pnlLabelPartialTotal.PerformLayout()
        Me.pnlPrint.ResumeLayout(False)
        Me.pnlPrint.PerformLayout()
        Me.tpTexts.ResumeLayout(False)
        Me.tpTexts.PerformLayout()
        Me.pnlDescription2.ResumeLayout(False)
        Me.pnlDescription2.PerformLayout()
        Me.pnlDescription3.ResumeLayout(False)
        Me.pnlDescription3.PerformLayout()
        Me.pnlDescription4.ResumeLayout(False)
        Me.pnlDescription4.PerformLayout()
        Me.pnlDescription5.ResumeLayout(False)
        Me.pnlDescription5.PerformLayout()
        Me.pnlLongTextsStartAt.ResumeLayout(False)
        Me.pnlLongTextsStartAt.PerformLayout()
        Me.tpIngredients.ResumeLayout(False)
        Me.tpIngredients.PerformLayout()
        Me.flpTextBlocks.ResumeLayout(False)
        Me.flpTextBlocks.PerformLayout()
        Me.tpLocation.ResumeLayout(False)
        Me.tpLocation.PerformLayout()
        Me.pnlSection.ResumeLayout(False)
        Me.pnlSection.PerformLayout()
        Me.pnlScale.ResumeLayout(False)
        Me.pnlScale.PerformLayout()
        Me.pnlFamily.ResumeLayout(False)
        Me.pnlFamily.PerformLayout()
        Me.pnlDialogResult.ResumeLayout(False)
        Me.pnlDialogResult.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabPlu As System.Windows.Forms.TabControl
    Friend WithEvents tpBasic As System.Windows.Forms.TabPage
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents pnlPluNumber As System.Windows.Forms.Panel
    Friend WithEvents lblPluNumber As System.Windows.Forms.Label
    Friend WithEvents txtPluNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlCode As System.Windows.Forms.Panel
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents pnlPrice As System.Windows.Forms.Panel
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents rbWeighed As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnweighed As System.Windows.Forms.RadioButton
    Friend WithEvents pnlEAN13 As System.Windows.Forms.Panel
    Friend WithEvents lblEAN13 As System.Windows.Forms.Label
    Friend WithEvents txtEAN13 As System.Windows.Forms.TextBox
    Friend WithEvents pnlBestBefore As System.Windows.Forms.Panel
    Friend WithEvents lblBestBefore As System.Windows.Forms.Label
    Friend WithEvents txtBestBefore As System.Windows.Forms.TextBox
    Friend WithEvents pnlShelf As System.Windows.Forms.Panel
    Friend WithEvents lblShelf As System.Windows.Forms.Label
    Friend WithEvents txtShelf As System.Windows.Forms.TextBox
    Friend WithEvents pnlTare As System.Windows.Forms.Panel
    Friend WithEvents lblTare As System.Windows.Forms.Label
    Friend WithEvents txtTare As System.Windows.Forms.TextBox
    Friend WithEvents btnTare As System.Windows.Forms.Button
    Friend WithEvents pnlVAT As System.Windows.Forms.Panel
    Friend WithEvents lblVAT As System.Windows.Forms.Label
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents btnVAT As System.Windows.Forms.Button
    Friend WithEvents pnlFont As System.Windows.Forms.Panel
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents pnlLabel As System.Windows.Forms.Panel
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents cboLabel As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTraceability As System.Windows.Forms.Panel
    Friend WithEvents lblTraceability As System.Windows.Forms.Label
    Friend WithEvents chkTraceability As System.Windows.Forms.CheckBox
    Friend WithEvents txtTraceability As System.Windows.Forms.TextBox
    Friend WithEvents btnTraceability As System.Windows.Forms.Button
    Friend WithEvents panelDallaza As System.Windows.Forms.Panel
    Friend WithEvents pnlLabelTotalising As System.Windows.Forms.Panel
    Friend WithEvents lblLabelTotalising As System.Windows.Forms.Label
    Friend WithEvents cboLabelTotalising As System.Windows.Forms.ComboBox
    Friend WithEvents pnlLabelPartialTotal As System.Windows.Forms.Panel
    Friend WithEvents lblLabelPartialTotal As System.Windows.Forms.Label
    Friend WithEvents cboLabelPartialTotal As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPrint As System.Windows.Forms.Panel
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents rbPrintManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrintAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents tpTexts As System.Windows.Forms.TabPage
    Friend WithEvents lblTexts As System.Windows.Forms.Label
    Friend WithEvents txtTexts As System.Windows.Forms.TextBox
    Friend WithEvents pnlDescription2 As System.Windows.Forms.Panel
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
    Friend WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDescription3 As System.Windows.Forms.Panel
    Friend WithEvents lblDescription3 As System.Windows.Forms.Label
    Friend WithEvents txtDescription3 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDescription4 As System.Windows.Forms.Panel
    Friend WithEvents lblDescription4 As System.Windows.Forms.Label
    Friend WithEvents txtDescription4 As System.Windows.Forms.TextBox
    Friend WithEvents pnlDescription5 As System.Windows.Forms.Panel
    Friend WithEvents lblDescription5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription5 As System.Windows.Forms.TextBox
    Friend WithEvents chkUseLongText As System.Windows.Forms.CheckBox
    Friend WithEvents pnlLongTextsStartAt As System.Windows.Forms.Panel
    Friend WithEvents lblLongTextsStartAt As System.Windows.Forms.Label
    Friend WithEvents txtLongTextsStartAt As System.Windows.Forms.TextBox
    Friend WithEvents lblLongText As System.Windows.Forms.Label
    Friend WithEvents txtLongText As System.Windows.Forms.TextBox
    Friend WithEvents tpIngredients As System.Windows.Forms.TabPage
    Friend WithEvents flpTextBlocks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tpLocation As System.Windows.Forms.TabPage
    Friend WithEvents pnlSection As System.Windows.Forms.Panel
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents txtSection As System.Windows.Forms.TextBox
    Friend WithEvents pnlScale As System.Windows.Forms.Panel
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents pnlFamily As System.Windows.Forms.Panel
    Friend WithEvents lblFamily As System.Windows.Forms.Label
    Friend WithEvents txtFamily As System.Windows.Forms.TextBox
    Friend WithEvents btnFamily As System.Windows.Forms.Button
    Friend WithEvents pnlDialogResult As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
