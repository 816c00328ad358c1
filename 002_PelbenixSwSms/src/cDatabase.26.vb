' Fills a Windows Forms ListView with the barcode, VAT or tare settings linked to a section or a
' scale. The data is read through the class's shared OleDb connection and adapter. The three
' routines follow one pattern: log the call, hide and reset the list, build a SELECT against a
' link table chosen by the section and scale ids, fill a fresh DataSet, then expand each returned
' record into several list lines, one per stored slot. Each line carries the record ID in its Tag
' and a slot key such as "VAT<3>" in its first subitem's Tag, so a selected line identifies both
' the record and the column it came from. The routines return 0 on success and -1 after logging an
' error, and their Finally blocks make the list visible again either way.
Option Strict Off
Option Explicit On

Imports System.math
Imports System.Data.oleDb
Partial Public Class cDatabase
    ''' <summary>
    ''' Lists the barcode slots of the barcode records linked to a section or a scale, laid out by
    ''' the selected scale's model. ShopID takes no part in the query. Passing Nothing for LV still
    ''' runs the query but adds no lines, so the return code is the only result.
    ''' </summary>
    Public Function ListBarcodes(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        ' Entry logging is optional and records only the file and method name.
        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "ListBarcodes", "", "", "", Nothing)
        End If
        ' Nothing runs while disconnected. The function then ends without a Return and yields the
        ' Long default of 0, the same value as success.
        If IsConnected = True Then
            Try
                If LV IsNot Nothing Then
                    ' The list is hidden while it is rebuilt so it is not redrawn for every added
                    ' line. Both the normal path and the Finally block show it again.
                    LV.Visible = False
                    LV.Clear()
                    LV.Columns.Clear()

                    LV.View = View.Details
                    LV.LabelEdit = False
                    LV.AllowColumnReorder = True
                    LV.CheckBoxes = False
                    LV.FullRowSelect = True
                    LV.GridLines = False
                    LV.HideSelection = False
                    ' Details view with single, full-row selection means one click picks exactly
                    ' one slot line across both columns.
                    LV.MultiSelect = False

                    ' Column headings come from the translation table by text id, so the header
                    ' language follows the UI language.
                    LV.Columns.Add(EpCom.MUI.UiText(1263), 150)
                    LV.Columns.Add(EpCom.MUI.UiText(1264), 150)
                End If

                ' A new command and DataSet replace the shared fields on each call, so no rows
                ' from an earlier listing are carried over. The adapter and connection are reused.
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' The link table depends on which ids are set. A section id alone selects through
                ' SectionsBarcodes, while a non-zero scale id together with a section id selects
                ' through ScalesBarcodes, so the scale link wins when both are given. Ids are
                ' concatenated into the SQL text as plain numbers.
                If SectionID <> 0 And ScaleID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Barcodes WHERE ID IN (SELECT BarcodesId FROM SectionsBarcodes WHERE SectionID = " & SectionID.ToString & ")"
                End If

                If SectionID <> 0 And ScaleID <> 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Barcodes WHERE ID IN (SELECT BarcodesId FROM ScalesBarcodes WHERE ScaleID = " & ScaleID.ToString & ")"
                End If

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' The shared adapter's SelectCommand is repointed at the new command before each
                ' Fill, so the adapter runs the query built just above.
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                ' Fill runs the query on the shared connection. A database error lands in the
                ' Catch, and the method returns -1.
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Barcodes")

                ' Each database record expands into several list lines. With two linked records
                ' and a EuroScale, the list holds 20 lines: ten per record, with the same pattern
                ' repeated for each record.
                For Each EpCom_Row As DataRow In EpCom_DataSet.Tables(0).Rows
                    If LV IsNot Nothing Then
                        ' The scale model decides how many columns are shown: nine for EuroScale,
                        ' three for Pelravio. Any other type adds no rows, though the query still
                        ' runs.
                        Select Case EpCom.SelectedScale.Type
                            ' The layout is read from EpCom.SelectedScale rather than from the
                            ' ScaleID argument.
                            Case cScale.ScaleType.EuroScale

                                With LV
                                    ' EuroScale lines use the database column name itself as their
                                    ' label, untranslated, with the trimmed stored barcode beside
                                    ' it.
                                    Dim it As ListViewItem = LV.Items.Add("NetworkSale")
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkSale")))
                                    ' All lines from one record get the same record ID in their
                                    ' Tag. The key in the first subitem's Tag tells the slots
                                    ' apart, for example "BAR<LOCPACK1>" for the LocalPack1
                                    ' column.
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETSALE>"

                                    it = LV.Items.Add("NetworkSuper")
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkSuper")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETSUPER>"

                                    it = LV.Items.Add("NetworkMix")
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkMix")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETMIX>"

                                    it = LV.Items.Add("NetworkPack1")
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkPack1")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETPACK1>"

                                    it = LV.Items.Add("NetworkPack2")
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkPack2")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETPACK2>"

                                    it = LV.Items.Add("LocalSale")
                                    it.SubItems.Add(Trim(EpCom_Row("LocalSale")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<LOCSALE>"

                                    it = LV.Items.Add("LocalSuper")
                                    it.SubItems.Add(Trim(EpCom_Row("LocalSuper")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<LOCSUPER>"

                                    it = LV.Items.Add("LocalMix")
                                    it.SubItems.Add(Trim(EpCom_Row("LocalMix")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<LOCMIX>"

                                    it = LV.Items.Add("LocalPack1")
                                    it.SubItems.Add(Trim(EpCom_Row("LocalPack1")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<LOCPACK1>"

                                    it = LV.Items.Add("LocalPack2")
                                    it.SubItems.Add(Trim(EpCom_Row("LocalPack2")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<LOCPACK2>"
                                End With

                            Case cScale.ScaleType.Pelravio

                                With LV
                                    ' Pelravio rows use translated labels but the same keys as the
                                    ' EuroScale network rows, so code reading the keys handles
                                    ' both models alike.
                                    Dim it As ListViewItem = LV.Items.Add(EpCom.MUI.UiText(1327))
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkSale")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETSALE>"

                                    it = LV.Items.Add(EpCom.MUI.UiText(1328))
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkSuper")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETSUPER>"

                                    it = LV.Items.Add(EpCom.MUI.UiText(1329))
                                    it.SubItems.Add(Trim(EpCom_Row("NetworkMix")))
                                    it.Tag = EpCom_Row("ID")
                                    it.SubItems(0).Tag = "BAR<NETMIX>"
                                End With
                        End Select
                    End If
                Next
                ' Shown again here so the list appears before the Return; the Finally repeats this
                ' for the error path.
                If LV IsNot Nothing Then LV.Visible = True

                Return 0
            Catch ex As Exception
                Dim xcp = ex
                ' mOk is cleared on error, and the error is logged with the machine and user names
                ' before -1 is returned.
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListBarcodes", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                xcp = Nothing
                Return -1
            Finally
                ' Runs after either Return, so a list hidden at the start is not left invisible,
                ' even when the query or a value conversion fails.
                If LV IsNot Nothing Then LV.Visible = True

            End Try
        End If
    End Function
    ''' <summary>
    ''' Lists the five VAT rates of each VAT record linked to a section or a scale, as percentages.
    ''' The result has the same shape as ListBarcodes: one line per rate slot, tagged with the
    ''' record ID and a "VAT&lt;n&gt;" key.
    ''' </summary>
    Public Function ListVats(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "ListVats", "", "", "", Nothing)
        End If
        ' As in ListBarcodes, a disconnected call skips everything and returns 0.
        If IsConnected = True Then
            Try
                If LV IsNot Nothing Then
                    LV.Visible = False
                    LV.Clear()
                    LV.Columns.Clear()

                    LV.View = View.Details
                    LV.LabelEdit = False
                    LV.AllowColumnReorder = True
                    LV.CheckBoxes = False
                    LV.FullRowSelect = True
                    LV.GridLines = False
                    LV.HideSelection = False
                    LV.MultiSelect = False

                    LV.Columns.Add(EpCom.MUI.UiText(1245), 80)
                    LV.Columns.Add(EpCom.MUI.UiText(1265), 100)
                End If

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' Unlike ListBarcodes, a scale id given alone is handled here as well. Whenever
                ' the scale id is non-zero, the ScalesVATs link is used, whatever the section id.
                If SectionID <> 0 And ScaleID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM VATs WHERE ID IN (SELECT VATId FROM SectionsVATs WHERE SectionID = " & SectionID.ToString & ")"
                End If

                If SectionID <> 0 And ScaleID <> 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM VATs WHERE ID IN (SELECT VATId FROM ScalesVATs WHERE ScaleID = " & ScaleID.ToString & ")"
                End If

                If SectionID = 0 And ScaleID <> 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM VATs WHERE ID IN (SELECT VATId FROM ScalesVATs WHERE ScaleID = " & ScaleID.ToString & ")"
                End If

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "VATs")

                ' Rows are read from Tables(0), the only table in the freshly created DataSet.
                ' With LV set to Nothing, the rows are fetched but none are shown.
                For Each EpCom_Row As DataRow In EpCom_DataSet.Tables(0).Rows
                    If LV IsNot Nothing Then
                        With LV
                            Dim it As ListViewItem = LV.Items.Add("1")
                            ' Rates are stored as integers in hundredths of a percent. Dividing by
                            ' 10000 gives a fraction, which FormatPercent multiplies by 100 and
                            ' shows with two decimals and a leading zero. For example, 1900
                            ' becomes 0.19 and displays as 19.00% in a culture using a dot, and
                            ' 725 gives 7.25%. A value that does not convert to an integer throws
                            ' and ends in the Catch.
                            it.SubItems.Add(FormatPercent(CInt(Trim(EpCom_Row("VAT01"))) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "VAT<1>"

                            it = LV.Items.Add("2")
                            it.SubItems.Add(FormatPercent(CInt(Trim(EpCom_Row("VAT02"))) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "VAT<2>"

                            it = LV.Items.Add("3")
                            it.SubItems.Add(FormatPercent(CInt(Trim(EpCom_Row("VAT03"))) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "VAT<3>"

                            it = LV.Items.Add("4")
                            it.SubItems.Add(FormatPercent(CInt(Trim(EpCom_Row("VAT04"))) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "VAT<4>"

                            it = LV.Items.Add("5")
                            it.SubItems.Add(FormatPercent(CInt(Trim(EpCom_Row("VAT05"))) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "VAT<5>"
                        End With
                    End If
                Next
                If LV IsNot Nothing Then LV.Visible = True

                Return 0
            Catch ex As Exception
                Dim xcp = ex
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListVats", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                xcp = Nothing
                Return -1
            Finally
                If LV IsNot Nothing Then LV.Visible = True

            End Try
        End If
    End Function
    ''' <summary>
    ''' Lists the ten tare weights of each tare record linked to a section or a scale, formatted as
    ''' kilograms. Section and scale ids are handled as in ListVats, and each line carries the
    ''' record ID and a "TAR&lt;n&gt;" key numbered 1 to 10.
    ''' </summary>
    Public Function ListTares(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "ListTares", "", "", "", Nothing)
        End If
        ' A disconnected call again skips everything and returns the default 0.
        If IsConnected = True Then
            Try


                If LV IsNot Nothing Then
                    LV.Visible = False
                    LV.Clear()
                    LV.Columns.Clear()

                    LV.View = View.Details
                    LV.LabelEdit = False
                    LV.AllowColumnReorder = True
                    LV.CheckBoxes = False
                    LV.FullRowSelect = True
                    LV.GridLines = False
                    LV.HideSelection = False
                    LV.MultiSelect = False

                    LV.Columns.Add(EpCom.MUI.UiText(1196), 80)
                    LV.Columns.Add(EpCom.MUI.UiText(1340), 100)
                End If

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                If SectionID <> 0 And ScaleID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Tares WHERE ID IN (SELECT TareId FROM SectionsTares WHERE SectionID = " & SectionID.ToString & ")"
                End If

                If SectionID <> 0 And ScaleID <> 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Tares WHERE ID IN (SELECT TareId FROM ScalesTares WHERE ScaleID = " & ScaleID.ToString & ")"
                End If

                If SectionID = 0 And ScaleID <> 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Tares WHERE ID IN (SELECT TareId FROM ScalesTares WHERE ScaleID = " & ScaleID.ToString & ")"
                End If

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Tares")

                For Each EpCom_Row As DataRow In EpCom_DataSet.Tables(0).Rows
                    If LV IsNot Nothing Then
                        With LV
                            Dim it As ListViewItem = LV.Items.Add("1")
                            ' Tares are stored as integers in the smallest weight step. Dividing
                            ' by 10 raised to WeightDecimalPoint gives the weight, shown with that
                            ' many decimals and a " kg" suffix. For example, with
                            ' WeightDecimalPoint 3 a stored 250 gives 0.25 and displays as 0.250
                            ' kg; with 0 decimals the stored value is shown unchanged.
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare01"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<1>"

                            it = LV.Items.Add("2")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare02"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<2>"

                            it = LV.Items.Add("3")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare03"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<3>"

                            it = LV.Items.Add("4")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare04"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<4>"

                            it = LV.Items.Add("5")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare05"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<5>"

                            it = LV.Items.Add("6")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare06"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<6>"

                            it = LV.Items.Add("7")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare07"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<7>"

                            it = LV.Items.Add("8")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare08"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<8>"

                            it = LV.Items.Add("9")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare09"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            it.SubItems(0).Tag = "TAR<9>"

                            it = LV.Items.Add("10")
                            it.SubItems.Add(FormatNumber((CInt(Trim(EpCom_Row("Tare10"))) / (10 ^ EpCom.Settings.WeightDecimalPoint)), EpCom.Settings.WeightDecimalPoint, TriState.True, TriState.UseDefault, TriState.UseDefault) & " kg")
                            it.Tag = EpCom_Row("ID")
                            ' The key number follows the TareNN column suffix, so "TAR<10>" maps
                            ' to Tare10 and "TAR<1>" to Tare01.
                            it.SubItems(0).Tag = "TAR<10>"
                        End With
                    End If
                Next
                If LV IsNot Nothing Then LV.Visible = True

                Return 0
            Catch ex As Exception
                Dim xcp = ex
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListTares", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                xcp = Nothing
                Return -1
            Finally
                If LV IsNot Nothing Then LV.Visible = True

            End Try
        End If
    End Function
End Class
