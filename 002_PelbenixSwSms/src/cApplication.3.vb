' Exports the articles linked to the currently selected scale into an XML file the user chooses,
' and reports progress and outcome on screen. The function queries the data store and asks for a
' target path. It then streams each article row as a PLU element through an XmlTextWriter,
' updating a progress row in the main form's list as it goes. It reads the shared mSelectedScale
' to pick the scale and clears the shared mOk flag when anything throws. The result is a Long of 0
' or -1, and every message shown to the user comes from localized UI text entries.
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml
Imports System.Text

Partial Public Class cApplication

#Region "Utilities"


    ''' <summary>
    ''' Esporta tutti gli articoli agganciati alla corrente scala selezionata.
    ''' </summary>
    ''' <returns>retorna 0 se l'esportazione è andata a buon fine, -1 in caso di errore. 
    ''' </returns>
    Public Function ExportPLUToXML() As Long

        ' Declared outside the Try so that the Finally block can still reach and close the writer
        ' when an exception interrupts the export midway.
        Dim writer As XmlTextWriter = Nothing
        Try

            ' The query selects full article rows whose ID appears in the ScalesPLU link table for
            ' the selected scale id, sorted by PLU so the XML lists articles in PLU order. The id
            ' is concatenated into the text, so mSelectedScale must be set before the call; if it
            ' is Nothing, the resulting exception is caught below and the function returns -1.
            Dim tsql As String = ""

            'Prende tutti gli articoli correlati alla corrente scala selezionata
            tsql = "SELECT * FROM Articles WHERE ID IN " &
                   "(SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " & mSelectedScale.Id.ToString & ") " &
                   "ORDER BY PLU"

            ' Because the query uses SELECT *, every column read by name in the loop must exist in
            ' the Articles table, or the first row lookup throws and the export ends through the
            ' Catch with -1.
            Dim ds As DataSet = PublicVariables.DataStore.GetQueryDataset(tsql, "Articles")

            ' When the data store returns Nothing or a DataSet with no tables, no branch assigns
            ' the return value, so the function returns its default of 0 without showing any
            ' message.
            If Not IsNothing(ds) Then
                If ds.Tables.Count > 0 Then
                    ' A row count of zero takes the Else branch below, which reports an empty
                    ' selection and returns -1.
                    If ds.Tables(0).Rows.Count > 0 Then

                        Dim doc As XmlDocument = New XmlDocument
                        ' The dialog's OK result gates all writing; cancelling skips the export,
                        ' shows nothing, and leaves the return value at its default of 0.
                        Dim sfd As SaveFileDialog = New SaveFileDialog
                        Dim percorsofile As String
                        ' Browsing starts in the export subfolder of the application path;
                        ' RestoreDirectory puts the process's current directory back after the
                        ' dialog closes.
                        sfd.InitialDirectory = ThisApplicationPath & "\export\"
                        ' Two filter entries with localized labels, XML files and all files;
                        ' FilterIndex is 1-based, so 1 preselects the XML entry.
                        sfd.Filter = PublicVariables.EpCom.MUI.UiText(1525) & " (*.xml)|*.xml|" & PublicVariables.EpCom.MUI.UiText(1526) & " (*.*)|*.*"
                        sfd.FilterIndex = 1
                        sfd.RestoreDirectory = True
                        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            percorsofile = sfd.FileName
                            ' This constructor creates the chosen file, replacing any existing
                            ' one, and writes UTF-8 text.
                            writer = New XmlTextWriter(percorsofile, System.Text.Encoding.UTF8)

                            ' With Indented formatting each nesting level adds four tab
                            ' characters, so PLUs sits 4 tabs deep, each PLU 8, and each PLU child
                            ' element 12.
                            writer.IndentChar = ControlChars.Tab
                            writer.Indentation = 4
                            writer.Formatting = Formatting.Indented
                            ' Passing True writes the XML declaration with standalone="yes".
                            writer.WriteStartDocument(True)

                            ' The output shape is EpEdit, containing one PLUs element, containing
                            ' one PLU element per row; these two outer elements stay open until
                            ' after the loop.
                            writer.WriteStartElement("EpEdit")
                            writer.WriteStartElement("PLUs")

                            ' Adds a new row at the top of the main form's progress list. Sub-item
                            ' 2, the third column counting the item text as column 0, holds the
                            ' running counter and is later overwritten with the summary.
                            Dim lv As ListViewItem = frmMain.lvProgress.Items.Insert(0, "XML Export")
                            lv.SubItems.Add(PublicVariables.EpCom.MUI.UiText(1527))
                            lv.SubItems.Add("")
                            Dim c As Integer = 0
                            For Each r As DataRow In ds.Tables(0).Rows

                                ' c counts rows already written, so the counter is zero-based. For
                                ' three articles the text goes 0 / 3, 1 / 3, 2 / 3 and never shows
                                ' 3 / 3 before the summary replaces it.
                                lv.SubItems(2).Text = c.ToString & " / " & ds.Tables(0).Rows.Count

                                writer.WriteStartElement("PLU")

                                ' A column holding DBNull produces no element at all rather than
                                ' an empty one, so readers of the file must treat every child of
                                ' PLU as optional.
                                If Not IsDBNull(r("Name")) Then writer.WriteElementString("Name", CType(r("Name"), String))
                                If Not IsDBNull(r("Code")) Then writer.WriteElementString("Code", CType(r("Code"), String))
                                ' The PLU column is exported under the element name Number, unlike
                                ' most fields, whose element names match their columns.
                                If Not IsDBNull(r("PLU")) Then writer.WriteElementString("Number", CType(r("PLU"), String))
                                If Not IsDBNull(r("Price")) Then writer.WriteElementString("Price", CType(r("Price"), String))
                                If Not IsDBNull(r("Weighed")) Then writer.WriteElementString("Weighed", CType(r("Weighed"), String))
                                If Not IsDBNull(r("Shelf")) Then writer.WriteElementString("Shelf", CType(r("Shelf"), String))
                                If Not IsDBNull(r("Font")) Then writer.WriteElementString("Font", CType(r("Font"), String))
                                If Not IsDBNull(r("Tare")) Then writer.WriteElementString("Tare", CType(r("Tare"), String))
                                If Not IsDBNull(r("TareNumber")) Then writer.WriteElementString("TareNumber", CType(r("TareNumber"), String))
                                If Not IsDBNull(r("BestBefore")) Then writer.WriteElementString("BestBefore", CType(r("BestBefore"), String))
                                If Not IsDBNull(r("Label")) Then writer.WriteElementString("Label", CType(r("Label"), String))
                                If Not IsDBNull(r("VAT")) Then writer.WriteElementString("VAT", CType(r("VAT"), String))
                                If Not IsDBNull(r("EAN13")) Then writer.WriteElementString("EAN13", CType(r("EAN13"), String))


                                ' Description01 to Description40 are copied one to one, each
                                ' omitted when null.
                                If Not IsDBNull(r("Description01")) Then writer.WriteElementString("Description01", CType(r("Description01"), String))
                                If Not IsDBNull(r("Description02")) Then writer.WriteElementString("Description02", CType(r("Description02"), String))
                                If Not IsDBNull(r("Description03")) Then writer.WriteElementString("Description03", CType(r("Description03"), String))
                                If Not IsDBNull(r("Description04")) Then writer.WriteElementString("Description04", CType(r("Description04"), String))
                                If Not IsDBNull(r("Description05")) Then writer.WriteElementString("Description05", CType(r("Description05"), String))
                                If Not IsDBNull(r("Description06")) Then writer.WriteElementString("Description06", CType(r("Description06"), String))
                                If Not IsDBNull(r("Description07")) Then writer.WriteElementString("Description07", CType(r("Description07"), String))
                                If Not IsDBNull(r("Description08")) Then writer.WriteElementString("Description08", CType(r("Description08"), String))
                                If Not IsDBNull(r("Description09")) Then writer.WriteElementString("Description09", CType(r("Description09"), String))

                                If Not IsDBNull(r("Description10")) Then writer.WriteElementString("Description10", CType(r("Description10"), String))
                                If Not IsDBNull(r("Description11")) Then writer.WriteElementString("Description11", CType(r("Description11"), String))
                                If Not IsDBNull(r("Description12")) Then writer.WriteElementString("Description12", CType(r("Description12"), String))
                                If Not IsDBNull(r("Description13")) Then writer.WriteElementString("Description13", CType(r("Description13"), String))
                                If Not IsDBNull(r("Description14")) Then writer.WriteElementString("Description14", CType(r("Description14"), String))
                                If Not IsDBNull(r("Description15")) Then writer.WriteElementString("Description15", CType(r("Description15"), String))
                                If Not IsDBNull(r("Description16")) Then writer.WriteElementString("Description16", CType(r("Description16"), String))
                                If Not IsDBNull(r("Description17")) Then writer.WriteElementString("Description17", CType(r("Description17"), String))
                                If Not IsDBNull(r("Description18")) Then writer.WriteElementString("Description18", CType(r("Description18"), String))
                                If Not IsDBNull(r("Description19")) Then writer.WriteElementString("Description19", CType(r("Description19"), String))
                                If Not IsDBNull(r("Description20")) Then writer.WriteElementString("Description20", CType(r("Description20"), String))

                                If Not IsDBNull(r("Description21")) Then writer.WriteElementString("Description21", CType(r("Description21"), String))
                                If Not IsDBNull(r("Description22")) Then writer.WriteElementString("Description22", CType(r("Description22"), String))
                                If Not IsDBNull(r("Description23")) Then writer.WriteElementString("Description23", CType(r("Description23"), String))
                                If Not IsDBNull(r("Description24")) Then writer.WriteElementString("Description24", CType(r("Description24"), String))
                                If Not IsDBNull(r("Description25")) Then writer.WriteElementString("Description25", CType(r("Description25"), String))
                                If Not IsDBNull(r("Description26")) Then writer.WriteElementString("Description26", CType(r("Description26"), String))
                                If Not IsDBNull(r("Description27")) Then writer.WriteElementString("Description27", CType(r("Description27"), String))
                                If Not IsDBNull(r("Description28")) Then writer.WriteElementString("Description28", CType(r("Description28"), String))
                                If Not IsDBNull(r("Description29")) Then writer.WriteElementString("Description29", CType(r("Description29"), String))
                                If Not IsDBNull(r("Description30")) Then writer.WriteElementString("Description30", CType(r("Description30"), String))
                                If Not IsDBNull(r("Description31")) Then writer.WriteElementString("Description31", CType(r("Description31"), String))
                                If Not IsDBNull(r("Description32")) Then writer.WriteElementString("Description32", CType(r("Description32"), String))
                                If Not IsDBNull(r("Description33")) Then writer.WriteElementString("Description33", CType(r("Description33"), String))
                                If Not IsDBNull(r("Description34")) Then writer.WriteElementString("Description34", CType(r("Description34"), String))
                                If Not IsDBNull(r("Description35")) Then writer.WriteElementString("Description35", CType(r("Description35"), String))
                                If Not IsDBNull(r("Description36")) Then writer.WriteElementString("Description36", CType(r("Description36"), String))
                                If Not IsDBNull(r("Description37")) Then writer.WriteElementString("Description37", CType(r("Description37"), String))
                                If Not IsDBNull(r("Description38")) Then writer.WriteElementString("Description38", CType(r("Description38"), String))
                                If Not IsDBNull(r("Description39")) Then writer.WriteElementString("Description39", CType(r("Description39"), String))
                                If Not IsDBNull(r("Description40")) Then writer.WriteElementString("Description40", CType(r("Description40"), String))

                                If Not IsDBNull(r("ContinuousText")) Then writer.WriteElementString("ContinuousText", CType(r("ContinuousText"), String))
                                ' The UseContText column is written as UseContinuousText, and its
                                ' value goes through Integer before becoming text, so the element
                                ' holds a whole number; under VB conversion a Boolean True becomes
                                ' -1 and False becomes 0.
                                If Not IsDBNull(r("UseContText")) Then writer.WriteElementString("UseContinuousText", CType(r("UseContText"), Integer).ToString)
                                ' Font01 to Font10 are exported alongside the separate Font column
                                ' written earlier.
                                If Not IsDBNull(r("Font01")) Then writer.WriteElementString("Font01", CType(r("Font01"), String))
                                If Not IsDBNull(r("Font02")) Then writer.WriteElementString("Font02", CType(r("Font02"), String))
                                If Not IsDBNull(r("Font03")) Then writer.WriteElementString("Font03", CType(r("Font03"), String))
                                If Not IsDBNull(r("Font04")) Then writer.WriteElementString("Font04", CType(r("Font04"), String))
                                If Not IsDBNull(r("Font05")) Then writer.WriteElementString("Font05", CType(r("Font05"), String))
                                If Not IsDBNull(r("Font06")) Then writer.WriteElementString("Font06", CType(r("Font06"), String))
                                If Not IsDBNull(r("Font07")) Then writer.WriteElementString("Font07", CType(r("Font07"), String))
                                If Not IsDBNull(r("Font08")) Then writer.WriteElementString("Font08", CType(r("Font08"), String))
                                If Not IsDBNull(r("Font09")) Then writer.WriteElementString("Font09", CType(r("Font09"), String))
                                If Not IsDBNull(r("Font10")) Then writer.WriteElementString("Font10", CType(r("Font10"), String))

                                If Not IsDBNull(r("KeyNumber")) Then writer.WriteElementString("KeyNumber", CType(r("KeyNumber"), String))

                                ' Closes this row's PLU element; c is incremented only after the
                                ' row is fully written.
                                writer.WriteEndElement()
                                c += 1


                            Next

                            ' These two calls close PLUs and then EpEdit, the reverse of the order
                            ' in which they were opened.
                            writer.WriteEndElement()
                            writer.WriteEndElement()
                            writer.WriteEndDocument()

                            ' Flush and Close run before the summary and the success message, so
                            ' the file is complete on disk by the time the user is told it
                            ' succeeded. Close also sets WriteState to Closed, which the Finally
                            ' check relies on.
                            writer.Flush()
                            writer.Close()

                            ' Replaces the counter with the total row count, a localized label and
                            ' the full file path in square brackets.
                            lv.SubItems(2).Text = ds.Tables(0).Rows.Count & " " & PublicVariables.EpCom.MUI.UiText(1528) & " [" & percorsofile & "]"
                            ' 0 is set explicitly only on this path, where the dialog was
                            ' confirmed and all rows were written.
                            ExportPLUToXML = 0
                            MsgBox(PublicVariables.EpCom.MUI.UiText(1529), MsgBoxStyle.Information, PublicVariables.EpCom.MUI.UiText(1530))

                        End If
                    Else
                        ' Reached when the query succeeded but the scale has no linked articles;
                        ' no dialog opens and no file is created.
                        ExportPLUToXML = -1
                        MsgBox(PublicVariables.EpCom.MUI.UiText(1536), MsgBoxStyle.Exclamation, PublicVariables.EpCom.MUI.UiText(1530))
                    End If
                End If
            End If


        Catch ex As Exception
            ' Any failure lands here, whether from the query, the dialog, file creation or a
            ' missing column, and the shared mOk flag is cleared.
            mOk = False
            ' The log entry records the file and method names, the machine and user, two zero
            ' values, and the exception's source and message.
            PublicVariables.iLog.SaveErrLog("cApplication.vb", "ExportPLUToXML", My.Computer.Name, My.User.Name, 0, 0, ex.Source, ex.Message)
            MsgBox(PublicVariables.EpCom.MUI.UiText(1531), MsgBoxStyle.Exclamation, PublicVariables.EpCom.MUI.UiText(1530))
            ' Finally still runs after this Return, so a writer left open by the failure is closed
            ' before the caller gets -1; a partly written file stays on disk.
            Return -1

        Finally
            ' Closes the writer only when it was created and not yet closed by the normal path,
            ' which covers exceptions thrown between file creation and the explicit Close.
            If writer IsNot Nothing AndAlso writer.WriteState <> WriteState.Closed Then writer.Close()
        End Try


    End Function

#End Region

End Class
