Imports System.Globalization

''' <summary>
''' PLU (article) editor. cArticle.Add and cArticle.Update hand it the article through Article and
''' read Article.OK after the dialog closes: True only when Save passed its checks.
''' </summary>
Public Class frmPlu

#Region "Variables"
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mArticle As cArticle
    ''' <summary>
    ''' "ADD" or "UPDATE". Both show what the article holds; ADD leaves the code empty, because a
    ''' new article has none yet.
    ''' </summary>
    Private FormularAction As String
    ''' <summary>
    ''' Labels row Ids of the scale, in the order of the label combo boxes' items. Item 0 is no
    ''' label (Id 0).
    ''' </summary>
    Private mLabelIds As New List(Of Long)
    ''' <summary>
    ''' Tare slot picked with the tare list; typing a tare value keeps it.
    ''' </summary>
    Private mTareNumber As Integer
    ''' <summary>
    ''' Number of text lines the Texts box maps to Texts(1) to Texts(40), as the scales send them.
    ''' </summary>
    Private Const TextLinesCount As Integer = 40
#End Region

#Region "Properties"
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
    ''' <summary>
    ''' Must be set before the form is shown, with its Section, Scale and Family, because Load and
    ''' Save read them.
    ''' </summary>
    Public Property Article() As cArticle
        Get
            Return mArticle
        End Get
        Set(ByVal Value As cArticle)
            mArticle = Value
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Function ApplyMUITexts() As Long
        Try
            With EpCom.MUI
                Me.Text = .UiText(1183)
                tpBasic.Text = .UiText(1583)
                tpTexts.Text = .UiText(1206)
                tpIngredients.Text = .UiText(1572)
                tpLocation.Text = .UiText(1584)
                lblName.Text = .UiText(1189)
                lblPluNumber.Text = .UiText(1187)
                lblCode.Text = .UiText(1188)
                lblPrice.Text = .UiText(1190)
                lblType.Text = .UiText(1191)
                rbWeighed.Text = .UiText(1199)
                rbUnweighed.Text = .UiText(1200)
                lblEAN13.Text = .UiText(1193)
                lblBestBefore.Text = .UiText(1192)
                lblShelf.Text = .UiText(1194)
                lblTare.Text = .UiText(1196)
                lblVAT.Text = .UiText(1198)
                lblFont.Text = .UiText(1195)
                lblLabel.Text = .UiText(1197)
                lblTraceability.Text = .UiText(1555)
                lblLabelTotalising.Text = .UiText(1579)
                lblLabelPartialTotal.Text = .UiText(1580)
                lblPrint.Text = .UiText(1575)
                rbPrintManual.Text = .UiText(1576)
                rbPrintAutomatic.Text = .UiText(1577)
                lblTexts.Text = .UiText(1206)
                ' The product description lines continue the name, so they are numbered from 2.
                lblDescription2.Text = .UiText(1189) & " 2"
                lblDescription3.Text = .UiText(1189) & " 3"
                lblDescription4.Text = .UiText(1189) & " 4"
                lblDescription5.Text = .UiText(1189) & " 5"
                chkUseLongText.Text = .UiText(1560)
                lblLongTextsStartAt.Text = .UiText(1582)
                lblLongText.Text = .UiText(1568)
                lblSection.Text = .UiText(1184)
                lblScale.Text = .UiText(1185)
                lblFamily.Text = .UiText(1186)
                btnCancel.Text = .UiText(1203)
                btnOk.Text = .UiText(1204)
            End With
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    ''' <summary>
    ''' Fills the three label combo boxes with the labels of the article's scale and selects the
    ''' ones the article holds.
    ''' </summary>
    Private Function FillLabels() As Long
        Try
            Dim lvLabels As New ListView
            Dim Captions As New List(Of String)
            DataStore.ListLabels(lvLabels, mArticle.Scale.Id)
            mLabelIds.Clear()
            mLabelIds.Add(0)
            Captions.Add("")
            ' ListLabels shows the label number in the item text and the name in the first sub
            ' item, and keeps the Labels row Id in Tag.
            For Each LI As ListViewItem In lvLabels.Items
                mLabelIds.Add(CLng(LI.Tag))
                Captions.Add(LI.Text & "   " & LI.SubItems(1).Text)
            Next
            For Each cbo As ComboBox In New ComboBox() {cboLabel, cboLabelTotalising, cboLabelPartialTotal}
                cbo.Items.Clear()
                cbo.Items.AddRange(Captions.ToArray)
            Next
            ' An Id missing from the list shows as no label.
            cboLabel.SelectedIndex = Math.Max(0, mLabelIds.IndexOf(mArticle.Label.Id))
            cboLabelTotalising.SelectedIndex = Math.Max(0, mLabelIds.IndexOf(mArticle.Label_Totalising.Id))
            cboLabelPartialTotal.SelectedIndex = Math.Max(0, mLabelIds.IndexOf(mArticle.Label_PartialTotal.Id))
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "FillLabels", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The label chosen in a combo box: Current when the choice did not change, otherwise a label
    ''' loaded from the database by its Id (Id 0 for no label).
    ''' </summary>
    Private Function ChosenLabel(ByVal cbo As ComboBox, ByVal Current As cLabel) As cLabel
        Dim LabelId As Long = 0
        If cbo.SelectedIndex > 0 Then LabelId = mLabelIds(cbo.SelectedIndex)
        If LabelId = Current.Id Then Return Current
        Dim NewLabel As New cLabel
        NewLabel.Id = LabelId
        If LabelId <> 0 Then DataStore.GetLabel(NewLabel)
        Return NewLabel
    End Function

    ''' <summary>
    ''' Shows one text editor per text block of a DallazaArgeo article. A new article gets the
    ''' blocks of its scale first, as UpdateArticle does for an article stored without them.
    ''' </summary>
    Private Function ListTextBlocks() As Long
        Try
            If mArticle.TextBlocks_Dallaza.Count = 0 Then
                For Each ScaleBlock As TextBlock_Dallaza In mArticle.Scale.TextBlocks_Dallaza
                    Dim Block As New TextBlock_Dallaza
                    Block.Name = ScaleBlock.Name
                    Block.Printer_LinesCount = ScaleBlock.Printer_LinesCount
                    Block.Printer_LineLength = ScaleBlock.Printer_LineLength
                    mArticle.Add_TextBlocks_Dallaza(Block)
                Next
            End If
            flpTextBlocks.Controls.Clear()
            For Each Block As TextBlock_Dallaza In mArticle.TextBlocks_Dallaza
                ' In Products mode the editor writes each change of the text into its block.
                Dim BlockEditor As New TextBlockUIE
                BlockEditor.TextBlock = Block
                BlockEditor.UiMode = TextBlockUIE.UiModes.Products
                BlockEditor.Width = flpTextBlocks.ClientSize.Width - 25
                flpTextBlocks.Controls.Add(BlockEditor)
            Next
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "ListTextBlocks", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Parses a price typed with a decimal point or a decimal comma. Returns False for anything
    ''' that is not a number.
    ''' </summary>
    Private Function ParsePrice(ByVal Text As String, ByRef Value As Double) As Boolean
        Return Double.TryParse(Text.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, Value)
    End Function

    ''' <summary>
    ''' Marks a field that must hold a whole number above zero. Returns True when it does not.
    ''' </summary>
    Private Function IsBadNumber(ByVal Field As TextBox) As Boolean
        If Field.Text.Length = 0 OrElse Not IsNumeric(Field.Text) OrElse Val(Field.Text) = 0 Then
            Field.BackColor = Color.MistyRose
            Return True
        End If
        Field.BackColor = Color.WhiteSmoke
        Return False
    End Function
#End Region

#Region "Private Event Handlers"
    Private Sub frmPlu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ApplyMUITexts()
            Dim IsDallaza As Boolean = (mArticle.Scale.Type = cScale.ScaleType.DallazaArgeo)

            txtName.Text = mArticle.Name
            txtPluNumber.Text = mArticle.PluNumber.ToString
            If FormularAction = "ADD" Then
                txtCode.Text = ""
            Else
                txtCode.Text = mArticle.Code.ToString
            End If
            ' Price is kept as a whole number scaled by PriceDecimalPoints: 1250 with 2 decimal
            ' points shows as 12.50.
            txtPrice.Text = (Convert.ToDouble(mArticle.Price) / (10 ^ EpCom.Settings.PriceDecimalPoints)).ToString("F" & EpCom.Settings.PriceDecimalPoints.ToString)
            rbWeighed.Checked = mArticle.Weighed
            rbUnweighed.Checked = Not mArticle.Weighed
            txtEAN13.Text = mArticle.EAN13
            txtBestBefore.Text = mArticle.BestBefore.ToString
            txtShelf.Text = mArticle.Shelf.ToString
            ' The tare is in the scale's raw weight units, as in frmTare.
            txtTare.Text = mArticle.Tare.ToString
            mTareNumber = mArticle.TareNumber
            txtVAT.Text = mArticle.VAT.ToString
            txtFont.Text = mArticle.Font.ToString
            FillLabels()
            chkTraceability.Checked = mArticle.Traceability.UseTraceability
            txtTraceability.Text = mArticle.Traceability.Name

            ' The totalising labels and automatic printing are sent to DallazaArgeo scales only.
            panelDallaza.Visible = IsDallaza
            rbPrintAutomatic.Checked = mArticle.PrintAutomatic
            rbPrintManual.Checked = Not mArticle.PrintAutomatic

            Dim Lines(TextLinesCount - 1) As String
            Dim LastLine As Integer = -1
            For i As Integer = 1 To TextLinesCount
                Lines(i - 1) = If(mArticle.Texts(i), "")
                If Lines(i - 1).Length > 0 Then LastLine = i - 1
            Next
            ' Empty lines after the last text are not shown.
            ReDim Preserve Lines(LastLine)
            txtTexts.Lines = Lines
            txtDescription2.Text = If(mArticle(1), "")
            txtDescription3.Text = If(mArticle(2), "")
            txtDescription4.Text = If(mArticle(3), "")
            txtDescription5.Text = If(mArticle(4), "")
            chkUseLongText.Checked = mArticle.UseLongText
            txtLongTextsStartAt.Text = mArticle.LongTextsStartAt.ToString
            txtLongText.Text = If(mArticle.LongText, "")

            txtSection.Text = mArticle.Section.Name
            txtScale.Text = CStr(mArticle.Scale.Number) & "   [" & mArticle.Scale.Name & "]"
            txtFamily.Text = mArticle.Family.Name

            If IsDallaza Then
                ListTextBlocks()
            Else
                tabPlu.TabPages.Remove(tpIngredients)
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "frmPlu_Load", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only digits and backspace (8) pass in the numeric fields. The price takes a decimal point or
    ''' comma and is checked on Save.
    ''' </summary>
    Private Sub Digits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPluNumber.KeyPress, txtCode.KeyPress, txtEAN13.KeyPress, txtBestBefore.KeyPress, txtShelf.KeyPress, txtTare.KeyPress, txtVAT.KeyPress, txtFont.KeyPress, txtLongTextsStartAt.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or (Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnTare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTare.Click
        Dim Tares As New cTare
        Tares.SelectTare(mArticle.Scale.Id)
        ' SelectedTare is the 1-based slot of the chosen row; its value is the tare.
        If Tares.OK And Tares.SelectedTare > 0 Then
            mTareNumber = CInt(Tares.SelectedTare)
            txtTare.Text = Tares(mTareNumber).ToString
        End If
    End Sub

    Private Sub btnVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVAT.Click
        Dim VATs As New cVAT
        VATs.SelectVat(mArticle.Scale.Id)
        ' The article keeps the 1-based number of the chosen rate.
        If VATs.OK Then txtVAT.Text = VATs.SelectedVat.ToString
    End Sub

    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim Fonts As New cFonts
        Dim FontNumber As Int64 = Fonts.SelectFromList()
        If Fonts.OK Then txtFont.Text = FontNumber.ToString
    End Sub

    Private Sub btnTraceability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraceability.Click
        ' The list writes the chosen record into the article's own Traceability object.
        mArticle.Traceability.SelectFromList()
        If mArticle.Traceability.OK Then
            txtTraceability.Text = mArticle.Traceability.Name
            chkTraceability.Checked = True
        End If
    End Sub

    Private Sub btnFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFamily.Click
        ' SelectFamily copies the family dialog's result into Article.OK; FormClosing clears it
        ' again unless the article is saved.
        mArticle.SelectFamily()
        If mArticle.OK Then txtFamily.Text = mArticle.Family.Name
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim myErr As Boolean = False
            Dim PriceValue As Double = 0

            ' Every check runs before the exit, so all bad fields are highlighted at once.
            If IsBadNumber(txtPluNumber) Then myErr = True
            If IsBadNumber(txtCode) Then myErr = True
            If txtName.Text.Trim.Length = 0 Then
                myErr = True
                txtName.BackColor = Color.MistyRose
            Else
                txtName.BackColor = Color.WhiteSmoke
            End If
            If Not ParsePrice(txtPrice.Text, PriceValue) OrElse PriceValue < 0 Then
                myErr = True
                txtPrice.BackColor = Color.MistyRose
            Else
                txtPrice.BackColor = Color.WhiteSmoke
            End If
            If myErr Then
                MsgBox(EpCom.MUI.UiText(1489))
                Exit Sub
            End If

            ' PLU number, code and name must be unique in the article's scale (or section), as
            ' cDatabase checks them. A copy is checked, so the article changes only when saved.
            Dim Probe As cArticle = mArticle.Copy()
            Probe.PluNumber = CLng(txtPluNumber.Text)
            Probe.Code = CLng(txtCode.Text)
            Probe.Name = txtName.Text
            If DataStore.IsDuplicitArticlePLU(Probe) Then
                myErr = True
                txtPluNumber.BackColor = Color.MistyRose
            End If
            If DataStore.IsDuplicitArticleCode(Probe) Then
                myErr = True
                txtCode.BackColor = Color.MistyRose
            End If
            If DataStore.IsDuplicitArticleName(Probe) Then
                myErr = True
                txtName.BackColor = Color.MistyRose
            End If
            If myErr Then
                MsgBox("PLU, code or name already exists in this scale !")
                Exit Sub
            End If

            With mArticle
                .Name = txtName.Text
                .PluNumber = CLng(txtPluNumber.Text)
                .Code = CLng(txtCode.Text)
                .Price = CDec(Math.Round(PriceValue * (10 ^ EpCom.Settings.PriceDecimalPoints)))
                .Weighed = rbWeighed.Checked
                .EAN13 = txtEAN13.Text
                ' Empty numeric fields are stored as 0.
                .BestBefore = CLng(Val(txtBestBefore.Text))
                .Shelf = CLng(Val(txtShelf.Text))
                .Tare = CDec(Val(txtTare.Text))
                .TareNumber = mTareNumber
                .VAT = CLng(Val(txtVAT.Text))
                .Font = CLng(Val(txtFont.Text))
                .Label = ChosenLabel(cboLabel, .Label)
                .Label_Totalising = ChosenLabel(cboLabelTotalising, .Label_Totalising)
                .Label_PartialTotal = ChosenLabel(cboLabelPartialTotal, .Label_PartialTotal)
                .PrintAutomatic = rbPrintAutomatic.Checked
                .Traceability.UseTraceability = chkTraceability.Checked
                ' Line n of the box is Texts(n); lines after the 40th are not kept.
                Dim Lines() As String = txtTexts.Lines
                For i As Integer = 1 To TextLinesCount
                    If i <= Lines.Length Then .Texts(i) = Lines(i - 1) Else .Texts(i) = ""
                Next
                .UseLongText = chkUseLongText.Checked
                .LongTextsStartAt = CInt(Val(txtLongTextsStartAt.Text))
                .LongText = txtLongText.Text
            End With
            ' The product descriptions are the article's default indexed property.
            mArticle(1) = txtDescription2.Text
            mArticle(2) = txtDescription3.Text
            mArticle(3) = txtDescription4.Text
            mArticle(4) = txtDescription5.Text
            mArticle.OK = True

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPlu.vb", "btnOk_Click", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmPlu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel, the title bar and Esc all end here; only Save leaves Article.OK True.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then mArticle.OK = False
    End Sub
#End Region

#Region "Public Methods"
    Public Sub New(ByVal Action As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub
#End Region

End Class
