' Fills Windows Forms ListView controls with rows read over the shared OLE DB connection: labels
' of a scale, offer texts, customers and traceability entries. Each method runs the same steps. It
' logs the call when app logging is on and stops when IsConnected fails. Then it hides and resets
' the list, builds its columns from localized UI text, and fills a fresh DataSet through the
' shared data adapter. Finally it adds items that carry the record ID in Tag. The command, dataset
' and adapter are class-level fields used by all four methods, so the calls must not overlap. Each
' method returns 0 on success, or -1 after it writes an error log and clears mOk, and its Finally
' block makes the list visible again.
Option Strict Off
Option Explicit On

Imports ADOX
Imports System.Data.OleDb

Partial Public Class cDatabase

#Region "Database Connections"
    '################################################################################
    '   DATABASE CONNECTIONS
    '################################################################################
#End Region

    ''' <summary>
    ''' Lists the Labels rows of one scale, one item per label, with the label number first and the
    ''' trimmed name and description as subitems. When LV is Nothing the query still runs, no items
    ''' are added, and the result is still 0.
    ''' </summary>
    Public Function ListLabels(ByVal LV As ListView, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "ListLabels", "", "", "", Nothing)
        End If

        ' Nothing converts to 0 as a Long result, and no list is touched on this path.
        If Not IsConnected() Then Return Nothing

        Try
            If Not LV Is Nothing Then
                ' The list stays hidden while its columns and rows are rebuilt. It is shown again
                ' when the call ends.
                LV.Visible = False
                LV.Clear()
                LV.Columns.Clear()
                ' Details view is required for the columns added below to appear.
                LV.View = View.Details
                LV.LabelEdit = False
                LV.AllowColumnReorder = True
                LV.CheckBoxes = False
                LV.FullRowSelect = True
                LV.GridLines = False
                LV.HideSelection = False
                ' Only the label list allows several rows to be selected. The other lists in this
                ' class set MultiSelect to False.
                LV.MultiSelect = True

                LV.Columns.Add(EpCom.MUI.UiText(1170), 80)
                LV.Columns.Add(EpCom.MUI.UiText(1171), 190)
                LV.Columns.Add(EpCom.MUI.UiText(1415), 400)
            End If

            ' A new command and DataSet are made on each call, so Tables(0) below is only the
            ' table just filled. The adapter is shared and only gets its SelectCommand replaced.
            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_DataSet = New DataSet()

            ' ScaleID is a Long, so the concatenated text can hold only digits and an optional
            ' minus sign.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Labels WHERE ScaleID = " & ScaleID.ToString() & ""
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            'Iterate through DSResult getting each record of ListBox
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Labels")
            For Each dr As DataRow In EpCom_DataSet.Tables(0).Rows
                If Not LV Is Nothing Then
                    Dim LI As ListViewItem
                    ' Under Option Strict Off the field value is passed to Items.Add late-bound
                    ' and becomes the item text.
                    LI = LV.Items.Add(dr("LabelNumber"))
                    LI.SubItems.Add(Trim(dr("Name")))
                    ' Only the description is tested for DBNull. A null description shows as an
                    ' empty subitem, so every item keeps three columns.
                    If Not IsDBNull(dr.Item("LabelDescription")) Then
                        LI.SubItems.Add(Trim(dr("LabelDescription")))
                    Else
                        LI.SubItems.Add("")
                    End If
                    ' Holds the Labels record ID so a selected item can be mapped back to its row.
                    LI.Tag = dr("ID")
                End If
            Next

            If Not LV Is Nothing Then LV.Visible = True
            ListLabels = 0
        Catch e As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListLabels", My.Computer.Name, AppUser.Name, "0", "0", e.Source, e.Message, Nothing)
            Return -1
        Finally
            ' Runs on both return paths, so a failure part way through the fill still leaves the
            ' list visible with the items added before the error.
            If Not LV Is Nothing Then LV.Visible = True
        End Try
    End Function

    ''' <summary>
    ''' Lists offer texts for a section, or for a scale within it. ShopID is not read in the body,
    ''' and MultiSelect is off, so at most one offer line is selected at a time.
    ''' </summary>
    Public Function ListOffers(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "ListOffers", "", "", "", Nothing)
        End If

        If Not IsConnected() Then Return Nothing

        Try
            If Not LV Is Nothing Then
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

                LV.Columns.Add(EpCom.MUI.UiText(1180), 80)
                LV.Columns.Add("Text", 590)
            End If

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_DataSet = New DataSet()

            ' With a section and no scale, the offers come through the SectionsOffers link table.
            If SectionID <> 0 And ScaleID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Offers WHERE " _
                                          & "ID IN (SELECT OffersId FROM SectionsOffers WHERE SectionID = " & SectionID.ToString() & ")"
            End If
            ' This second test runs after the first, so when both IDs are nonzero the scale link
            ' table decides which offers are listed. A nonzero SectionID is still required.
            If SectionID <> 0 And ScaleID <> 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Offers WHERE ID IN (SELECT OffersId FROM ScalesOffers WHERE ScaleID = " & ScaleID.ToString() & ")"
            End If
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            'Iterate through DSResult getting each record of ListBox
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Offers")
            For Each dr As DataRow In EpCom_DataSet.Tables(0).Rows
                If Not LV Is Nothing Then
                    Dim LI As ListViewItem
                    ' Each Offers record becomes eleven items: one banner and Offer01 to Offer10,
                    ' so two records give 22 items. All eleven carry the same record ID in Tag.
                    ' SubItems(0).Tag holds a marker such as "BAN<1>" or "OFF<7>" that names the
                    ' source column.
                    LI = LV.Items.Add(EpCom.MUI.UiText(1179))
                    LI.SubItems.Add(Trim(dr("Banner")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "BAN<1>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 01")
                    LI.SubItems.Add(Trim(dr("Offer01")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<1>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 02")
                    LI.SubItems.Add(Trim(dr("Offer02")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<2>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 03")
                    LI.SubItems.Add(Trim(dr("Offer03")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<3>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 04")
                    LI.SubItems.Add(Trim(dr("Offer04")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<4>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 05")
                    LI.SubItems.Add(Trim(dr("Offer05")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<5>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 06")
                    LI.SubItems.Add(Trim(dr("Offer06")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<6>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 07")
                    LI.SubItems.Add(Trim(dr("Offer07")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<7>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 08")
                    LI.SubItems.Add(Trim(dr("Offer08")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<8>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 09")
                    LI.SubItems.Add(Trim(dr("Offer09")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<9>"

                    LI = LV.Items.Add(EpCom.MUI.UiText(1180) & " 10")
                    LI.SubItems.Add(Trim(dr("Offer10")))
                    LI.Tag = dr("ID")
                    LI.SubItems(0).Tag = "OFF<10>"
                End If
            Next

            If Not LV Is Nothing Then LV.Visible = True
            ListOffers = 0
        Catch e As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListOffers", My.Computer.Name, AppUser.Name, "0", "0", e.Source, e.Message, Nothing)
            Return -1
        Finally
            If Not LV Is Nothing Then LV.Visible = True
        End Try
    End Function

    ''' <summary>
    ''' Lists customers for a section or scale, using the same choice of link table as ListOffers.
    ''' ShopID is not read in the body.
    ''' </summary>
    Public Function ListCustomers(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "ListCustomers", "", "", "", Nothing)
        End If

        If Not IsConnected() Then Return Nothing

        Try
            If Not LV Is Nothing Then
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

                LV.Columns.Add(EpCom.MUI.UiText(1438), 50)
                LV.Columns.Add(EpCom.MUI.UiText(1432), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1433), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1434), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1435), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1436), 100)
            End If

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_DataSet = New DataSet()

            If SectionID <> 0 And ScaleID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE " _
                                          & "ID IN (SELECT CustomersId FROM SectionsCustomers WHERE SectionID = " & SectionID.ToString() & ")"
            End If
            ' When both IDs are nonzero, this query replaces the section query set just above.
            If SectionID <> 0 And ScaleID <> 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE " _
                                          & "ID IN (SELECT CustomersId FROM ScalesCustomers WHERE ScaleID = " & ScaleID.ToString() & ")"
            End If
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            'Iterate through DSResult getting each record of ListBox
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Customers")
            For Each dr As DataRow In EpCom_DataSet.Tables(0).Rows
                If Not LV Is Nothing Then
                    Dim LI As ListViewItem
                    ' ClientNumber is converted to text for the first column. Name and Data01 to
                    ' Data04 then fill the five remaining columns in order.
                    LI = LV.Items.Add(dr("ClientNumber").ToString())
                    LI.SubItems.Add(Trim(dr("Name")))
                    LI.SubItems.Add(Trim(dr("Data01")))
                    LI.SubItems.Add(Trim(dr("Data02")))
                    LI.SubItems.Add(Trim(dr("Data03")))
                    LI.SubItems.Add(Trim(dr("Data04")))

                    LI.Tag = dr("ID")
                End If
            Next

            If Not LV Is Nothing Then LV.Visible = True
            ListCustomers = 0
        Catch e As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListCustomers", My.Computer.Name, AppUser.Name, "0", "0", e.Source, e.Message, Nothing)
            Return -1
        Finally
            If Not LV Is Nothing Then LV.Visible = True
        End Try
    End Function

    ''' <summary>
    ''' Lists the traceability entries linked to a scale, with check boxes taken from each record's
    ''' Selected field. If the scale has no linked entries yet, 250 blank ones are created for it
    ''' first.
    ''' </summary>
    Public Function ListTraceability(ByVal LV As ListView, ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "ListTraceability", "", "", "", Nothing)
        End If

        If Not IsConnected() Then Return Nothing

        Try
            If Not LV Is Nothing Then
                LV.Visible = False
                LV.Clear()
                LV.Columns.Clear()
                LV.View = View.Details
                LV.LabelEdit = False
                LV.AllowColumnReorder = True
                ' Check boxes are shown here because each item's checked state mirrors the
                ' Selected column.
                LV.CheckBoxes = True
                LV.FullRowSelect = True
                LV.GridLines = True
                LV.HideSelection = False
                LV.MultiSelect = False

                LV.Columns.Add(EpCom.MUI.UiText(1557), 50)
                LV.Columns.Add(EpCom.MUI.UiText(1556), 500)
            End If

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_DataSet = New DataSet()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' The count and the later select are set only when both IDs are nonzero. Both queries
            ' read through the ScalesTraceability link table.
            If SectionID <> 0 And ScaleID <> 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT COUNT (*) FROM Traceability WHERE " _
                                & "ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString() & ")"
            End If

            Dim MaxItems As Integer = 0

            ' ExecuteScalar returns the count, which Option Strict Off converts to Integer.
            MaxItems = EpCom_OleDBCommand.ExecuteScalar()

            ' For a scale with no entries, 250 records numbered 1 to 250 are inserted, each with
            ' an empty name and forty empty descriptions. Each one is linked to the scale, so the
            ' select below then finds those 250 rows.
            If MaxItems = 0 Then
                For i As Integer = 1 To 250
                    ' insert new records
                    EpCom_OleDBCommand.CommandText =
                        "INSERT INTO Traceability (TraceabilityID, TraceabilityName , Description01,Description02,Description03,Description04,Description05,Description06,Description07,Description08,Description09,Description10,Description11,Description12,Description13,Description14,Description15,Description16,Description17,Description18,Description19,Description20," _
                       & " Description21,Description22,Description23,Description24,Description25,Description26,Description27,Description28,Description29,Description30," _
                       & " Description31,Description32,Description33,Description34,Description35,Description36,Description37,Description38,Description39,Description40) " _
                       & " Values (" & i.ToString & ",'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',''" &
                       ")"
                    EpCom_OleDBCommand.ExecuteScalar()

                    ' Max(Id) is taken as the ID of the row just inserted. MaxItems is reused to
                    ' hold it because the count is no longer needed.
                    EpCom_OleDBCommand.CommandText = "SELECT Max(Id) FROM Traceability"
                    MaxItems = EpCom_OleDBCommand.ExecuteScalar()

                    ' The link row ties the new Traceability ID to this scale, which is what the
                    ' listing query filters on.
                    EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesTraceability (TraceabilityID, ScaleId) " _
                             & " Values (" & MaxItems.ToString & "," _
                                        & ScaleID.ToString & ")"
                    EpCom_OleDBCommand.ExecuteScalar()
                Next
            End If

            ' The same command object that ran the inserts is given the listing query before the
            ' adapter uses it.
            If SectionID <> 0 And ScaleID <> 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability WHERE " _
                                & "ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString() & ")"
            End If
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            'Iterate through DSResult getting each record of ListBox
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Traceability")
            For Each dr As DataRow In EpCom_DataSet.Tables(0).Rows()
                If Not LV Is Nothing Then
                    Dim LI As ListViewItem
                    ' TraceabilityID is the first column, so seeded rows show 1 to 250, and the
                    ' trimmed name is the second.
                    LI = LV.Items.Add(dr("TraceabilityID").ToString)
                    LI.SubItems.Add(Trim(dr("TraceabilityName")))
                    LI.Tag = dr("ID")
                    ' Selected is compared with True late-bound. Only rows where it is true are
                    ' checked, and all others stay unchecked.
                    If dr("Selected") = True Then LI.Checked = True
                End If
            Next

            If Not LV Is Nothing Then LV.Visible = True
            ListTraceability = 0
        Catch e As Exception
            ' The message is also written to debug output before the error log entry.
            Debug.Print(e.Message)
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "ListTraceability", My.Computer.Name, AppUser.Name, "0", "0", e.Source, e.Message, Nothing)
            Return -1
        Finally
            If Not LV Is Nothing Then LV.Visible = True
        End Try
    End Function

End Class
