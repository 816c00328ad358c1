' Database helpers on the shared OleDb connection that either propose the next free number for a
' new customer, PLU, family, scale or section, or fill a ListView with the families, traceability
' records or scales of one scale or section. Each numbering query takes the MAX of a number column
' within a parent row, reached through a link table or a foreign-key column, and adds one. Gaps
' below the highest number are therefore never reused. Every method logs its entry when
' AppLogEnabled is set and returns 0 at once when the connection is down. It then puts a new
' command and DataSet into the class-wide EpCom_OleDBCommand and EpCom_DataSet fields, so each
' call replaces the previous call's objects. Errors that reach a method's outer handler are
' written through iLog.SaveErrLog, clear mOk and make the method return -1.
Imports System.Data.OleDb
Partial Public Class cDatabase

#Region "variables"

#End Region

    ''' <summary>
    ''' Customer numbers are counted per scale. Only customers linked to ScaleID through
    ''' ScalesCustomers take part, so the same number may already be used on another scale. For
    ''' example, linked numbers 3 and 7 give 8, and 4 to 6 stay unused.
    ''' </summary>
    Public Function GetNextFreeCustomerNumber(ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreeCustomerNumber", "", "", "", Nothing)
        ' This exit comes before the Try, so the function returns the Long default of 0, which is
        ' distinct from the -1 error value.
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(ClientNumber) FROM Customers " & _
                                             " WHERE ID IN " & _
                                             " (SELECT CustomersID FROM ScalesCustomers WHERE ScaleID  = " & ScaleID.ToString & ")"
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                ' MAX over no linked rows gives DBNull, so an empty scale starts at 1. Otherwise
                ' the number is the highest plus one, e.g. 41 gives 42.
                Dim MaxNumber As Object = EpCom_OleDBCommand.ExecuteScalar
                If IsDBNull(MaxNumber) Then MaxNumber = 0
                ' MaxNumber is an Object, so the addition is resolved at run time on the numeric
                ' type the provider returns and then converted to Long.
                GetNextFreeCustomerNumber = MaxNumber + 1
            Catch ex As Exception
                ' Any failure of the query itself is passed on, so this function yields -1
                ' for it.
                Throw
            End Try
        Catch ex As Exception
            ' mOk is only cleared in these methods and never set back, so it stays False after a
            ' failure.
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "GetNextFreeCustomerNumber", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            GetNextFreeCustomerNumber = -1
        Finally


        End Try
    End Function

    ''' <summary>
    ''' PLU numbers are counted per section through the SectionsPLU link table, and articles not
    ''' linked to SectionID are ignored. For example, PLUs 10 and 12 in the section give 13, even if
    ''' another section already uses 13.
    ''' </summary>
    Public Function GetNextFreePLUNumberInSection(ByVal SectionID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreePLUNumberInSection", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(PLU) FROM Articles " & _
                                             " WHERE ID IN " & _
                                             " (SELECT ArticleID FROM SectionsPLU WHERE SectionID  = " & SectionID.ToString & ")"
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                ' An empty section yields DBNull, and numbering starts at 1.
                Dim MaxNumber As Object = EpCom_OleDBCommand.ExecuteScalar
                If IsDBNull(MaxNumber) Then MaxNumber = 0
                GetNextFreePLUNumberInSection = MaxNumber + 1
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "GetNextFreePLUNumberInSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            GetNextFreePLUNumberInSection = -1
        Finally


        End Try
    End Function

    ''' <summary>
    ''' Customer numbers per section come through the SectionsCustomers link table. Unlike the other
    ''' numbering functions, this one has no DBNull check and its inner handler does not rethrow.
    ''' Any exception from the query or from adding 1 to its result gives 1 instead of -1, is not
    ''' logged and leaves mOk unchanged.
    ''' </summary>
    Public Function GetNextFreeCustomerNumberInSection(ByVal SectionID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreeCustomerNumberInSection", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(ClientNumber) FROM Customers " & _
                                             " WHERE ID IN " & _
                                             " (SELECT CustomerID FROM SectionsCustomers WHERE SectionID  = " & SectionID.ToString & ")"
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                ' The Object returned by ExecuteScalar is added to 1 at run time, so a stored
                ' maximum of 9 gives 10.
                GetNextFreeCustomerNumberInSection = EpCom_OleDBCommand.ExecuteScalar + 1
            Catch ex As Exception
                GetNextFreeCustomerNumberInSection = 1
            End Try
        Catch ex As Exception
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "GetNextFreeCustomerNumberInSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ' Only failures before the query runs, such as creating the command or setting its
            ' connection, reach this -1 path.
            GetNextFreeCustomerNumberInSection = -1
        Finally


        End Try
    End Function

    ''' <summary>
    ''' Families carry their scale in Families.ScaleID, so no link table is needed. A scale with
    ''' families 1, 2 and 5 gets 6.
    ''' </summary>
    Public Function GetNextFreeFamilyNumber(ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreeFamilyNumber", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(FamilyNumber) FROM Families WHERE ScaleID = " & ScaleID
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                Dim MaxNumber As Object = EpCom_OleDBCommand.ExecuteScalar
                If IsDBNull(MaxNumber) Then MaxNumber = 0
                GetNextFreeFamilyNumber = MaxNumber + 1
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            mOk = False


            ' The error is logged under the name GetNextFreePLUNumber, so search the error log for
            ' that name.
            iLog.SaveErrLog("cDatabase.vb", "GetNextFreePLUNumber", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            GetNextFreeFamilyNumber = -1
        Finally


        End Try
    End Function


    ''' <summary>
    ''' Scales are numbered per section through Scales.SectionID. A section with no scales gets 1 by
    ''' the same DBNull rule as the others.
    ''' </summary>
    Public Function GetNextFreeScaleNumber(ByVal SectionID As Long) As Long
        ' Entry logging for this function is written under the name GetNextFreeFamilyNumber.
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreeFamilyNumber", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(ScaleNumber) FROM Scales WHERE SectionID = " & SectionID
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                Dim MaxNumber As Object = EpCom_OleDBCommand.ExecuteScalar
                If IsDBNull(MaxNumber) Then MaxNumber = 0
                GetNextFreeScaleNumber = MaxNumber + 1
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "GetNextFreeScaleNumber", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            GetNextFreeScaleNumber = -1
        Finally


        End Try
    End Function

    ''' <summary>
    ''' Sections are numbered per shop through Sections.ShopID. For example, sections 1 and 2 in a
    ''' shop give 3.
    ''' </summary>
    Public Function GetNextFreeSectionNumber(ByVal SHopID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "GetNextFreeSectionNumber", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT MAX(SectionNumber) FROM Sections WHERE ShopID = " & SHopID
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            Try
                Dim MaxNumber As Object = EpCom_OleDBCommand.ExecuteScalar
                If IsDBNull(MaxNumber) Then MaxNumber = 0
                GetNextFreeSectionNumber = MaxNumber + 1
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            mOk = False


            ' Errors here are logged under the name GetNextFreeScaleNumber.
            iLog.SaveErrLog("cDatabase.vb", "GetNextFreeScaleNumber", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            GetNextFreeSectionNumber = -1
        Finally


        End Try
    End Function


    ''' <summary>
    ''' Rebuilds LV as a single-select details list of families and returns 0 on success or -1 on
    ''' failure. LV may be Nothing; the query still runs and only the result is of use. A ScaleID of
    ''' 0 lists the families of every scale, and any other value limits the list to that scale.
    ''' </summary>
    Public Function ListFamilies(ByVal LV As ListView, ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListFamilies", "", "", "", Nothing)
        ' Leaving before the Try skips the Finally block, so LV is not touched and the result is
        ' 0.
        If Me.IsConnected = False Then Exit Function

        Try
            If LV IsNot Nothing Then
                ' Hidden while columns and rows are rebuilt and shown again when the call
                ' ends.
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


                ' Header texts are fetched by number from EpCom.MUI.UiText. The first column keeps
                ' the default width and the second column is 200 pixels wide.
                LV.Columns.Add(EpCom.MUI.UiText(1186))
                LV.Columns.Add(EpCom.MUI.UiText(1158), 200)

            End If


            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            If ScaleID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Families ORDER BY FamilyNumber"
            Else
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Families WHERE ScaleID = " & ScaleID.ToString & " ORDER BY FamilyNumber"
            End If

            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The shared EpCom_OleDBDAdapter is only pointed at the new command here and is not
            ' created. If it is Nothing, the call ends in the error path with -1.
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Families")
            ' Tables(0) is the table just filled, because the DataSet is new on each call.
            For Each R As DataRow In EpCom_DataSet.Tables(0).Rows

                If LV IsNot Nothing Then
                    ' Each row becomes one item: the family number as text, the trimmed name in
                    ' the second column, the database ID in the item Tag and a marker in the first
                    ' cell's Tag. For example, ID 17 gives FAM<17>, which sets it apart from the
                    ' TRA and SCA markers of the other lists.
                    Dim LVitem As ListViewItem = LV.Items.Add(R("FamilyNumber").ToString)
                    LVitem.SubItems.Add(Trim(R("Name")))
                    LVitem.Tag = R("ID")
                    LVitem.SubItems(0).Tag = "FAM<" & R("ID").ToString & ">"
                End If
            Next
            If LV IsNot Nothing Then LV.Visible = True

        Catch ex As Exception
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "ListFamilies", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ListFamilies = -1
        Finally
            ' A successful run leaves the result at its default of 0 and this keeps it there, so
            ' only 0 or -1 comes back.
            If ListFamilies <> -1 Then ListFamilies = 0
            If LV IsNot Nothing Then LV.Visible = True

        End Try
    End Function

    ''' <summary>
    ''' Uses the same layout and return values as ListFamilies. With ScaleID 0, however, it lists
    ''' only traceability records linked to at least one scale through ScalesTraceability, not the
    ''' whole table. The query has no ORDER BY, so rows appear in the order the provider returns
    ''' them.
    ''' </summary>
    Public Function ListTraceability(ByVal LV As ListView, ByVal ScaleID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListTraceability", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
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

                LV.Columns.Add(EpCom.MUI.UiText(1186))
                LV.Columns.Add(EpCom.MUI.UiText(1158), 200)
            End If

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            If ScaleID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability WHERE ID IN (SELECT TraceabilityId FROM ScalesTraceability)"
            Else
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability WHERE ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString & ")"
            End If

            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Traceability")
            For Each R As DataRow In EpCom_DataSet.Tables(0).Rows

                If LV IsNot Nothing Then
                    ' Item text comes from the TraceabilityID column, while the Tag and the
                    ' TRA<id> marker use the ID key.
                    Dim LVitem As ListViewItem = LV.Items.Add(R("TraceabilityID").ToString)
                    LVitem.SubItems.Add(Trim(R("TraceabilityName")))
                    LVitem.Tag = R("ID")
                    LVitem.SubItems(0).Tag = "TRA<" & R("ID").ToString & ">"
                End If
            Next
            If LV IsNot Nothing Then LV.Visible = True
        Catch ex As Exception
            Debug.Print(ex.Message)
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "ListTraceability", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ListTraceability = -1
        Finally
            If LV IsNot Nothing Then LV.Visible = True


        End Try
    End Function

    ''' <summary>
    ''' Fills LV with the scales of SectionID, or with all scales for 0, ordered by ScaleNumber.
    ''' Each row has a check box that mirrors the Selected column, and the method returns 0 or -1
    ''' like ListFamilies.
    ''' </summary>
    Public Function ListScales(ByVal LV As ListView, ByVal SectionID As Long) As Long
        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListScales", "", "", "", Nothing)
        If Me.IsConnected = False Then Exit Function
        Try
            If LV IsNot Nothing Then
                LV.Visible = False
                LV.Clear()
                LV.Columns.Clear()
                LV.View = View.Details
                LV.LabelEdit = False
                LV.AllowColumnReorder = True
                LV.CheckBoxes = True
                LV.FullRowSelect = True
                LV.GridLines = False
                LV.HideSelection = False
                LV.MultiSelect = False


                ' The blank 20-pixel first column holds only the check box. The rows below fill
                ' the other four columns with scale number, name, address and port.
                LV.Columns.Add("  ", 20)
                LV.Columns.Add(EpCom.MUI.UiText(1212), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1215), 200)
                LV.Columns.Add(EpCom.MUI.UiText(1217), 100)
                LV.Columns.Add(EpCom.MUI.UiText(1218), 60)
            End If

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            If SectionID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Scales ORDER BY ScaleNumber"
            Else
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Scales WHERE SectionID = " & SectionID.ToString & " ORDER BY ScaleNumber"
            End If

            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
            For Each R As DataRow In EpCom_DataSet.Tables(0).Rows

                If LV IsNot Nothing Then
                    Dim LVitem As ListViewItem = LV.Items.Add("")
                    LVitem.SubItems.Add(R("ScaleNumber").ToString)
                    LVitem.SubItems.Add(Trim(R("Name")))
                    ' ScaleType decides which connection details fill the last two columns. Type
                    ' 0, or any value outside 0 to 4, adds nothing, so those cells stay empty.
                    ' Types 1 and 4 show Adress and Port. Types 2 and 3 show a blank address and
                    ' RsPortName in the port column.
                    Select Case R("ScaleType")
                        Case 0 '<----USB---->
                        Case 1, 4 '<----Ethernet: EuroScale, CT12---->
                            LVitem.SubItems.Add(Trim(R("Adress")))
                            LVitem.SubItems.Add(Trim(R("Port")))
                        Case 2, 3 '<----SERIAL: Pelravio, Dallaza Argeo---->
                            LVitem.SubItems.Add(" ")
                            LVitem.SubItems.Add(Trim(R("RsPortName")))
                    End Select
                    LVitem.Tag = R("ID")
                    LVitem.SubItems(0).Tag = "SCA<" & R("ID").ToString & ">"
                    ' Setting Checked on an item already in the list raises the ListView's
                    ' ItemCheck and ItemChecked events, so any handlers run for each row during
                    ' the fill. The back colour repeats the selection state.
                    If R("Selected") = True Then
                        LVitem.Checked = True
                        LVitem.BackColor = Color.YellowGreen
                    Else
                        LVitem.Checked = False
                        LVitem.BackColor = Color.WhiteSmoke
                    End If

                End If
            Next
            If LV IsNot Nothing Then LV.Visible = True

        Catch ex As Exception
            mOk = False


            iLog.SaveErrLog("cDatabase.vb", "ListScales", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ListScales = -1
        Finally
            If ListScales <> -1 Then ListScales = 0
            ' LV is shown again even after an error, so a failed fill leaves an empty or partly
            ' filled list visible.
            If LV IsNot Nothing Then LV.Visible = True

        End Try
    End Function


End Class
