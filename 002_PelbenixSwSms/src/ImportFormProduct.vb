Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>
''' Imports PLUs from a CSV file (as Excel saves it, ';' separated) into the selected scale. Each
''' CSV column is mapped to a PLU field with an ImportUiItem, as frmTares does for tares; a mapping
''' can be kept as a template in Config\ImportProducts. The rows are stored with
''' DataStore.AddArticle, with the option chosen in ReadArticlesOptionForm for PLU numbers already
''' used.
''' </summary>
Public Class ImportFormProduct

#Region " Variables"

    Private mId As Long
    ''' <summary>
    ''' Each caught failure in this form sets this to False; the only code that can set it to True
    ''' is the OK property's setter.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    ''' <summary>
    ''' Holds the PLU fields every column can be mapped to and, in ActualCsvData, one mapping per
    ''' CSV column. Create_ColumnHeaders refills the mappings and ImportFromCsv reads them by column
    ''' position.
    ''' </summary>
    Private iDataCsv As New ImportData
    ''' <summary>
    ''' Open only while OpenCsvFile reads the file; all rows are copied into CsvImportedLines before
    ''' it is closed.
    ''' </summary>
    Private CsvTextFieldParser As FileIO.TextFieldParser
    Private CsvLinesCount As Integer
    ''' <summary>
    ''' Every parsed row of the last opened file, the header line included. Index 0 is the first row
    ''' that parsed.
    ''' </summary>
    Private CsvImportedLines As New List(Of String())
    ''' <summary>
    ''' The ListViewItems built for lvCsvLines; list item k is row k of CsvImportedLines, or k + 1
    ''' when the first line is skipped.
    ''' </summary>
    Private CsvImportedItems As New List(Of ListViewItem)

    Private TemplatesPath As String = mMain.ThisApplicationPath & "\Config\ImportProducts"

#End Region '/Variables

#Region " Properties"

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

#End Region

#Region " CSV"

    ''' <summary>
    ''' The steps run in this order: detect the encoding, count the lines, parse all rows, close the
    ''' parser, build the headers, apply the template, then list the rows. ApplyTemplate needs the
    ''' headers to exist first. If the dialog is cancelled, the previously opened file stays as it
    ''' was.
    ''' </summary>
    Private Sub OpenCsvFile()
        Try
            Dim dialog As OpenFileDialog = New OpenFileDialog
            dialog.Filter = "CSV súbory (*.csv)|*.csv|Všetky súbory (*.*)|*.*"

            If dialog.ShowDialog() = DialogResult.OK Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' The same encoding feeds both the line count and the parser, so both read the
                ' same text.
                Dim CsvEncoding As Encoding = ImportData.GetEncoding(dialog.FileName)
                ' The line count only feeds the progress bar.
                CsvLinesCount = File.ReadAllLines(dialog.FileName, CsvEncoding).Length

                CsvTextFieldParser = New FileIO.TextFieldParser(dialog.FileName, CsvEncoding)
                CsvTextFieldParser.Delimiters = New String() {";"}
                CsvTextFieldParser.TextFieldType = FileIO.FieldType.Delimited

                ' Reads everything now, so the file is not held open while the user edits the
                ' mapping.
                Fill_CsvImportedLines()
                CsvTextFieldParser.Close()
                ' An empty file builds no headers, and btnOk then does nothing because
                ' CsvImportedLines is empty.
                If CsvImportedLines.Count > 0 Then
                    Create_ColumnHeaders()
                    ApplyTemplate()
                    ListCsvData()
                End If
            End If

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "OpenCsvFile", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rows are parsed while the progress window is shown. DoEvents lets that window repaint
    ''' between rows.
    ''' </summary>
    Private Sub Fill_CsvImportedLines()
        Dim xx As New crstatus
        Try
            Dim ProgressCounter As Integer = 0
            ' A new list, so rows of a previously opened file are not mixed in.
            CsvImportedLines = New List(Of String())

            xx.Owner = Me
            xx.Show()

            ' Malformed lines are skipped, so later indexes refer to CsvImportedLines, not to file
            ' lines.
            Do While Not CsvTextFieldParser.EndOfData
                Try
                    CsvImportedLines.Add(CsvTextFieldParser.ReadFields())
                Catch ex As FileIO.MalformedLineException
                    Debug.Print("Line " & ex.Message & " is invalid.  Skipping")
                End Try

                ProgressCounter += 1
                ' Percent is counter * 100 / (lines + 1): 50 of 99 lines gives 5000 / 100 = 50.
                ' The + 1 keeps the divisor above zero for an empty file.
                xx.SetProgressValue("CSV ", CInt(Int((ProgressCounter * 100) / (CsvLinesCount + 1))), ProgressCounter, CsvLinesCount)
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "Fill_CsvImportedLines", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally
            ' The progress window is closed even when reading fails.
            xx.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One ImportUiItem per column of the first CSV line, each offering the PLU fields.
    ''' </summary>
    Private Sub Create_ColumnHeaders()
        ' The first line alone decides the number of columns. Fields of later rows beyond that
        ' count are never read, because ImportFromCsv loops over ActualCsvData.
        Try
            ' Both lists are cleared together, so control x and mapping x always describe the same
            ' column.
            panelHeaders.Controls.Clear()
            iDataCsv.ActualCsvData.Clear()

            For x As Integer = 0 To CsvImportedLines.Item(0).Count - 1
                Dim iData As New ImportItem
                ' The ImportUiItem is given the ImportItem it edits; the field chosen in its
                ' drop-down is what ImportFromCsv later reads through ActualCsvData.
                Dim importUI As New ImportUiItem(iData)

                ' Position x in ActualCsvData matches field x of every CSV row.
                iDataCsv.ActualCsvData.Add(iData)
                importUI.Name = "IMP_" & x.ToString
                importUI.Index = x
                ' Each header is its own width plus 2 pixels further right: with width 120,
                ' columns sit at 0, 122 and 244. This matches the list view columns of width + 2
                ' made in ListCsvData.
                importUI.Location = New System.Drawing.Point(x * importUI.Width + (2 * x), 0)
                importUI.ColumnsAvailable = iDataCsv.ProductFields
                ' Always the first line's text, whether or not it is imported; ApplyTemplate and
                ' SaveTemplate match columns by this name.
                importUI.ColumnName = CsvImportedLines(0)(x)
                importUI.DontImport1stLine = chkDontImport1stLine.Checked

                panelHeaders.Controls.Add(importUI)
            Next
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "Create_ColumnHeaders", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilt after a file is opened and every time the first-line check box changes; it also
    ''' passes the check box state on to every header.
    ''' </summary>
    Private Sub ListCsvData()
        Try
            CsvImportedItems.Clear()
            lvCsvLines.Items.Clear()
            lvCsvLines.Columns.Clear()

            ' No file has been opened yet.
            If panelHeaders.Controls.Count = 0 Then Exit Sub

            Dim ImportItemWidth As Integer = panelHeaders.Controls(0).Width
            For Each importUI As ImportUiItem In panelHeaders.Controls
                importUI.DontImport1stLine = chkDontImport1stLine.Checked
                lvCsvLines.Columns.Add("", ImportItemWidth + 2)
            Next

            Dim LinesToBeShown As Integer = CsvImportedLines.Count
            If LinesToBeShown > 100 Then
                ' With more than 100 lines no row can be checked, and every line is imported.
                LinesToBeShown = 100
                lvCsvLines.CheckBoxes = False
                panelLessThenInfo.Visible = True
                lblLessThenInfo.Text = "Zobrazených je iba " & LinesToBeShown.ToString & " ( z " & CsvImportedLines.Count.ToString & " ) položiek"
            Else
                lvCsvLines.CheckBoxes = True
                panelLessThenInfo.Visible = False
            End If

            Dim first_line As Integer = 0
            If chkDontImport1stLine.Checked Then first_line = 1

            ' With more than 100 rows and the first line skipped, this shows rows 1 to 99, so 99
            ' items.
            For i As Integer = first_line To LinesToBeShown - 1
                CsvImportedItems.Add(New ListViewItem(CsvImportedLines.Item(i)))
            Next
            lvCsvLines.Items.AddRange(CsvImportedItems.ToArray)

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ListCsvData", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

#End Region '/CSV

#Region " Import"

    ''' <summary>
    ''' Writes the text of one CSV cell into the PLU field that ImportData.ProductFields gives
    ''' that Id. A value that does not convert throws, and the caller counts the row as a
    ''' collision.
    ''' </summary>
    Private Sub SetArticleField(ByVal Article As cArticle, ByVal FieldId As Integer, ByVal Value As String)
        ' Ids outside 0 to 52 change nothing. The numeric cases use CLng or CInt, which throw on
        ' text that is not a number.
        Select Case FieldId
            Case 0
                Article.PluNumber = CLng(Value)
            Case 1
                Article.Code = CLng(Value)
            Case 2
                Article.Name = Value
            Case 3
                ' The unit price is written with a decimal point or comma, as the CSV export
                ' writes it, and is stored scaled by PriceDecimalPoints.
                Dim Price As Double
                ' "12,50" becomes "12.50", which parses as 12.5; with PriceDecimalPoints 2 it is
                ' stored as 1250. A value such as "1,234.50" becomes "1.234.50", does not parse,
                ' and throws.
                If Not Double.TryParse(Value.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, Price) Then
                    Throw New FormatException("Price : " & Value)
                End If
                Article.Price = CDec(Math.Round(Price * (10 ^ EpCom.Settings.PriceDecimalPoints)))
            Case 4
                Article.EAN13 = Value
            Case 5
                ' AddArticle links the PLU to the scale's family with this number, or creates it.
                Article.Family.Number = CLng(Value).ToString
            Case 6
                ' The exports write 1/0 or W/U; DallazaArgeo scales use P for pieces.
                Select Case Value.ToUpper
                    Case "1", "W"
                        Article.Weighed = True
                    Case "0", "U", "P"
                        Article.Weighed = False
                    Case Else
                        Throw New FormatException("Weighed : " & Value)
                End Select
            Case 7
                Article.Shelf = CLng(Value)
            Case 8
                Article.BestBefore = CLng(Value)
            Case 9
                Article.Tare = CLng(Value)
            Case 10
                Article.TareNumber = CInt(Value)
            Case 11
                Article.VAT = CLng(Value)
            Case 12
                Article.LongText = Value
                ' The caller only calls this for a non-empty cell, so UseLongText is set only when
                ' the row actually carries a long text.
                Article.UseLongText = True
            Case 13 To 52
                ' Field 13 goes to Texts(1) and field 52 to Texts(40), matching "Text 1" to "Text
                ' 40" of ImportData.ProductFields, whose ids are 12 + i.
                Article.Texts(FieldId - 12) = Value
        End Select
    End Sub

    ''' <summary>
    ''' Returns the number of PLUs passed to AddArticle. It returns 0 when no row was valid or the
    ''' option dialog was cancelled, and -1 on an unexpected failure; btnOk closes the form only for
    ''' a result above 0.
    ''' </summary>
    Private Function ImportFromCsv() As Long
        Dim xx As New crstatus
        Dim Articles As New cArticles
        Dim ColisionsCount As Integer = 0
        Dim ColisionName As String = ""

        xx.Owner = Me

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            xx.Show()

            Dim SelectedLines As New List(Of String())
            Dim CsvImportedLines_Start_Index As Integer = 0
            If chkDontImport1stLine.Checked Then CsvImportedLines_Start_Index = 1

            ' Checked rows when there are any, otherwise every line.
            If lvCsvLines.CheckedItems.Count > 0 Then
                For Each item As ListViewItem In lvCsvLines.CheckedItems
                    ' List item k shows CsvImportedLines(k + start), so the start index maps it
                    ' back. With the first line skipped, item 0 is row 1.
                    SelectedLines.Add(CsvImportedLines.Item(item.Index + CsvImportedLines_Start_Index))
                Next
            Else
                For i As Integer = CsvImportedLines_Start_Index To CsvImportedLines.Count - 1
                    SelectedLines.Add(CsvImportedLines.Item(i))
                Next
            End If

            ' Each row fills a fresh cArticle; PLU fields not mapped to a column keep its
            ' defaults.
            For i As Integer = 0 To SelectedLines.Count - 1
                Dim Article As New cArticle
                Dim ImportedItemsCount As Integer = 0
                Dim ColisionError As Boolean = False

                ' Same percent formula as while parsing: row 10 of 39 gives 1000 / 40 = 25.
                xx.SetProgressValue("Import ", CInt(Int((i * 100) / (SelectedLines.Count + 1))), i, SelectedLines.Count)
                System.Windows.Forms.Application.DoEvents()

                For j As Integer = 0 To iDataCsv.ActualCsvData.Count - 1
                    Try
                        Dim FieldId As Integer = iDataCsv.ActualCsvData.Item(j).SelectedType.Id
                        ' Set before the cell is read, so the log names the column that failed.
                        ColisionName = "COLUMN No. : " & j.ToString & " [ID=" & FieldId.ToString & "]"
                        If FieldId > -1 Then
                            ' A row with fewer fields than the first one throws here.
                            Dim s As String = Trim(SelectedLines.Item(i)(j))
                            If s.Length > 0 Then
                                SetArticleField(Article, FieldId, s)
                                ' Only zero versus non-zero matters here. A cell that throws in
                                ' SetArticleField adds nothing, so a row whose every mapped cell
                                ' fails also ends the import.
                                ImportedItemsCount += s.Length
                            End If
                        End If
                    Catch ex As Exception
                        ' One failing column does not stop the remaining columns, but the whole
                        ' row is then left out and counted.
                        ColisionError = True
                        ' The row number is the position among the selected lines, counted from 1,
                        ' not the line in the file.
                        PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ImportFromCsv", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, "Row " & (i + 1).ToString & " " & ColisionName & " | " & ex.Message, Nothing)
                    End Try
                Next

                ' A row with nothing in the mapped columns ends the import, as for tares.
                If ImportedItemsCount = 0 Then Exit For

                If ColisionError Then
                    ColisionsCount += 1
                Else
                    Articles.Add(Article)
                End If
            Next

            xx.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Nothing valid to store: the user is told and nothing is written.
            If Articles.Count = 0 Then
                MsgBox(EpCom.MUI.UiText(1518), MsgBoxStyle.Exclamation, EpCom.MUI.UiText(1494))
                Return 0
            End If

            ' The same choice as for the XML import: what to do when a PLU number is used.
            Articles.OK = True
            Dim OptionForm As New ReadArticlesOptionForm
            OptionForm.Articles = Articles
            OptionForm.ShowDialog()
            If OptionForm.DialogResult <> Windows.Forms.DialogResult.OK Then Return 0

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Every PLU is stored into the scale, section and shop currently selected in the main
            ' window, with the option chosen in the dialog.
            For Each Article As cArticle In Articles
                Article.ShopID = EpCom.SelectedShop.Id
                Article.Section = EpCom.SelectedSection
                Article.Scale = EpCom.SelectedScale
                Article.Importing = True
                Article.ImportOption = Articles.ImportOption
                ' A row without a PLU number gets the next free one, as a new PLU does.
                If Article.PluNumber = 0 Then Article.PluNumber = DataStore.GetNextFreePLUNumber(EpCom.SelectedScale.Id)
                DataStore.AddArticle(Article, False, False)
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Refreshes the main window's PLU list so the imported PLUs appear there.
            EpCom.ListArticles_Scale(frmMain.lvContent, EpCom.SelectedScale.Id)
            If ColisionsCount > 0 Then
                MsgBox(EpCom.MUI.UiText(1535) & vbCrLf & "Chybné riadky : " & ColisionsCount.ToString, MsgBoxStyle.Exclamation, EpCom.MUI.UiText(1494))
            Else
                MsgBox(EpCom.MUI.UiText(1535), MsgBoxStyle.Information, EpCom.MUI.UiText(1494))
            End If
            Return Articles.Count

        Catch ex As Exception
            ' The cursor and the progress window are reset here, because the normal path that does
            ' so was skipped.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            xx.Close()
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ImportFromCsv", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

#End Region '/Import

#Region " Templates"

    ''' <summary>
    ''' Lists the templates of Config\ImportProducts, one file each, named by the file.
    ''' </summary>
    Private Sub ListTemplates()
        Try
            tsCboTemplates.Items.Clear()
            ' Created on first use, so GetFiles finds an empty folder rather than failing.
            If Not Directory.Exists(TemplatesPath) Then Directory.CreateDirectory(TemplatesPath)
            For Each FilePath As String In Directory.GetFiles(TemplatesPath, "*.xml")
                Dim Template As New ImportTemplateProduct
                Template.FilePath = FilePath
                ' Key and Name are both the file name without .xml; SaveTemplate finds its
                ' template again by Key.
                Template.Key = Path.GetFileNameWithoutExtension(FilePath)
                Template.Name = Template.Key
                tsCboTemplates.Items.Add(Template)
            Next
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ListTemplates", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Selects in every column the field the chosen template gives it: by the column's name in the
    ''' first line, else by its position.
    ''' </summary>
    Private Sub ApplyTemplate()
        Try
            ' Runs when a template is picked and again after a file is opened; with no template
            ' selected, the current mapping is left as it is.
            Dim Template As ImportTemplateProduct = TryCast(tsCboTemplates.SelectedItem, ImportTemplateProduct)
            If IsNothing(Template) Then Exit Sub

            Dim Doc As New XmlDocument
            Doc.Load(Template.FilePath)
            ' SaveTemplate writes this attribute as "True" or "False". Changing the check box
            ' raises CheckedChanged, which relists the rows.
            chkDontImport1stLine.Checked = CBool(Doc.DocumentElement.GetAttribute("DontImport1stLine"))

            For Each importUI As ImportUiItem In panelHeaders.Controls
                Dim Column As XmlElement = Nothing
                For Each Node As XmlElement In Doc.DocumentElement.SelectNodes("Column")
                    ' Matching by header name first keeps a template valid when the CSV columns
                    ' come in a different order. If two columns share a name, both take the first
                    ' matching node.
                    If Node.GetAttribute("Name") = importUI.ColumnName Then Column = Node : Exit For
                Next
                ' Falls back to the column's position for files whose first line holds no matching
                ' header.
                If IsNothing(Column) Then Column = TryCast(Doc.DocumentElement.SelectSingleNode("Column[@Index='" & importUI.Index.ToString & "']"), XmlElement)
                If Not IsNothing(Column) Then
                    Dim FieldId As Integer = CInt(Column.GetAttribute("Id"))
                    ' The drop-down entry with the template's Id is selected. If no entry has that
                    ' Id, the column keeps its current choice.
                    For k As Integer = 0 To importUI.cboColumnsAvailable.Items.Count - 1
                        If CType(importUI.cboColumnsAvailable.Items(k), ImportColumn).Id = FieldId Then
                            importUI.cboColumnsAvailable.SelectedIndex = k
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ApplyTemplate", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the mapping of the open file under the name in the template box.
    ''' </summary>
    Private Sub SaveTemplate()
        Try
            ' Takes the combo box text, so the name can be newly typed or that of the selected
            ' template.
            Dim TemplateName As String = Trim(tsCboTemplates.Text)
            If TemplateName.Length = 0 Or panelHeaders.Controls.Count = 0 Then Exit Sub
            ' Characters not allowed in file names become "_", so "a/b" is saved as a_b.xml. The
            ' lookup below uses this changed name.
            For Each c As Char In Path.GetInvalidFileNameChars
                TemplateName = TemplateName.Replace(c, "_"c)
            Next

            ' A template with the same name is overwritten.
            Using Writer As New XmlTextWriter(Path.Combine(TemplatesPath, TemplateName & ".xml"), Encoding.UTF8)
                Writer.Formatting = Formatting.Indented
                Writer.WriteStartDocument()
                Writer.WriteStartElement("ImportProducts")
                Writer.WriteAttributeString("DontImport1stLine", chkDontImport1stLine.Checked.ToString)
                For Each importUI As ImportUiItem In panelHeaders.Controls
                    Writer.WriteStartElement("Column")
                    Writer.WriteAttributeString("Index", importUI.Index.ToString)
                    Writer.WriteAttributeString("Name", importUI.ColumnName)
                    Writer.WriteAttributeString("Id", importUI.SelectedType.Id.ToString)
                    Writer.WriteEndElement()
                Next
                Writer.WriteEndElement()
                Writer.WriteEndDocument()
            End Using

            ' Selecting the saved template raises SelectedIndexChanged, which applies the mapping
            ' just written.
            ListTemplates()
            For Each Template As ImportTemplateProduct In tsCboTemplates.Items
                If Template.Key = TemplateName Then tsCboTemplates.SelectedItem = Template
            Next
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "SaveTemplate", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    Private Sub DeleteTemplate()
        Try
            Dim Template As ImportTemplateProduct = TryCast(tsCboTemplates.SelectedItem, ImportTemplateProduct)
            If IsNothing(Template) Then Exit Sub
            If MsgBox(EpCom.MUI.UiText(1611), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EpCom.MUI.UiText(1494)) = MsgBoxResult.Yes Then
                File.Delete(Template.FilePath)
                ListTemplates()
                ' Clears the name left in the box, so the deleted template is not saved again by
                ' accident.
                tsCboTemplates.Text = ""
            End If
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "DeleteTemplate", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

#End Region '/Templates

#Region " Events"

    Private Sub ImportFormProduct_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = EpCom.MUI.UiText(1494) & " - " & EpCom.SelectedScale.Name
            tsBtnSaveTemplate.Text = EpCom.MUI.UiText(1204)
            tsBtnDeleteTemplate.Text = EpCom.MUI.UiText(1012)
            btnCancel.Text = EpCom.MUI.UiText(1203)
            btnOk.Text = EpCom.MUI.UiText(1512)
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("ImportFormProduct.vb", "ImportFormProduct_Load", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
        ' Outside the Try, so the templates are listed even when setting the texts fails.
        ListTemplates()
    End Sub

    Private Sub tsBtnOpenCsv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnOpenCsv.Click
        OpenCsvFile()
    End Sub

    Private Sub chkDontImport1stLine_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDontImport1stLine.CheckedChanged
        ListCsvData()
    End Sub

    Private Sub tsCboTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tsCboTemplates.SelectedIndexChanged
        ApplyTemplate()
    End Sub

    Private Sub tsBtnSaveTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnSaveTemplate.Click
        SaveTemplate()
    End Sub

    Private Sub tsBtnDeleteTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnDeleteTemplate.Click
        DeleteTemplate()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' No file has been opened, or the opened file had no rows.
        If CsvImportedLines.Count = 0 Then Exit Sub
        If ImportFromCsv() > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region '/Events

End Class
