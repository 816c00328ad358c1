' Holds the connection settings and state of an OLE DB (Jet) database and fills WinForms ListViews
' and a direct-key array from article and ingredient rows. The listing methods share the
' class-level connection, adapter, command and dataset fields. ListArticlesForDirectKeys and
' ListDirectKeys create a fresh command and dataset, run their own query and then read the first
' table. ListIngredients and ListArticles run no query of their own and read whatever
' EpCom_DataSet already holds, so it must be filled beforehand. Each listing method returns 0 on
' success, or logs the exception, clears mOk and returns -1.
Imports System.Data.OleDb
Imports Pelbenix.Sw.Sms.cLabels
Imports Pelbenix.Sw.Sms.Factories

Partial Public Class cDatabase

#Region " DB events "

    Public Event DBConnected As DBConnectedEventHandler

    Public Event DBDisConnected As DBDisConnectedEventHandler

#End Region

#Region " Properties "

    ''' <summary>
    ''' Untyped, so it returns Object, and it calls GetMinWeighingDate again on every read instead
    ''' of caching the value.
    ''' </summary>
    ReadOnly Property MinWeighingDate()
        Get
            Return GetMinWeighingDate()
        End Get
    End Property

    Public Property DataSetID As String
        Get
            Return mDataSetID
        End Get
        Set(value As String)
            mDataSetID = value
        End Set
    End Property

    ReadOnly Property CreationDate As DateTime
        Get
            Return mCreationDate
        End Get
    End Property

    'ID databazy na serveri
    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    'True ak je nastavenie databazy v poriadku 
    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property

    'Verzia databazy
    ReadOnly Property Version As String
        Get
            Return mVersion
        End Get
    End Property

    'Umiestnenie servera
    Public Property DataSource As String
        Get
            Return mDataSource
        End Get
        Set(value As String)
            mDataSource = value
        End Set
    End Property

    'UserId na pristup k databaze
    Public Property UserID As String
        Get
            Return mUserID
        End Get
        Set(value As String)
            mUserID = value
        End Set
    End Property

    'Heslo
    Public Property Password As String
        Get
            Return mPassword
        End Get
        Set(value As String)
            mPassword = value
        End Set
    End Property

    'True ak je nadviazane spojenie s databazou
    Public Property IsConnected As Boolean
        Get
            Return mIsConnected
        End Get
        Set(value As Boolean)
            mIsConnected = value
        End Set
    End Property

    'True ak je povolene logovanie
    Public Property AppLogEnabled As Boolean
        Get
            Return mAppLogEnabled
        End Get
        Set(value As Boolean)
            mAppLogEnabled = value
        End Set
    End Property

#End Region

#Region " Variables "

    Private mId As Long
    ''' <summary>
    ''' Cleared by the Catch block of every listing method below, so after a failed listing it reads
    ''' False until something sets it again.
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Fixed default that the read-only Version property returns; nothing in this class changes it.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    Private mDataSource As String = ""
    Private mUserID As String = ""
    Private mPassword As String = ""
    Private mIsConnected As Boolean = False
    Private mAppLogEnabled As Boolean = False
    Private mDataSetID As String = ""
    Private mCreationDate As DateTime

    Private NewDbFile As ADOX.Catalog

    ''' <summary>
    ''' Jet 4.0 OLE DB provider name, kept for building OleDBConnectionString.
    ''' </summary>
    Dim Provider As String = "Microsoft.Jet.OLEDB.4.0"
    Dim OleDBConnectionString As String

    ''' <summary>
    ''' Single connection shared by every command in this class; the ExecuteScalar and Fill calls
    ''' below need it to be usable when they run.
    ''' </summary>
    Dim EpCom_OleDBConnection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Shared adapter whose SelectCommand is reassigned before each Fill, so the last query set
    ''' wins.
    ''' </summary>
    Dim EpCom_OleDBDAdapter As New OleDb.OleDbDataAdapter
    Dim EpCom_OleDBDReader As OleDb.OleDbDataReader

    Dim FSO As Object

    Dim ConnectionError As Boolean = False

#End Region

#Region " Private "

    ''' <summary>
    ''' Replaces only the first comma with a dot, e.g. "12,5" gives "12.5" and "1,2,3" gives
    ''' "1.2,3"; a string without a comma comes back unchanged, and if a runtime error jumps to err_
    ''' the function returns Nothing.
    ''' </summary>
    Private Function ZamenCiarku(ByVal Retazec As String) As String


        On Error GoTo err_

        Dim PoziciaCiarky As Long
        Dim Pom_1 As String = ""
        Dim Pom_2 As String = ""
        Dim Pom_3 As String = ""

        ' InStr is 1-based and returns 0 when there is no comma, so any value above 0 is a real
        ' position.
        PoziciaCiarky = InStr(Retazec, ",")
        If PoziciaCiarky > 0 Then

            Pom_1 = Left(Retazec, PoziciaCiarky - 1)
            ' Takes the characters after the comma: for "12,5" the length is 4 and the position is
            ' 3, so Right returns 1 character, "5".
            Pom_2 = Right(Retazec, Retazec.Length - PoziciaCiarky)
            Pom_3 = Pom_1 & "." & Pom_2

            ZamenCiarku = Pom_3

        Else

            ZamenCiarku = Retazec
        End If

        Exit Function

err_:


    End Function

    ' Vypíše na zvolený control zoznam položiek ako aj ich stav v databáze 

    Private Function ListIngredients(ByVal LV As ListView,
                            ByVal Optional Scale As Boolean = Nothing) As Long

        ' Fills LV from the rows already in EpCom_DataSet.Tables(0) and needs the columns PLU,
        ' Description01, ID, PLU_ID, Selected and Modified; the Scale argument is not read.
        Dim objRow As DataRow

        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListIngredients", "", "", "", Nothing)

        ' When not connected, the function exits with its default value 0 and leaves the control
        ' as it was.
        If IsConnected = False Then Exit Function

        Try

            If LV IsNot Nothing Then

                ' The control is hidden while it is rebuilt and shown again only after the loop
                ' finishes inside the Try.
                LV.Visible = False

                With LV

                    .Clear()
                    .Columns.Clear()
                    .View = View.Details
                    .LabelEdit = False
                    .AllowColumnReorder = True
                    .CheckBoxes = True
                    .FullRowSelect = True
                    .GridLines = False
                    .HideSelection = False
                    .MultiSelect = True

                    .MultiSelect = True
                    ' Three columns: a narrow check-box column, then PLU and description, with
                    ' headers looked up through EpCom.MUI.UiText.
                    .Columns.Add("  ", 20)

                    .Columns.Add(EpCom.MUI.UiText(1187), 60)

                    .Columns.Add(EpCom.MUI.UiText(1573), 600)

                End With

            End If

            Dim LI As ListViewItem
            Dim Lab As New cLabel

            ' With LV set to Nothing the loop still walks every row but adds nothing, so the call
            ' only checks the dataset.
            For Each objRow In EpCom_DataSet.Tables(0).Rows

                If LV IsNot Nothing Then

                    LI = LV.Items.Add(" ")
                    LI.SubItems.Add(objRow("PLU").ToString())

                    LI.SubItems.Add(Trim(objRow("Description01")))

                    ' The item Tag keeps the row ID, and the first sub-item gets a "PLU<n>" marker
                    ' built from PLU_ID, e.g. PLU_ID 15 gives "PLU<15>".
                    LI.Tag = objRow("ID")
                    LI.SubItems(0).Tag = "PLU<" & objRow("PLU_ID").ToString() & ">"

                    ' Selected rows are checked and shown in yellow-green, the others unchecked in
                    ' white-smoke; the Modified check runs afterwards, so a modified row is coral
                    ' whether or not it is selected.
                    If objRow("Selected") = True Then
                        LI.Checked = True
                        LI.BackColor = Color.YellowGreen
                    Else
                        LI.Checked = False
                        LI.BackColor = Color.WhiteSmoke
                    End If

                    If objRow("Modified") = True Then

                        LI.BackColor = Color.LightCoral

                    End If

                End If

            Next

            If LV IsNot Nothing Then LV.Visible = True

        Catch ex As Exception

            Dim Err As Exception = ex

            ' On any failure the database is marked not OK, the error is logged with the machine
            ' and user names, and -1 is returned.
            mOk = False

            iLog.SaveErrLog("cDatabase.vb",
                            "ListIngredients",
                            My.Computer.Name,
                            AppUser.Name,
                            "0",
                            "0",
                            ex.Source,
                            ex.Message)

            Return (-1)

        End Try

        ListIngredients = 0

    End Function

    ''' <summary>
    ''' Renders the article rows already in EpCom_DataSet.Tables(0) as 20 columns: 10 labelled ones
    ''' followed by ten description columns headed "1" to "10"; label, family and traceability names
    ''' are looked up per row.
    ''' </summary>
    Private Function ListArticles(ByVal LV As ListView,
                                  ByVal Optional Scale As Boolean = Nothing) As Long

        Dim objRow As DataRow

        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListArticles", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            If LV IsNot Nothing Then

                LV.Visible = False

                With LV

                    .Clear()
                    .Columns.Clear()
                    .View = View.Details
                    .LabelEdit = False
                    .AllowColumnReorder = True
                    .CheckBoxes = True
                    .FullRowSelect = True
                    .GridLines = False
                    .HideSelection = False
                    .MultiSelect = True

                    .MultiSelect = True
                    .Columns.Add("  ", 20)
                    .Columns.Add(EpCom.MUI.UiText(1187), 60)
                    .Columns.Add(EpCom.MUI.UiText(1188), 60)
                    .Columns.Add(EpCom.MUI.UiText(1189), 150)
                    .Columns.Add(EpCom.MUI.UiText(1190), 100)
                    .Columns.Add(EpCom.MUI.UiText(1193), 100)
                    .Columns.Add(EpCom.MUI.UiText(1192), 80)
                    .Columns.Add(EpCom.MUI.UiText(1197), 100)
                    .Columns.Add(EpCom.MUI.UiText(1186), 100)
                    .Columns.Add(EpCom.MUI.UiText(1555), 100)

                    ' One column for each of Description01 to Description10, filled in that order
                    ' at the end of each row.
                    .Columns.Add("1")
                    .Columns.Add("2")
                    .Columns.Add("3")
                    .Columns.Add("4")
                    .Columns.Add("5")
                    .Columns.Add("6")
                    .Columns.Add("7")
                    .Columns.Add("8")
                    .Columns.Add("9")
                    .Columns.Add("10")

                End With

            End If

            Dim LI As ListViewItem
            Dim Lab As New cLabel

            For Each objRow In EpCom_DataSet.Tables(0).Rows

                ' A per-row Try: a failing row keeps whatever cells it already has and the loop
                ' moves on to the next row without logging.
                Try

                    If LV IsNot Nothing Then

                        LI = LV.Items.Add(" ")
                        LI.SubItems.Add(objRow("PLU").ToString())

                        LI.SubItems.Add(Trim(objRow("Code")))
                        LI.SubItems.Add(Trim(objRow("Name")))
                        ' Price is stored scaled by 10^PriceDecimalPoints, e.g. 1250 with 2
                        ' decimal points becomes 12.5 and is shown with 2 decimals and a leading
                        ' zero for values below 1.
                        LI.SubItems.Add(FormatCurrency(objRow("Price") / 10 ^ EpCom.Settings.PriceDecimalPoints,
                                                       EpCom.Settings.PriceDecimalPoints,
                                                       TriState.True,
                                                       TriState.UseDefault,
                                                       TriState.UseDefault))
                        LI.SubItems.Add(Trim(objRow("EAN13")))
                        LI.SubItems.Add(Trim(objRow("BestBefore")))
                        ' One cLabel instance is reused for every row; GetLabel fills it from the
                        ' Id set here.
                        Lab.Id = objRow("Label")
                        GetLabel(Lab, Nothing)

                        ' A label Id of 0 leaves the label column blank, so the following columns
                        ' stay aligned.
                        If Lab.Id = 0 Then

                            LI.SubItems.Add("")

                        Else

                            LI.SubItems.Add(Lab.Number & "  " & Trim(Lab.Name))

                        End If

                        'Families

                        EpCom_OleDBCommand.CommandType = CommandType.Text
                        EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                        EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

                        ' ExecuteScalar returns only the first column of the first row, so an
                        ' article in several families shows one family name.
                        EpCom_OleDBCommand.CommandText = "SELECT Name FROM Families WHERE ID IN (SELECT FamilyID FROM FamiliesPLU WHERE ArticleID = " & objRow("ID").ToString() & ")"

                        Try

                            ' The inner Catch adds an empty cell so a failed lookup does not shift
                            ' the columns after it.
                            LI.SubItems.Add(EpCom_OleDBCommand.ExecuteScalar())

                        Catch ex As Exception

                            LI.SubItems.Add("")

                        End Try

                        'Traceability

                        EpCom_OleDBCommand.CommandType = CommandType.Text
                        EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                        EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

                        ' TraceabilityID is placed as-is inside IN (...), so the field's text must
                        ' form a valid list for the query to succeed; on failure the Catch below
                        ' adds a blank cell.
                        EpCom_OleDBCommand.CommandText = "SELECT TraceabilityName FROM Traceability WHERE ID IN (" & objRow("TraceabilityID") & ")"

                        Try

                            LI.SubItems.Add(EpCom_OleDBCommand.ExecuteScalar())

                        Catch ex As Exception

                            LI.SubItems.Add("")

                        End Try

                        ' Each description is checked for DBNull first, because passing DBNull to
                        ' Trim throws and would end the row's remaining cells early.
                        If IsDBNull(objRow("Description01")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description01")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description02")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description02")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description03")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description03")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description04")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description04")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description05")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description05")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description06")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description06")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description07")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description07")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description08")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description08")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description09")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description09")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        If IsDBNull(objRow("Description10")) = False Then
                            LI.SubItems.Add(Trim(objRow("Description10")))
                        Else
                            LI.SubItems.Add("")
                        End If

                        LI.Tag = objRow("ID")
                        ' The marker here uses the article ID, whereas ListIngredients builds it
                        ' from PLU_ID.
                        LI.SubItems(0).Tag = "PLU<" & objRow("ID").ToString() & ">"

                        If objRow("Selected") = True Then
                            LI.Checked = True
                            LI.BackColor = Color.YellowGreen
                        Else
                            LI.Checked = False
                            LI.BackColor = Color.WhiteSmoke
                        End If

                        ' A modified row turns coral, overriding the selection colour set just
                        ' above.
                        If objRow("Modified") = True Then

                            LI.BackColor = Color.LightCoral

                        End If

                    End If

                Catch ex As Exception

                End Try

            Next

            If LV IsNot Nothing Then LV.Visible = True

        Catch ex As Exception

            Dim Err As Exception = ex

            mOk = False

            iLog.SaveErrLog("cDatabase.vb",
                            "ListArticles",
                            My.Computer.Name,
                            AppUser.Name,
                            "0",
                            "0",
                            ex.Source,
                            ex.Message)

            Return (-1)

        End Try

        ListArticles = 0

    End Function

#End Region

#Region " Public "

    ''' <summary>
    ''' Unlike ListArticles, this runs its own query: ScaleID 0 lists all articles, and any other
    ''' value lists only articles linked to that scale in ScalesPLU, ordered by PLU.
    ''' </summary>
    Public Function ListArticlesForDirectKeys(ByVal LV As ListView,
                                              ByVal ScaleID As Long) As Long

        Dim objRow As DataRow

        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListArticlesForDirectKeys", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            If LV IsNot Nothing Then

                With LV

                    .Clear()
                    .Columns.Clear()
                    .View = View.Details
                    .LabelEdit = False
                    .AllowColumnReorder = True
                    .CheckBoxes = True
                    .FullRowSelect = True
                    .GridLines = False
                    .HideSelection = False
                    ' Single selection only, in contrast to the multi-select lists above.
                    .MultiSelect = False
                    .Columns.Add("  ", 20)
                    .Columns.Add(EpCom.MUI.UiText(1187), 40)
                    .Columns.Add(EpCom.MUI.UiText(1188), 40)
                    .Columns.Add(EpCom.MUI.UiText(1189), 150)

                End With

            End If

            ' The new command and dataset replace the shared fields, so a later ListArticles or
            ' ListIngredients call would render this result.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet

            If ScaleID = 0 Then

                EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles ORDER BY PLU"

            Else

                ' ScaleID is a Long, so its ToString output can only contain digits and a sign.
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " & ScaleID.ToString() & ") ORDER BY PLU"

            End If

            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")

            Dim LI As ListViewItem
            Dim Lab As New cLabel

            For Each objRow In EpCom_DataSet.Tables(0).Rows

                If LV IsNot Nothing Then

                    LI = LV.Items.Add(" ")
                    LI.SubItems.Add(objRow("PLU").ToString())
                    LI.SubItems.Add(Trim(objRow("Code")))
                    LI.SubItems.Add(Trim(objRow("Name")))

                    LI.Tag = objRow("ID")
                    LI.SubItems(0).Tag = "PLU<" & objRow("ID").ToString() & ">"

                    If objRow("Selected") = True Then
                        LI.Checked = True
                        LI.BackColor = Color.YellowGreen
                    Else
                        LI.Checked = False
                        LI.BackColor = Color.WhiteSmoke
                    End If

                    If objRow("Modified") = True Then

                        LI.BackColor = Color.LightCoral

                    End If

                End If

            Next

            ' LV is not hidden at the start of this method, so this line just makes sure the list
            ' ends up visible.
            If LV IsNot Nothing Then LV.Visible = True

        Catch ex As Exception

            Dim Err As Exception = ex

            mOk = False

            iLog.SaveErrLog("cDatabase.vb",
                            "ListArticlesForDirectKeys",
                            My.Computer.Name,
                            AppUser.Name,
                            "0",
                            "0",
                            ex.Source,
                            ex.Message)

            Return (-1)

        End Try

        ListArticlesForDirectKeys = 0

    End Function

    ''' <summary>
    ''' Writes the PLU of each article that has a key number into DirectKeys at index KeyNumber,
    ''' e.g. KeyNumber 5 with PLU 120 sets DirectKeys(5) = 120; elements with no matching article
    ''' are left as they were.
    ''' </summary>
    Public Function ListDirectKeys(ByVal DirectKeys As System.Array,
                                   ByVal ScaleID As Long) As Long

        Dim objRow As DataRow

        If AppLogEnabled = True Then iLog.SaveAppLog("cDatabase.vb", "ListDirectKeys", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet

            If ScaleID = 0 Then

                ' KeyNumber 0 means the article has no key and is excluded; ordering by ID means
                ' that when two articles share a key number, the one with the higher ID is written
                ' last and wins.
                EpCom_OleDBCommand.CommandText = "SELECT ID, PLU, KeyNumber FROM Articles WHERE KeyNumber <> 0 ORDER BY ID"

            Else

                EpCom_OleDBCommand.CommandText = "SELECT ID, PLU, KeyNumber FROM Articles WHERE ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " & ScaleID.ToString() & ") AND KeyNumber <> 0 ORDER BY ID"

            End If

            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand

            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")

            Dim Lab As New cLabel

            For Each objRow In EpCom_DataSet.Tables(0).Rows

                ' Key numbers above 32 are skipped; any other index outside the array's bounds
                ' throws, ends the whole loop through the Catch, and returns -1.
                If Not objRow("KeyNumber") > 32 Then

                    DirectKeys(objRow("KeyNumber")) = objRow("PLU")

                End If

            Next

        Catch ex As Exception

            Dim Err As Exception = ex

            mOk = False

            iLog.SaveErrLog("cDatabase.vb",
                            "ListDirectKeys",
                            My.Computer.Name,
                            AppUser.Name,
                            "0",
                            "0",
                            ex.Source,
                            ex.Message)

            Return (-1)

        End Try

        ListDirectKeys = 0

    End Function

#End Region

End Class
