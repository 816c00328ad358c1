' Lets the user pick a stored tare and hands the choice back through the cTare object in Tare. For
' one scale type it can also load a CSV file, map each column to a tare name, number or value, and
' send the resulting tares to the scale. OpenCsvFile counts the file's lines and opens a
' TextFieldParser. Fill_CsvImportedItems then reads every row into CsvImportedLines,
' Create_ColumnHeaders builds one mapping control per column, and ListCsvData shows a preview. On
' send, ImportFromCsv applies the mappings in iDataCsv.ActualCsvData row by row, and
' ProcessImportedLine writes each value into csvTares and PublicVariables.EpCom.Dallaza.Tares. The
' preview and the import both shift row indexes by one when chkDontImport1stLine is checked.
Imports System.Text
Imports System.Data.OleDb

Imports Pelbenix.Zalrerix.Data.Objects
Imports WeighingServices

''' <summary>
''' This dialog picks a stored tare. For Dallaza Argeo scales it also maps CSV columns to tare fields
''' and sends the tares to the scale.
''' </summary>
Public Class frmTares

#Region " Variables"

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    ''' <summary>
    ''' Supplied by the caller and written by btnOk and btnCancel, so it must be assigned before the
    ''' dialog is shown.
    ''' </summary>
    Private mTare As cTare

    Private startRow As Long = 2
    Private maxRow As Long = 1100
    ''' <summary>
    ''' Rebuilt on every import with one slot per selected line, and filled in parallel with the
    ''' scale's tare table.
    ''' </summary>
    Private csvTares As New cTare

    Private CsvFilePath As String = ""
    ''' <summary>
    ''' Holds one ImportItem per CSV column, whose SelectedType Id picks the tare field, and the
    ''' per-row scratch fields Tare_Name, Tare_Number and Tare_Value.
    ''' </summary>
    Private iDataCsv As New ImportData
    ''' <summary>
    ''' Kept in a field so RemoveEventHandlers can detach it from the column controls before they
    ''' are cleared and rebuilt.
    ''' </summary>
    Private CsvColumnTypeChanged_Handler As [Delegate]

    Private CsvTextFieldParser As FileIO.TextFieldParser
    ''' <summary>
    ''' Number of text pieces found when the raw file was split. It is used only as the progress
    ''' denominator while parsing.
    ''' </summary>
    Private CsvLinesCount As Integer
    Private CsvEncoding As System.Text.Encoding = Encoding.GetEncoding("UTF-8")

    ''' <summary>
    ''' Every parsed row as an array of fields, in file order, including a header row if there is
    ''' one. Preview and import both index into it.
    ''' </summary>
    Private CsvImportedLines As New List(Of String())
    Private CsvImportedItems As New List(Of ListViewItem)

#End Region '/Variables

#Region " Properties"

    Public Property Tare() As cTare
        Get
            Return mTare
        End Get
        Set(ByVal value As cTare)
            mTare = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' The dialog's answer is reported through Tare.OK. This flag is only cleared when an import
    ''' step fails.
    ''' </summary>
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

#Region " Events"

#Region " Form Normal"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        mTare.OK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' SelectedTare is one-based, so the first list row becomes 1. The record Id comes from the
    ''' item's Tag. Without a selection the dialog stays open.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If lvTares.SelectedItems.Count = 0 Then Return
        mTare.SelectedTare = lvTares.SelectedItems(0).Index + 1
        mTare.Id = CLng(lvTares.SelectedItems(0).Tag)

        mTare.OK = True
        Me.Close()
    End Sub

#End Region '/Form Normal


#Region " Form Extended"

    ''' <summary>
    ''' Always opens with a semicolon delimiter and the encoding detected from the file.
    ''' </summary>
    Private Sub tsBtnOpenCsv_Click(sender As Object, e As EventArgs) Handles tsBtnOpenCsv.Click
        OpenCsvFile(";")
    End Sub

#End Region '/Form Extended

#End Region '/Events

    Private Sub OpenCsvFile(Optional ByVal SelectedDelimiter As String = "", Optional ByVal SelectedEncoding As System.Text.Encoding = Nothing)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        Dim CsvLines As String
        Dim CsvFileArray() As String = Nothing
        Dim dialog As OpenFileDialog = New OpenFileDialog
        Dim filePath As String = ""
        dialog.Filter = "CSV súbory (*.csv)|*.csv|Všetky súbory (*.*)|*.*"

        If (dialog.ShowDialog() = DialogResult.OK) Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            filePath = dialog.FileName

            CsvLines = My.Computer.FileSystem.ReadAllText(filePath)
            ' Splitting serves only to count lines for the progress bar. The text is discarded
            ' right after, and the real parsing is done by TextFieldParser.
            If CsvLines.Contains(vbCrLf) Then
                CsvFileArray = CsvLines.Split(CType(vbCrLf, Char))
            ElseIf CsvLines.Contains(vbCr) Then
                CsvFileArray = CsvLines.Split(CType(vbCr, Char))
            ElseIf CsvLines.Contains(vbLf) Then
                CsvFileArray = CsvLines.Split(CType(vbLf, Char))
            Else
                CsvFileArray = New String() {CsvLines}
            End If

            CsvLinesCount = CsvFileArray.Count
            CsvLines = Nothing
            Erase CsvFileArray

            CsvEncoding = ImportData.GetEncoding(filePath)

            ' An empty delimiter falls back to a semicolon, so the check just below never sees an
            ' empty string.
            If SelectedDelimiter.Length = 0 Then
                SelectedDelimiter = ";"
            Else

            End If

            If SelectedDelimiter.Length = 0 Then
                MsgBox("Select delimiter first !")
                Return
            End If

            If IsNothing(SelectedEncoding) Then
                SelectedEncoding = CsvEncoding
            End If

            ' The parser reads the file with the encoding ImportData.GetEncoding detected. It is
            ' closed as soon as every row is in CsvImportedLines.
            CsvTextFieldParser = New FileIO.TextFieldParser(filePath, CsvEncoding)
            CsvTextFieldParser.Delimiters = New String() {SelectedDelimiter}
            CsvTextFieldParser.TextFieldType = FileIO.FieldType.Delimited


            Fill_CsvImportedItems()
            CsvTextFieldParser.Close()
            Create_ColumnHeaders()
            ListCsvData()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces CsvImportedLines with every row the parser can read, while a crstatus window shows
    ''' progress and DoEvents keeps the UI responsive.
    ''' </summary>
    Private Sub Fill_CsvImportedItems()
        Try
            Dim ProgressCounter As Integer = 0
            CsvImportedLines = New List(Of String())

            Dim xx As New crstatus
            xx.Owner = Me
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            xx.Show()

            Do While Not CsvTextFieldParser.EndOfData
                Try
                    Dim MyCsvRow As String() = CsvTextFieldParser.ReadFields()

                    ' A malformed line is left out of CsvImportedLines but still counts toward
                    ' progress, so later row indexes shift up by one.
                    CsvImportedLines.Add(MyCsvRow)
                Catch ex As FileIO.MalformedLineException

                    Debug.Print("Line " & ex.Message & " is invalid.  Skipping")
                End Try

                ProgressCounter += 1
                ' Percent is counter*100/(lines+1), truncated. For example, 50 rows read of 199
                ' counted gives 5000/200 = 25.
                xx.SetProgressValue("CSV ", CInt(Int((ProgressCounter * 100) / (CsvLinesCount + 1))), ProgressCounter, CsvLinesCount)
                ' Refresh the form.
                System.Windows.Forms.Application.DoEvents()
            Loop

            xx.Close()
        Catch aa As Exception
            ' If reading fails, any status window this form still owns is closed here so it does
            ' not stay on screen.
            For Each frmOwned As Form In Me.OwnedForms
                If TypeOf frmOwned Is crstatus Then frmOwned.Close()
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds one ImportUiItem per field of the first row, labelled with that row's text, and pairs
    ''' each with a new ImportItem in ActualCsvData by the same index. If no rows were read, Item(0)
    ''' throws and the catch leaves the panel empty.
    ''' </summary>
    Private Sub Create_ColumnHeaders()
        Try
            Dim x As Integer

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            RemoveEventHandlers()
            panelHeaders.Controls.Clear()
            iDataCsv.ActualCsvData.Clear()

            ' ********* FILL CSV HEADER COLUMNS *********
            '   as many as necessary
            Dim CsvColumn As Integer = CsvImportedLines.Item(0).Count
            Dim i As Integer = CsvColumn - 1

            For x = 0 To i
                Dim iData As New ImportItem
                Dim importUI As New ImportUiItem(iData)
                Try
                    ' The event is wired through reflection. If wiring fails, the column is still
                    ' added, just without the change callback.
                    CsvColumnTypeChanged_Handler = New EventHandler(AddressOf CsvColumnTypeChanged)
                    importUI.GetType().GetEvent("SelectedTypeChanged").AddEventHandler(importUI, CsvColumnTypeChanged_Handler)
                Catch ex As Exception
                End Try

                iDataCsv.ActualCsvData.Add(iData)
                importUI.Name = "IMP_" & x.ToString
                ' Controls sit side by side with a 2-pixel gap. For example, with a width of 120,
                ' column 3 starts at 3*120+6 = 366.
                importUI.Location = New System.Drawing.Point(x * importUI.Width + (2 * x), 0)
                importUI.ColumnsAvailable = iDataCsv.TareFields

                importUI.Tag = "ImportItem"
                importUI.ColumnName = CsvImportedLines(0)(x)

                importUI.DontImport1stLine = chkDontImport1stLine.Checked

                panelHeaders.Controls.Add(importUI)

            Next

        Catch ex As Exception

        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub RemoveEventHandlers()
        Try
            For Each aa As Control In panelHeaders.Controls
                If TypeOf aa Is ImportUiItem Then
                    aa.GetType().GetEvent("SelectedTypeChanged").RemoveEventHandler(aa, CsvColumnTypeChanged_Handler)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when a column's mapping changes. It scans the mappings for a name column (Id 0) and
    ''' returns 0, or -1 after logging a failure.
    ''' </summary>
    Private Function CsvColumnTypeChanged(ByVal sender As Object, ByVal e As ImportColumnEventArgs) As Long
        Try
            Dim b As Boolean = False

            For Each item As ImportItem In iDataCsv.ActualCsvData
                If item.SelectedType.Id = 0 Then
                    b = True
                    Exit For
                End If
            Next

            Return 0

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cCAPP_03.vb", "CsvColumnTypeChanged", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the preview list with one column per mapping control, each 2 pixels wider so the
    ''' cells line up with the controls above. Rows come from CsvImportedLines.
    ''' </summary>
    Private Sub ListCsvData()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            CsvImportedItems.Clear()

            lvCsvLines.Visible = False
            lvCsvLines.Items.Clear()
            lvCsvLines.Columns.Clear()

            lvCsvLines.View = System.Windows.Forms.View.Details

            lvCsvLines.LabelEdit = False
            lvCsvLines.AllowColumnReorder = False
            lvCsvLines.CheckBoxes = False
            lvCsvLines.FullRowSelect = False
            lvCsvLines.GridLines = True
            lvCsvLines.HideSelection = False
            lvCsvLines.MultiSelect = False
            lvCsvLines.HeaderStyle = ColumnHeaderStyle.None

            lvCsvLines.Visible = True

            If panelHeaders.Controls.Count > 0 Then
                Dim ImportItemWidth As Integer = panelHeaders.Controls(0).Width
                For x = 0 To panelHeaders.Controls.Count - 1

                    Try
                        ' Logicky by to malo fungovat uz z predchadzajucej aktualizacie
                        ' no, v premennej "chkDontImport1stLine.Checked"
                        ' ale niekde je asi zakopany "guest-user" o ktorom som nevedel (napriklad sename a pod.)
                        ' a kedze sa na menil "ActualCsvData" na Nothing
                        ' bez k predchadzajucemu nacitani konfigu z XML
                        ' nefungovalo "DotImport1stLine"

                        ' preto som dal try/catch a radsej zahlasit chybu v projekte
                        ' ze premenna "DontImport1stLine", ktora nieje singleton a ani by mala byt 
                        ' z nejakeho nepochopitelneho dovodu
                        ' zutufally v projekte viac krat a to sa naozaj nema (Global -> Singleton, projekt -> Local (Form level) )

                        TryCast(panelHeaders.Controls.Item(x), ImportUiItem).DontImport1stLine = chkDontImport1stLine.Checked
                    Catch ex As Exception

                    End Try

                    lvCsvLines.Columns.Add("", ImportItemWidth + 2)
                Next

                Dim LinesToBeSHown As Integer = CsvImportedLines.Count

                ' Checkboxes are offered only when all rows fit. With more than 100 rows, the
                ' preview is capped, nothing can be checked, and the import takes every row.
                If LinesToBeSHown > 100 Then
                    LinesToBeSHown = 100

                    lvCsvLines.CheckBoxes = False
                    panelLessThenInfo.Visible = True
                    lblLessThenInfo.Text = "Zobrazených je iba " & LinesToBeSHown.ToString & " ( z " & CsvImportedLines.Count.ToString & " ) položiek"
                Else
                    lvCsvLines.CheckBoxes = True
                    panelLessThenInfo.Visible = False
                End If


                ' When the first row is a header it is skipped, so preview item k is
                ' CsvImportedLines(k+1). ImportFromCsv relies on that same offset.
                Dim first_line As Integer = 0
                If chkDontImport1stLine.Checked Then first_line = 1

                For i = first_line To LinesToBeSHown - 1
                    CsvImportedItems.Add(New ListViewItem(CsvImportedLines.Item(i)))
                Next

                lvCsvLines.Items.AddRange(CsvImportedItems.ToArray)

            End If

        Catch ex As Exception

        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds fresh tare tables from the checked preview rows, or from all rows past an optional
    ''' header. Each mapped field is applied, and ProcessImportedLine stores the value. Returns 0
    ''' even when some rows had collisions, and -1 only if the whole import fails.
    ''' </summary>
    Private Function ImportFromCsv() As Long
        Dim xx As New crstatus
        Dim ColisionsList As Boolean = False

        xx.Owner = Me

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            xx.Show()

            Dim SelectedLines As New List(Of String())
            Dim CsvImportedLines_Start_Index As Integer = 0

            If chkDontImport1stLine.Checked Then
                CsvImportedLines_Start_Index = 1
            Else

            End If

            If lvCsvLines.CheckedItems.Count > 0 Then
                For Each item In lvCsvLines.CheckedItems
                    ' Maps a checked preview row back to its parsed row. For example, with the
                    ' header skipped, preview index 0 is CsvImportedLines(1).
                    SelectedLines.Add(CsvImportedLines.Item(CType(item, ListViewItem).Index + CsvImportedLines_Start_Index))
                Next
            Else
                For i = CsvImportedLines_Start_Index To CsvImportedLines.Count - 1
                    SelectedLines.Add(CsvImportedLines.Item(i))
                Next
            End If


            Dim ColisionError As Boolean = False

            '========================================================================
            maxRow = SelectedLines.Count - 1

            ' Both tare sets are new objects on every import, so values from an earlier send are
            ' not carried over. They hold tares 1 to the number of lines.
            csvTares = New cTare(SelectedLines.Count)
            PublicVariables.EpCom.Dallaza.Tares = New cTare(SelectedLines.Count)

            For i = 0 To maxRow

                ' Sums the lengths of the fields filled from this row. A row whose mapped fields
                ' are all blank ends the import, and later rows are ignored.
                Dim ImportedItemsCount As Integer = 0  '-- Riadok obsahuje nejake udaje?

                ColisionError = False
                xx.SetProgressValue("Import ", CInt(Int((i * 100) / (maxRow + 1))), i, maxRow)
                System.Windows.Forms.Application.DoEvents()

                ' iDataCsv - toto si predtym nacital zo sablony
                ' proste nazvy stlpcov moze mat hocijake priradene napr. Long_Name, Zkr, No
                iDataCsv.ClearTareData()

                For j = 0 To iDataCsv.ActualCsvData.Count - 1
                    Try

                        iDataCsv.ColisionName = "TRY COLUMN No. : " & j.ToString & " [ID=" & iDataCsv.ActualCsvData.Item(j).SelectedType.Id & "]"
                        ' Columns whose mapping Id is -1 or lower are not imported.
                        If iDataCsv.ActualCsvData.Item(j).SelectedType.Id > -1 Then

                            ' A row with fewer fields than there are mapped columns throws here.
                            ' The catch marks the row as a collision, and it is not stored.
                            Dim s As String = Trim(SelectedLines.Item(i)(j))

                            If s.Length > 0 Then

                                ' Id 0, 1 and 2 fill the name, number and value, in that order.
                                ' Any other non-negative Id is read but not stored.
                                Select Case iDataCsv.ActualCsvData.Item(j).SelectedType.Id
                                    Case 0
                                        iDataCsv.ColisionName = "Tare_Name"
                                        iDataCsv.Tare_Name = s
                                        ImportedItemsCount += iDataCsv.Tare_Name.Length

                                    Case 1
                                        iDataCsv.ColisionName = "Tare_Number"
                                        iDataCsv.Tare_Number = s
                                        ImportedItemsCount += iDataCsv.Tare_Number.Length

                                    Case 2
                                        iDataCsv.ColisionName = "Tare_Value"
                                        iDataCsv.Tare_Value = s
                                        ImportedItemsCount += iDataCsv.Tare_Value.Length
                                End Select
                            End If
                        End If

                    Catch ex As Exception
                        Debug.Print(iDataCsv.ColisionName)
                        ColisionError = True
                    End Try
                Next

                '-- Riadok obsahuje nejake udaje? Ak nie - prerusenie...
                If ImportedItemsCount = 0 Then Exit For

                ' Rows that failed while mapping skip storage. Any failed row sets ColisionsList
                ' for ShowColisions.
                If Not ColisionError Then ProcessImportedLine(iDataCsv, ColisionError)
                If ColisionError Then ColisionsList = True

            Next

            xx.Close()

            If ColisionsList Then ShowColisions()

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Return 0

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            xx.Close()

            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFormCompany.vb", "ImportFromCsv", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Uses Tare_Number, converted with CInt, as the slot in both tare tables, and stores
    ''' Tare_Value converted with CLng. For example, the row "Jar;3;120" with columns mapped 0, 1, 2
    ''' sets slot 3 to 120. An empty value returns -1 with ColisionError set.
    ''' </summary>
    Private Function ProcessImportedLine(ByRef iData As ImportData, ByRef ColisionError As Boolean) As Long
        Try
            iData.ColisionName = ""
            ColisionError = False

            If Trim(iData.Tare_Value).Length = 0 Then
                iData.ColisionName = "Tare_Value - empty"
                ColisionError = True
            Else
                csvTares(CInt(iData.Tare_Number)) = CLng(iData.Tare_Value)
                PublicVariables.EpCom.Dallaza.Tares(CInt(iData.Tare_Number)) = CLng(iData.Tare_Value)

                Return 0
            End If

            If ColisionError Then
                Return -1
            End If

        Catch ex As Exception
            ' A number or value that does not convert, or a slot the tables reject, lands here.
            ' The row is flagged and logged with its tare number.
            ColisionError = True
            PublicVariables.iLog.SaveErrLog("ImportFromExcellForm.vb", "ProcessImportedLine", My.Computer.Name, My.User.Name, "0", "0", ex.Source, "iData.Tare_Number : " & iData.Tare_Number & " | " & ex.Message, Nothing)


            mOk = False
            Return -1
        Finally

        End Try
    End Function

    Private Function ShowColisions(Optional OnlyList As Boolean = False) As Long
        Try
            Return 0
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("ImportFromExcelForm.vb", "ShowColisions", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

#Region " Form Extended"

    ''' <summary>
    ''' Unchecking only sends the full-size panel behind the other controls. It is not hidden.
    ''' </summary>
    Private Sub chkDallazaExtended_CheckedChanged(sender As Object, e As EventArgs) Handles chkDallazaExtended.CheckedChanged
        If chkDallazaExtended.Checked Then
            panelExtended.Visible = True
            panelExtended.BringToFront()
        Else
            panelExtended.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' The panel fills the form so it can cover the tare list. Its checkbox appears only for the
    ''' scale type that supports CSV tares.
    ''' </summary>
    Private Sub frmTares_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        panelExtended.Dock = DockStyle.Fill
        If PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then chkDallazaExtended.Visible = True
    End Sub

    ''' <summary>
    ''' Re-lists the preview so the header row is dropped or restored, and pushes the flag into
    ''' every column control.
    ''' </summary>
    Private Sub chkDontImport1stLine_CheckedChanged(sender As Object, e As EventArgs) Handles chkDontImport1stLine.CheckedChanged
        ListCsvData()
    End Sub

    ''' <summary>
    ''' Other scale types ignore the button. If the import fails, nothing is sent.
    ''' </summary>
    Private Sub tsBtnSend_Click(sender As Object, e As EventArgs) Handles tsBtnSend.Click
        If PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
            ' ImportFromCsv must run first because it rebuilds Dallaza.Tares before the send.
            If Me.ImportFromCsv() <> 0 Then Return
            PublicVariables.EpCom.SendScalesTaresToScale(False, PublicVariables.EpCom.SelectedScale, True)
        End If
    End Sub

    ''' <summary>
    ''' The first three entries each select an indicator type. Any other index falls back to the
    ''' same type as entry 0.
    ''' </summary>
    Private Sub tsCboVersion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tsCboVersion.SelectedIndexChanged
        Select Case tsCboVersion.SelectedIndex
            Case 0
                PublicVariables.EpCom.Dallaza.ChangeIndicatorType("EGT-AF01")
            Case 1
                PublicVariables.EpCom.Dallaza.ChangeIndicatorType("EGT-AF02")
            Case 2
                PublicVariables.EpCom.Dallaza.ChangeIndicatorType("EGT-AF05")
            Case Else
                PublicVariables.EpCom.Dallaza.ChangeIndicatorType("EGT-AF01")
        End Select
    End Sub

#End Region

End Class
