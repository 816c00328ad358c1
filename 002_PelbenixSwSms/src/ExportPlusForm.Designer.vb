<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportPlusForm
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
        Me.chkPlu = New System.Windows.Forms.CheckBox()
        Me.chkCode = New System.Windows.Forms.CheckBox()
        Me.chkName = New System.Windows.Forms.CheckBox()
        Me.chkEan13 = New System.Windows.Forms.CheckBox()
        Me.chkUnitPrice = New System.Windows.Forms.CheckBox()
        Me.chkBestBefore = New System.Windows.Forms.CheckBox()
        Me.chkTexts_01 = New System.Windows.Forms.CheckBox()
        Me.chkTareId = New System.Windows.Forms.CheckBox()
        Me.chkTare = New System.Windows.Forms.CheckBox()
        Me.chkWeighed = New System.Windows.Forms.CheckBox()
        Me.chkLongText = New System.Windows.Forms.CheckBox()
        Me.chkExpiry = New System.Windows.Forms.CheckBox()
        Me.chkTexts_02 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_04 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_03 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_08 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_07 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_06 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_05 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_10 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_09 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_20 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_19 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_18 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_17 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_16 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_15 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_14 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_13 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_12 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_11 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_40 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_39 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_38 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_37 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_36 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_35 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_34 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_33 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_32 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_31 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_30 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_29 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_28 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_27 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_26 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_25 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_24 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_23 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_22 = New System.Windows.Forms.CheckBox()
        Me.chkTexts_21 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkFamily = New System.Windows.Forms.CheckBox()
        Me.panelButtonPlace = New System.Windows.Forms.Panel()
        Me.btnXmlHelper = New System.Windows.Forms.Button()
        Me.panelMainButtons = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.rbExportAll = New System.Windows.Forms.RadioButton()
        Me.rbExportSelected = New System.Windows.Forms.RadioButton()
        Me.rbExportDelete = New System.Windows.Forms.RadioButton()
        Me.rbExportInsert = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkGenerateImportXml = New System.Windows.Forms.CheckBox()
        Me.txtUrlPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveFileDialog = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtExportUser = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtExportPassword = New System.Windows.Forms.TextBox()
        Me.btnShowPassword = New System.Windows.Forms.Button()
        Me.btnSetFtp = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.panelButtonPlace.SuspendLayout()
        Me.panelMainButtons.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkPlu
        '
        Me.chkPlu.AutoSize = True
        Me.chkPlu.Checked = True
        Me.chkPlu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlu.Enabled = False
        Me.chkPlu.Location = New System.Drawing.Point(6, 19)
        Me.chkPlu.Name = "chkPlu"
        Me.chkPlu.Size = New System.Drawing.Size(47, 17)
        Me.chkPlu.TabIndex = 0
        Me.chkPlu.Text = "PLU"
        Me.chkPlu.UseVisualStyleBackColor = True
        '
        'chkCode
        '
        Me.chkCode.AutoSize = True
        Me.chkCode.Checked = True
        Me.chkCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCode.Enabled = False
        Me.chkCode.Location = New System.Drawing.Point(59, 19)
        Me.chkCode.Name = "chkCode"
        Me.chkCode.Size = New System.Drawing.Size(56, 17)
        Me.chkCode.TabIndex = 1
        Me.chkCode.Text = "CODE"
        Me.chkCode.UseVisualStyleBackColor = True
        '
        'chkName
        '
        Me.chkName.AutoSize = True
        Me.chkName.Checked = True
        Me.chkName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkName.Enabled = False
        Me.chkName.Location = New System.Drawing.Point(121, 19)
        Me.chkName.Name = "chkName"
        Me.chkName.Size = New System.Drawing.Size(57, 17)
        Me.chkName.TabIndex = 2
        Me.chkName.Text = "NAME"
        Me.chkName.UseVisualStyleBackColor = True
        '
        'chkEan13
        '
        Me.chkEan13.AutoSize = True
        Me.chkEan13.Checked = True
        Me.chkEan13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEan13.Enabled = False
        Me.chkEan13.Location = New System.Drawing.Point(277, 19)
        Me.chkEan13.Name = "chkEan13"
        Me.chkEan13.Size = New System.Drawing.Size(63, 17)
        Me.chkEan13.TabIndex = 3
        Me.chkEan13.Text = "EAN 13"
        Me.chkEan13.UseVisualStyleBackColor = True
        '
        'chkUnitPrice
        '
        Me.chkUnitPrice.AutoSize = True
        Me.chkUnitPrice.Checked = True
        Me.chkUnitPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnitPrice.Enabled = False
        Me.chkUnitPrice.Location = New System.Drawing.Point(184, 19)
        Me.chkUnitPrice.Name = "chkUnitPrice"
        Me.chkUnitPrice.Size = New System.Drawing.Size(87, 17)
        Me.chkUnitPrice.TabIndex = 4
        Me.chkUnitPrice.Text = "UNIT PRICE"
        Me.chkUnitPrice.UseVisualStyleBackColor = True
        '
        'chkBestBefore
        '
        Me.chkBestBefore.AutoSize = True
        Me.chkBestBefore.Checked = True
        Me.chkBestBefore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBestBefore.Enabled = False
        Me.chkBestBefore.Location = New System.Drawing.Point(570, 19)
        Me.chkBestBefore.Name = "chkBestBefore"
        Me.chkBestBefore.Size = New System.Drawing.Size(100, 17)
        Me.chkBestBefore.TabIndex = 5
        Me.chkBestBefore.Text = "BEST BEFORE"
        Me.chkBestBefore.UseVisualStyleBackColor = True
        '
        'chkTexts_01
        '
        Me.chkTexts_01.AutoSize = True
        Me.chkTexts_01.Checked = True
        Me.chkTexts_01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTexts_01.Enabled = False
        Me.chkTexts_01.Location = New System.Drawing.Point(6, 19)
        Me.chkTexts_01.Name = "chkTexts_01"
        Me.chkTexts_01.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_01.TabIndex = 11
        Me.chkTexts_01.Text = "Text - 01"
        Me.chkTexts_01.UseVisualStyleBackColor = True
        '
        'chkTareId
        '
        Me.chkTareId.AutoSize = True
        Me.chkTareId.Location = New System.Drawing.Point(719, 33)
        Me.chkTareId.Name = "chkTareId"
        Me.chkTareId.Size = New System.Drawing.Size(69, 17)
        Me.chkTareId.TabIndex = 10
        Me.chkTareId.Text = "TARE ID"
        Me.chkTareId.UseVisualStyleBackColor = True
        Me.chkTareId.Visible = False
        '
        'chkTare
        '
        Me.chkTare.AutoSize = True
        Me.chkTare.Checked = True
        Me.chkTare.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTare.Enabled = False
        Me.chkTare.Location = New System.Drawing.Point(676, 19)
        Me.chkTare.Name = "chkTare"
        Me.chkTare.Size = New System.Drawing.Size(55, 17)
        Me.chkTare.TabIndex = 9
        Me.chkTare.Text = "TARE"
        Me.chkTare.UseVisualStyleBackColor = True
        '
        'chkWeighed
        '
        Me.chkWeighed.AutoSize = True
        Me.chkWeighed.Checked = True
        Me.chkWeighed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWeighed.Enabled = False
        Me.chkWeighed.Location = New System.Drawing.Point(416, 19)
        Me.chkWeighed.Name = "chkWeighed"
        Me.chkWeighed.Size = New System.Drawing.Size(78, 17)
        Me.chkWeighed.TabIndex = 8
        Me.chkWeighed.Text = "WEIGHED"
        Me.chkWeighed.UseVisualStyleBackColor = True
        '
        'chkLongText
        '
        Me.chkLongText.AutoSize = True
        Me.chkLongText.Checked = True
        Me.chkLongText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLongText.Enabled = False
        Me.chkLongText.Location = New System.Drawing.Point(469, 19)
        Me.chkLongText.Name = "chkLongText"
        Me.chkLongText.Size = New System.Drawing.Size(67, 17)
        Me.chkLongText.TabIndex = 7
        Me.chkLongText.Text = "Dlhy text"
        Me.chkLongText.UseVisualStyleBackColor = True
        '
        'chkExpiry
        '
        Me.chkExpiry.AutoSize = True
        Me.chkExpiry.Checked = True
        Me.chkExpiry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExpiry.Enabled = False
        Me.chkExpiry.Location = New System.Drawing.Point(500, 19)
        Me.chkExpiry.Name = "chkExpiry"
        Me.chkExpiry.Size = New System.Drawing.Size(65, 17)
        Me.chkExpiry.TabIndex = 6
        Me.chkExpiry.Text = "EXPIRY"
        Me.chkExpiry.UseVisualStyleBackColor = True
        '
        'chkTexts_02
        '
        Me.chkTexts_02.AutoSize = True
        Me.chkTexts_02.Checked = True
        Me.chkTexts_02.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTexts_02.Enabled = False
        Me.chkTexts_02.Location = New System.Drawing.Point(99, 19)
        Me.chkTexts_02.Name = "chkTexts_02"
        Me.chkTexts_02.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_02.TabIndex = 12
        Me.chkTexts_02.Text = "Text - 02"
        Me.chkTexts_02.UseVisualStyleBackColor = True
        '
        'chkTexts_04
        '
        Me.chkTexts_04.AutoSize = True
        Me.chkTexts_04.Checked = True
        Me.chkTexts_04.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTexts_04.Enabled = False
        Me.chkTexts_04.Location = New System.Drawing.Point(279, 19)
        Me.chkTexts_04.Name = "chkTexts_04"
        Me.chkTexts_04.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_04.TabIndex = 14
        Me.chkTexts_04.Text = "Text - 04"
        Me.chkTexts_04.UseVisualStyleBackColor = True
        '
        'chkTexts_03
        '
        Me.chkTexts_03.AutoSize = True
        Me.chkTexts_03.Checked = True
        Me.chkTexts_03.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTexts_03.Enabled = False
        Me.chkTexts_03.Location = New System.Drawing.Point(192, 19)
        Me.chkTexts_03.Name = "chkTexts_03"
        Me.chkTexts_03.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_03.TabIndex = 13
        Me.chkTexts_03.Text = "Text - 03"
        Me.chkTexts_03.UseVisualStyleBackColor = True
        '
        'chkTexts_08
        '
        Me.chkTexts_08.AutoSize = True
        Me.chkTexts_08.Location = New System.Drawing.Point(192, 23)
        Me.chkTexts_08.Name = "chkTexts_08"
        Me.chkTexts_08.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_08.TabIndex = 18
        Me.chkTexts_08.Text = "Text - 08"
        Me.chkTexts_08.UseVisualStyleBackColor = True
        '
        'chkTexts_07
        '
        Me.chkTexts_07.AutoSize = True
        Me.chkTexts_07.Location = New System.Drawing.Point(99, 23)
        Me.chkTexts_07.Name = "chkTexts_07"
        Me.chkTexts_07.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_07.TabIndex = 17
        Me.chkTexts_07.Text = "Text - 07"
        Me.chkTexts_07.UseVisualStyleBackColor = True
        '
        'chkTexts_06
        '
        Me.chkTexts_06.AutoSize = True
        Me.chkTexts_06.Location = New System.Drawing.Point(6, 23)
        Me.chkTexts_06.Name = "chkTexts_06"
        Me.chkTexts_06.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_06.TabIndex = 16
        Me.chkTexts_06.Text = "Text - 06"
        Me.chkTexts_06.UseVisualStyleBackColor = True
        '
        'chkTexts_05
        '
        Me.chkTexts_05.AutoSize = True
        Me.chkTexts_05.Checked = True
        Me.chkTexts_05.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTexts_05.Enabled = False
        Me.chkTexts_05.Location = New System.Drawing.Point(372, 19)
        Me.chkTexts_05.Name = "chkTexts_05"
        Me.chkTexts_05.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_05.TabIndex = 15
        Me.chkTexts_05.Text = "Text - 05"
        Me.chkTexts_05.UseVisualStyleBackColor = True
        '
        'chkTexts_10
        '
        Me.chkTexts_10.AutoSize = True
        Me.chkTexts_10.Location = New System.Drawing.Point(372, 23)
        Me.chkTexts_10.Name = "chkTexts_10"
        Me.chkTexts_10.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_10.TabIndex = 20
        Me.chkTexts_10.Text = "Text - 10"
        Me.chkTexts_10.UseVisualStyleBackColor = True
        '
        'chkTexts_09
        '
        Me.chkTexts_09.AutoSize = True
        Me.chkTexts_09.Location = New System.Drawing.Point(279, 23)
        Me.chkTexts_09.Name = "chkTexts_09"
        Me.chkTexts_09.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_09.TabIndex = 19
        Me.chkTexts_09.Text = "Text - 09"
        Me.chkTexts_09.UseVisualStyleBackColor = True
        '
        'chkTexts_20
        '
        Me.chkTexts_20.AutoSize = True
        Me.chkTexts_20.Location = New System.Drawing.Point(372, 69)
        Me.chkTexts_20.Name = "chkTexts_20"
        Me.chkTexts_20.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_20.TabIndex = 30
        Me.chkTexts_20.Text = "Text - 20"
        Me.chkTexts_20.UseVisualStyleBackColor = True
        '
        'chkTexts_19
        '
        Me.chkTexts_19.AutoSize = True
        Me.chkTexts_19.Location = New System.Drawing.Point(279, 69)
        Me.chkTexts_19.Name = "chkTexts_19"
        Me.chkTexts_19.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_19.TabIndex = 29
        Me.chkTexts_19.Text = "Text - 19"
        Me.chkTexts_19.UseVisualStyleBackColor = True
        '
        'chkTexts_18
        '
        Me.chkTexts_18.AutoSize = True
        Me.chkTexts_18.Location = New System.Drawing.Point(192, 69)
        Me.chkTexts_18.Name = "chkTexts_18"
        Me.chkTexts_18.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_18.TabIndex = 28
        Me.chkTexts_18.Text = "Text - 18"
        Me.chkTexts_18.UseVisualStyleBackColor = True
        '
        'chkTexts_17
        '
        Me.chkTexts_17.AutoSize = True
        Me.chkTexts_17.Location = New System.Drawing.Point(99, 69)
        Me.chkTexts_17.Name = "chkTexts_17"
        Me.chkTexts_17.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_17.TabIndex = 27
        Me.chkTexts_17.Text = "Text - 17"
        Me.chkTexts_17.UseVisualStyleBackColor = True
        '
        'chkTexts_16
        '
        Me.chkTexts_16.AutoSize = True
        Me.chkTexts_16.Location = New System.Drawing.Point(6, 69)
        Me.chkTexts_16.Name = "chkTexts_16"
        Me.chkTexts_16.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_16.TabIndex = 26
        Me.chkTexts_16.Text = "Text - 16"
        Me.chkTexts_16.UseVisualStyleBackColor = True
        '
        'chkTexts_15
        '
        Me.chkTexts_15.AutoSize = True
        Me.chkTexts_15.Location = New System.Drawing.Point(372, 46)
        Me.chkTexts_15.Name = "chkTexts_15"
        Me.chkTexts_15.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_15.TabIndex = 25
        Me.chkTexts_15.Text = "Text - 15"
        Me.chkTexts_15.UseVisualStyleBackColor = True
        '
        'chkTexts_14
        '
        Me.chkTexts_14.AutoSize = True
        Me.chkTexts_14.Location = New System.Drawing.Point(279, 46)
        Me.chkTexts_14.Name = "chkTexts_14"
        Me.chkTexts_14.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_14.TabIndex = 24
        Me.chkTexts_14.Text = "Text - 14"
        Me.chkTexts_14.UseVisualStyleBackColor = True
        '
        'chkTexts_13
        '
        Me.chkTexts_13.AutoSize = True
        Me.chkTexts_13.Location = New System.Drawing.Point(192, 46)
        Me.chkTexts_13.Name = "chkTexts_13"
        Me.chkTexts_13.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_13.TabIndex = 23
        Me.chkTexts_13.Text = "Text - 13"
        Me.chkTexts_13.UseVisualStyleBackColor = True
        '
        'chkTexts_12
        '
        Me.chkTexts_12.AutoSize = True
        Me.chkTexts_12.Location = New System.Drawing.Point(99, 46)
        Me.chkTexts_12.Name = "chkTexts_12"
        Me.chkTexts_12.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_12.TabIndex = 22
        Me.chkTexts_12.Text = "Text - 12"
        Me.chkTexts_12.UseVisualStyleBackColor = True
        '
        'chkTexts_11
        '
        Me.chkTexts_11.AutoSize = True
        Me.chkTexts_11.Location = New System.Drawing.Point(6, 46)
        Me.chkTexts_11.Name = "chkTexts_11"
        Me.chkTexts_11.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_11.TabIndex = 21
        Me.chkTexts_11.Text = "Text - 11"
        Me.chkTexts_11.UseVisualStyleBackColor = True
        '
        'chkTexts_40
        '
        Me.chkTexts_40.AutoSize = True
        Me.chkTexts_40.Location = New System.Drawing.Point(372, 161)
        Me.chkTexts_40.Name = "chkTexts_40"
        Me.chkTexts_40.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_40.TabIndex = 50
        Me.chkTexts_40.Text = "Text - 40"
        Me.chkTexts_40.UseVisualStyleBackColor = True
        '
        'chkTexts_39
        '
        Me.chkTexts_39.AutoSize = True
        Me.chkTexts_39.Location = New System.Drawing.Point(279, 161)
        Me.chkTexts_39.Name = "chkTexts_39"
        Me.chkTexts_39.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_39.TabIndex = 49
        Me.chkTexts_39.Text = "Text - 39"
        Me.chkTexts_39.UseVisualStyleBackColor = True
        '
        'chkTexts_38
        '
        Me.chkTexts_38.AutoSize = True
        Me.chkTexts_38.Location = New System.Drawing.Point(192, 161)
        Me.chkTexts_38.Name = "chkTexts_38"
        Me.chkTexts_38.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_38.TabIndex = 48
        Me.chkTexts_38.Text = "Text - 38"
        Me.chkTexts_38.UseVisualStyleBackColor = True
        '
        'chkTexts_37
        '
        Me.chkTexts_37.AutoSize = True
        Me.chkTexts_37.Location = New System.Drawing.Point(99, 161)
        Me.chkTexts_37.Name = "chkTexts_37"
        Me.chkTexts_37.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_37.TabIndex = 47
        Me.chkTexts_37.Text = "Text - 37"
        Me.chkTexts_37.UseVisualStyleBackColor = True
        '
        'chkTexts_36
        '
        Me.chkTexts_36.AutoSize = True
        Me.chkTexts_36.Location = New System.Drawing.Point(6, 161)
        Me.chkTexts_36.Name = "chkTexts_36"
        Me.chkTexts_36.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_36.TabIndex = 46
        Me.chkTexts_36.Text = "Text - 36"
        Me.chkTexts_36.UseVisualStyleBackColor = True
        '
        'chkTexts_35
        '
        Me.chkTexts_35.AutoSize = True
        Me.chkTexts_35.Location = New System.Drawing.Point(372, 138)
        Me.chkTexts_35.Name = "chkTexts_35"
        Me.chkTexts_35.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_35.TabIndex = 45
        Me.chkTexts_35.Text = "Text - 35"
        Me.chkTexts_35.UseVisualStyleBackColor = True
        '
        'chkTexts_34
        '
        Me.chkTexts_34.AutoSize = True
        Me.chkTexts_34.Location = New System.Drawing.Point(279, 138)
        Me.chkTexts_34.Name = "chkTexts_34"
        Me.chkTexts_34.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_34.TabIndex = 44
        Me.chkTexts_34.Text = "Text - 34"
        Me.chkTexts_34.UseVisualStyleBackColor = True
        '
        'chkTexts_33
        '
        Me.chkTexts_33.AutoSize = True
        Me.chkTexts_33.Location = New System.Drawing.Point(192, 138)
        Me.chkTexts_33.Name = "chkTexts_33"
        Me.chkTexts_33.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_33.TabIndex = 43
        Me.chkTexts_33.Text = "Text - 33"
        Me.chkTexts_33.UseVisualStyleBackColor = True
        '
        'chkTexts_32
        '
        Me.chkTexts_32.AutoSize = True
        Me.chkTexts_32.Location = New System.Drawing.Point(99, 138)
        Me.chkTexts_32.Name = "chkTexts_32"
        Me.chkTexts_32.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_32.TabIndex = 42
        Me.chkTexts_32.Text = "Text - 32"
        Me.chkTexts_32.UseVisualStyleBackColor = True
        '
        'chkTexts_31
        '
        Me.chkTexts_31.AutoSize = True
        Me.chkTexts_31.Location = New System.Drawing.Point(6, 138)
        Me.chkTexts_31.Name = "chkTexts_31"
        Me.chkTexts_31.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_31.TabIndex = 41
        Me.chkTexts_31.Text = "Text - 31"
        Me.chkTexts_31.UseVisualStyleBackColor = True
        '
        'chkTexts_30
        '
        Me.chkTexts_30.AutoSize = True
        Me.chkTexts_30.Location = New System.Drawing.Point(372, 115)
        Me.chkTexts_30.Name = "chkTexts_30"
        Me.chkTexts_30.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_30.TabIndex = 40
        Me.chkTexts_30.Text = "Text - 30"
        Me.chkTexts_30.UseVisualStyleBackColor = True
        '
        'chkTexts_29
        '
        Me.chkTexts_29.AutoSize = True
        Me.chkTexts_29.Location = New System.Drawing.Point(279, 115)
        Me.chkTexts_29.Name = "chkTexts_29"
        Me.chkTexts_29.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_29.TabIndex = 39
        Me.chkTexts_29.Text = "Text - 29"
        Me.chkTexts_29.UseVisualStyleBackColor = True
        '
        'chkTexts_28
        '
        Me.chkTexts_28.AutoSize = True
        Me.chkTexts_28.Location = New System.Drawing.Point(192, 115)
        Me.chkTexts_28.Name = "chkTexts_28"
        Me.chkTexts_28.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_28.TabIndex = 38
        Me.chkTexts_28.Text = "Text - 28"
        Me.chkTexts_28.UseVisualStyleBackColor = True
        '
        'chkTexts_27
        '
        Me.chkTexts_27.AutoSize = True
        Me.chkTexts_27.Location = New System.Drawing.Point(99, 115)
        Me.chkTexts_27.Name = "chkTexts_27"
        Me.chkTexts_27.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_27.TabIndex = 37
        Me.chkTexts_27.Text = "Text - 27"
        Me.chkTexts_27.UseVisualStyleBackColor = True
        '
        'chkTexts_26
        '
        Me.chkTexts_26.AutoSize = True
        Me.chkTexts_26.Location = New System.Drawing.Point(6, 115)
        Me.chkTexts_26.Name = "chkTexts_26"
        Me.chkTexts_26.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_26.TabIndex = 36
        Me.chkTexts_26.Text = "Text - 26"
        Me.chkTexts_26.UseVisualStyleBackColor = True
        '
        'chkTexts_25
        '
        Me.chkTexts_25.AutoSize = True
        Me.chkTexts_25.Location = New System.Drawing.Point(372, 92)
        Me.chkTexts_25.Name = "chkTexts_25"
        Me.chkTexts_25.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_25.TabIndex = 35
        Me.chkTexts_25.Text = "Text - 25"
        Me.chkTexts_25.UseVisualStyleBackColor = True
        '
        'chkTexts_24
        '
        Me.chkTexts_24.AutoSize = True
        Me.chkTexts_24.Location = New System.Drawing.Point(279, 92)
        Me.chkTexts_24.Name = "chkTexts_24"
        Me.chkTexts_24.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_24.TabIndex = 34
        Me.chkTexts_24.Text = "Text - 24"
        Me.chkTexts_24.UseVisualStyleBackColor = True
        '
        'chkTexts_23
        '
        Me.chkTexts_23.AutoSize = True
        Me.chkTexts_23.Location = New System.Drawing.Point(192, 92)
        Me.chkTexts_23.Name = "chkTexts_23"
        Me.chkTexts_23.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_23.TabIndex = 33
        Me.chkTexts_23.Text = "Text - 23"
        Me.chkTexts_23.UseVisualStyleBackColor = True
        '
        'chkTexts_22
        '
        Me.chkTexts_22.AutoSize = True
        Me.chkTexts_22.Location = New System.Drawing.Point(99, 92)
        Me.chkTexts_22.Name = "chkTexts_22"
        Me.chkTexts_22.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_22.TabIndex = 32
        Me.chkTexts_22.Text = "Text - 22"
        Me.chkTexts_22.UseVisualStyleBackColor = True
        '
        'chkTexts_21
        '
        Me.chkTexts_21.AutoSize = True
        Me.chkTexts_21.Location = New System.Drawing.Point(6, 92)
        Me.chkTexts_21.Name = "chkTexts_21"
        Me.chkTexts_21.Size = New System.Drawing.Size(68, 17)
        Me.chkTexts_21.TabIndex = 31
        Me.chkTexts_21.Text = "Text - 21"
        Me.chkTexts_21.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTexts_40)
        Me.GroupBox1.Controls.Add(Me.chkTexts_39)
        Me.GroupBox1.Controls.Add(Me.chkTexts_38)
        Me.GroupBox1.Controls.Add(Me.chkTexts_37)
        Me.GroupBox1.Controls.Add(Me.chkTexts_36)
        Me.GroupBox1.Controls.Add(Me.chkTexts_06)
        Me.GroupBox1.Controls.Add(Me.chkTexts_35)
        Me.GroupBox1.Controls.Add(Me.chkTexts_07)
        Me.GroupBox1.Controls.Add(Me.chkTexts_34)
        Me.GroupBox1.Controls.Add(Me.chkTexts_08)
        Me.GroupBox1.Controls.Add(Me.chkTexts_33)
        Me.GroupBox1.Controls.Add(Me.chkTexts_09)
        Me.GroupBox1.Controls.Add(Me.chkTexts_32)
        Me.GroupBox1.Controls.Add(Me.chkTexts_10)
        Me.GroupBox1.Controls.Add(Me.chkTexts_31)
        Me.GroupBox1.Controls.Add(Me.chkTexts_11)
        Me.GroupBox1.Controls.Add(Me.chkTexts_30)
        Me.GroupBox1.Controls.Add(Me.chkTexts_12)
        Me.GroupBox1.Controls.Add(Me.chkTexts_29)
        Me.GroupBox1.Controls.Add(Me.chkTexts_13)
        Me.GroupBox1.Controls.Add(Me.chkTexts_28)
        Me.GroupBox1.Controls.Add(Me.chkTexts_14)
        Me.GroupBox1.Controls.Add(Me.chkTexts_27)
        Me.GroupBox1.Controls.Add(Me.chkTexts_15)
        Me.GroupBox1.Controls.Add(Me.chkTexts_26)
        Me.GroupBox1.Controls.Add(Me.chkTexts_16)
        Me.GroupBox1.Controls.Add(Me.chkTexts_25)
        Me.GroupBox1.Controls.Add(Me.chkTexts_17)
        Me.GroupBox1.Controls.Add(Me.chkTexts_24)
        Me.GroupBox1.Controls.Add(Me.chkTexts_18)
        Me.GroupBox1.Controls.Add(Me.chkTexts_23)
        Me.GroupBox1.Controls.Add(Me.chkTexts_19)
        Me.GroupBox1.Controls.Add(Me.chkTexts_22)
        Me.GroupBox1.Controls.Add(Me.chkTexts_20)
        Me.GroupBox1.Controls.Add(Me.chkTexts_21)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(563, 189)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Texty (Popisy)"
        '
        'chkFamily
        '
        Me.chkFamily.AutoSize = True
        Me.chkFamily.Checked = True
        Me.chkFamily.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFamily.Enabled = False
        Me.chkFamily.Location = New System.Drawing.Point(346, 19)
        Me.chkFamily.Name = "chkFamily"
        Me.chkFamily.Size = New System.Drawing.Size(64, 17)
        Me.chkFamily.TabIndex = 52
        Me.chkFamily.Text = "FAMILY"
        Me.chkFamily.UseVisualStyleBackColor = True
        '
        'panelButtonPlace
        '
        Me.panelButtonPlace.BackColor = System.Drawing.Color.Gainsboro
        Me.panelButtonPlace.Controls.Add(Me.btnXmlHelper)
        Me.panelButtonPlace.Controls.Add(Me.panelMainButtons)
        Me.panelButtonPlace.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelButtonPlace.Location = New System.Drawing.Point(0, 420)
        Me.panelButtonPlace.Name = "panelButtonPlace"
        Me.panelButtonPlace.Size = New System.Drawing.Size(800, 30)
        Me.panelButtonPlace.TabIndex = 127
        '
        'btnXmlHelper
        '
        Me.btnXmlHelper.Location = New System.Drawing.Point(18, 4)
        Me.btnXmlHelper.Name = "btnXmlHelper"
        Me.btnXmlHelper.Size = New System.Drawing.Size(75, 23)
        Me.btnXmlHelper.TabIndex = 129
        Me.btnXmlHelper.Text = "&XML Helper"
        Me.btnXmlHelper.UseVisualStyleBackColor = True
        '
        'panelMainButtons
        '
        Me.panelMainButtons.Controls.Add(Me.btnCancel)
        Me.panelMainButtons.Controls.Add(Me.btnSave)
        Me.panelMainButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelMainButtons.Location = New System.Drawing.Point(625, 0)
        Me.panelMainButtons.Name = "panelMainButtons"
        Me.panelMainButtons.Size = New System.Drawing.Size(175, 30)
        Me.panelMainButtons.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Zrušiť"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(84, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Koniec"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(14, 167)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(156, 40)
        Me.btnExport.TabIndex = 128
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'rbExportAll
        '
        Me.rbExportAll.AutoSize = True
        Me.rbExportAll.Checked = True
        Me.rbExportAll.Location = New System.Drawing.Point(19, 3)
        Me.rbExportAll.Name = "rbExportAll"
        Me.rbExportAll.Size = New System.Drawing.Size(36, 17)
        Me.rbExportAll.TabIndex = 129
        Me.rbExportAll.TabStop = True
        Me.rbExportAll.Text = "All"
        Me.rbExportAll.UseVisualStyleBackColor = True
        '
        'rbExportSelected
        '
        Me.rbExportSelected.AutoSize = True
        Me.rbExportSelected.Location = New System.Drawing.Point(19, 26)
        Me.rbExportSelected.Name = "rbExportSelected"
        Me.rbExportSelected.Size = New System.Drawing.Size(67, 17)
        Me.rbExportSelected.TabIndex = 130
        Me.rbExportSelected.Text = "Selected"
        Me.rbExportSelected.UseVisualStyleBackColor = True
        '
        'rbExportDelete
        '
        Me.rbExportDelete.AutoSize = True
        Me.rbExportDelete.Location = New System.Drawing.Point(14, 27)
        Me.rbExportDelete.Name = "rbExportDelete"
        Me.rbExportDelete.Size = New System.Drawing.Size(56, 17)
        Me.rbExportDelete.TabIndex = 132
        Me.rbExportDelete.Text = "Delete"
        Me.rbExportDelete.UseVisualStyleBackColor = True
        '
        'rbExportInsert
        '
        Me.rbExportInsert.AutoSize = True
        Me.rbExportInsert.Checked = True
        Me.rbExportInsert.Location = New System.Drawing.Point(14, 3)
        Me.rbExportInsert.Name = "rbExportInsert"
        Me.rbExportInsert.Size = New System.Drawing.Size(51, 17)
        Me.rbExportInsert.TabIndex = 131
        Me.rbExportInsert.TabStop = True
        Me.rbExportInsert.Text = "Insert"
        Me.rbExportInsert.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbExportAll)
        Me.Panel1.Controls.Add(Me.rbExportSelected)
        Me.Panel1.Location = New System.Drawing.Point(14, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(83, 63)
        Me.Panel1.TabIndex = 133
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbExportInsert)
        Me.Panel2.Controls.Add(Me.rbExportDelete)
        Me.Panel2.Location = New System.Drawing.Point(103, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(83, 63)
        Me.Panel2.TabIndex = 134
        '
        'chkGenerateImportXml
        '
        Me.chkGenerateImportXml.AutoSize = True
        Me.chkGenerateImportXml.Location = New System.Drawing.Point(15, 148)
        Me.chkGenerateImportXml.Name = "chkGenerateImportXml"
        Me.chkGenerateImportXml.Size = New System.Drawing.Size(142, 17)
        Me.chkGenerateImportXml.TabIndex = 135
        Me.chkGenerateImportXml.Text = "Generate also Import.xml"
        Me.chkGenerateImportXml.UseVisualStyleBackColor = True
        '
        'txtUrlPath
        '
        Me.txtUrlPath.Location = New System.Drawing.Point(129, 17)
        Me.txtUrlPath.Name = "txtUrlPath"
        Me.txtUrlPath.Size = New System.Drawing.Size(521, 20)
        Me.txtUrlPath.TabIndex = 136
        Me.txtUrlPath.Text = "ftp://192.168.0.210"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Export Path (or FTP)"
        '
        'btnSaveFileDialog
        '
        Me.btnSaveFileDialog.Location = New System.Drawing.Point(747, 15)
        Me.btnSaveFileDialog.Name = "btnSaveFileDialog"
        Me.btnSaveFileDialog.Size = New System.Drawing.Size(37, 23)
        Me.btnSaveFileDialog.TabIndex = 138
        Me.btnSaveFileDialog.Text = "..."
        Me.btnSaveFileDialog.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chkGenerateImportXml)
        Me.GroupBox2.Controls.Add(Me.btnExport)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Location = New System.Drawing.Point(592, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 213)
        Me.GroupBox2.TabIndex = 139
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Export"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "User"
        '
        'txtExportUser
        '
        Me.txtExportUser.Location = New System.Drawing.Point(129, 43)
        Me.txtExportUser.Name = "txtExportUser"
        Me.txtExportUser.Size = New System.Drawing.Size(134, 20)
        Me.txtExportUser.TabIndex = 140
        Me.txtExportUser.Text = "pcscale"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Password"
        '
        'txtExportPassword
        '
        Me.txtExportPassword.Location = New System.Drawing.Point(129, 69)
        Me.txtExportPassword.Name = "txtExportPassword"
        Me.txtExportPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtExportPassword.Size = New System.Drawing.Size(134, 20)
        Me.txtExportPassword.TabIndex = 142
        Me.txtExportPassword.Text = "<ftp-password>"
        '
        'btnShowPassword
        '
        Me.btnShowPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnShowPassword.Location = New System.Drawing.Point(269, 69)
        Me.btnShowPassword.Name = "btnShowPassword"
        Me.btnShowPassword.Size = New System.Drawing.Size(30, 20)
        Me.btnShowPassword.TabIndex = 144
        Me.btnShowPassword.Text = "*"
        Me.btnShowPassword.UseVisualStyleBackColor = True
        '
        'btnSetFtp
        '
        Me.btnSetFtp.Location = New System.Drawing.Point(656, 15)
        Me.btnSetFtp.Name = "btnSetFtp"
        Me.btnSetFtp.Size = New System.Drawing.Size(37, 23)
        Me.btnSetFtp.TabIndex = 146
        Me.btnSetFtp.Text = "ftp"
        Me.btnSetFtp.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(695, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 23)
        Me.Button1.TabIndex = 147
        Me.Button1.Text = "?"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkPlu)
        Me.GroupBox3.Controls.Add(Me.chkCode)
        Me.GroupBox3.Controls.Add(Me.chkName)
        Me.GroupBox3.Controls.Add(Me.chkEan13)
        Me.GroupBox3.Controls.Add(Me.chkUnitPrice)
        Me.GroupBox3.Controls.Add(Me.chkBestBefore)
        Me.GroupBox3.Controls.Add(Me.chkExpiry)
        Me.GroupBox3.Controls.Add(Me.chkWeighed)
        Me.GroupBox3.Controls.Add(Me.chkTare)
        Me.GroupBox3.Controls.Add(Me.chkFamily)
        Me.GroupBox3.Controls.Add(Me.chkTareId)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(772, 50)
        Me.GroupBox3.TabIndex = 148
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PLU data"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkTexts_01)
        Me.GroupBox4.Controls.Add(Me.chkTexts_05)
        Me.GroupBox4.Controls.Add(Me.chkTexts_04)
        Me.GroupBox4.Controls.Add(Me.chkTexts_03)
        Me.GroupBox4.Controls.Add(Me.chkTexts_02)
        Me.GroupBox4.Controls.Add(Me.chkLongText)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 162)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(563, 50)
        Me.GroupBox4.TabIndex = 149
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Basic texts"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(104, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 144
        Me.Label4.Text = "Action"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "PLU Selection"
        '
        'ExportPlusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSetFtp)
        Me.Controls.Add(Me.btnShowPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtExportPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtExportUser)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnSaveFileDialog)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUrlPath)
        Me.Controls.Add(Me.panelButtonPlace)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ExportPlusForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportPlusForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panelButtonPlace.ResumeLayout(False)
        Me.panelMainButtons.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkPlu As CheckBox
    Friend WithEvents chkCode As CheckBox
    Friend WithEvents chkName As CheckBox
    Friend WithEvents chkEan13 As CheckBox
    Friend WithEvents chkUnitPrice As CheckBox
    Friend WithEvents chkBestBefore As CheckBox
    Friend WithEvents chkTexts_01 As CheckBox
    Friend WithEvents chkTareId As CheckBox
    Friend WithEvents chkTare As CheckBox
    Friend WithEvents chkWeighed As CheckBox
    Friend WithEvents chkLongText As CheckBox
    Friend WithEvents chkExpiry As CheckBox
    Friend WithEvents chkTexts_02 As CheckBox
    Friend WithEvents chkTexts_04 As CheckBox
    Friend WithEvents chkTexts_03 As CheckBox
    Friend WithEvents chkTexts_08 As CheckBox
    Friend WithEvents chkTexts_07 As CheckBox
    Friend WithEvents chkTexts_06 As CheckBox
    Friend WithEvents chkTexts_05 As CheckBox
    Friend WithEvents chkTexts_10 As CheckBox
    Friend WithEvents chkTexts_09 As CheckBox
    Friend WithEvents chkTexts_20 As CheckBox
    Friend WithEvents chkTexts_19 As CheckBox
    Friend WithEvents chkTexts_18 As CheckBox
    Friend WithEvents chkTexts_17 As CheckBox
    Friend WithEvents chkTexts_16 As CheckBox
    Friend WithEvents chkTexts_15 As CheckBox
    Friend WithEvents chkTexts_14 As CheckBox
    Friend WithEvents chkTexts_13 As CheckBox
    Friend WithEvents chkTexts_12 As CheckBox
    Friend WithEvents chkTexts_11 As CheckBox
    Friend WithEvents chkTexts_40 As CheckBox
    Friend WithEvents chkTexts_39 As CheckBox
    Friend WithEvents chkTexts_38 As CheckBox
    Friend WithEvents chkTexts_37 As CheckBox
    Friend WithEvents chkTexts_36 As CheckBox
    Friend WithEvents chkTexts_35 As CheckBox
    Friend WithEvents chkTexts_34 As CheckBox
    Friend WithEvents chkTexts_33 As CheckBox
    Friend WithEvents chkTexts_32 As CheckBox
    Friend WithEvents chkTexts_31 As CheckBox
    Friend WithEvents chkTexts_30 As CheckBox
    Friend WithEvents chkTexts_29 As CheckBox
    Friend WithEvents chkTexts_28 As CheckBox
    Friend WithEvents chkTexts_27 As CheckBox
    Friend WithEvents chkTexts_26 As CheckBox
    Friend WithEvents chkTexts_25 As CheckBox
    Friend WithEvents chkTexts_24 As CheckBox
    Friend WithEvents chkTexts_23 As CheckBox
    Friend WithEvents chkTexts_22 As CheckBox
    Friend WithEvents chkTexts_21 As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkFamily As CheckBox
    Friend WithEvents panelButtonPlace As Panel
    Friend WithEvents panelMainButtons As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnExport As Button
    Friend WithEvents btnXmlHelper As Button
    Friend WithEvents rbExportAll As RadioButton
    Friend WithEvents rbExportSelected As RadioButton
    Friend WithEvents rbExportDelete As RadioButton
    Friend WithEvents rbExportInsert As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents chkGenerateImportXml As CheckBox
    Friend WithEvents txtUrlPath As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnSaveFileDialog As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtExportUser As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtExportPassword As TextBox
    Friend WithEvents btnShowPassword As Button
    Friend WithEvents btnSetFtp As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
End Class
