' Reads and deletes articles, labels, customers, shops and sections in an OLE DB database, filling
' either domain objects or ListView controls. Each method builds its SQL text by concatenating IDs
' and runs it through the class-wide command, data adapter and dataset fields on the shared
' connection, assigning a new command (and a new dataset when it reads), so nothing from an
' earlier call is kept there. All methods except DeleteLabel first write an app log entry and
' return 0 without touching the database when IsConnected is False. A caught exception clears mOk,
' writes an error log entry and makes the method return -1, while 0 means it finished; whether an
' object was found or changed shows only in its OK flag where it has one.
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports iLib
Imports System.Data.SqlClient

Partial Public Class cDatabase

#Region "Set, Remove"

    ''' <summary>
    ''' Looks up the article whose Code equals Article.Code among those linked to Article.Scale in
    ''' shop Article.ShopID, and copies the first matching row into Article, label included. Code,
    ''' ShopID and Scale must be set beforehand. Article.OK ends True only when a row was found and
    ''' every column converted.
    ''' </summary>
    Public Function GetScalesArticleFromCode(Article As cArticle) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetArticle",,,, )
        ' Returns before Article.OK is cleared, so a disconnected call leaves that flag as the
        ' caller had it.
        If Not IsConnected Then Return 0

        Try
            ' Cleared first so the caller sees False both when no row matches and when the read
            ' throws.
            Article.OK = False
            ' Creazione del command object
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            '' PASSO 1.  Query solo sui DATI DI CONFIGURAZIONE
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN (SELECT ArticleId FROM ScalesPLU WHERE ShopId = " & Article.ShopID.ToString & " AND ScaleID = " & Article.Scale.Id.ToString & ") AND Code = " & Article.Code.ToString

            ' The query goes through ScalesPLU, so an article with the right Code that is not
            ' linked to this shop and scale gives no row. If several rows match, only the first is
            ' used.
            EpCom_DataSet = New DataSet()

            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                With EpCom_DataSet.Tables(0).Rows(0)
                    ' Each CLng, CDec, CBool or CStr throws on a DBNull column; the Catch then
                    ' returns -1 with Article.OK False and the fields before the failing one
                    ' already overwritten.
                    Article.Code = CLng(.Item("Code"))
                    Article.PluNumber = CLng(.Item("PLU"))
                    Article.Price = CDec(.Item("Price"))
                    Article.Weighed = CBool(.Item("Weighed"))
                    Article.Shelf = CLng(.Item("Shelf"))
                    Article.Font = CLng(.Item("Font"))
                    Article.Name = CStr(.Item("Name"))
                    Article.Tare = CDec(.Item("Tare"))
                    Article.TareNumber = CInt(.Item("TareNumber"))
                    Article.BestBefore = CLng(.Item("BestBefore"))
                    Article.Label.Id = CLng(.Item("Label"))
                    ' Label.Id is assigned just before the label object is handed to GetLabel, so
                    ' that call sees this row's label ID; Nothing goes as its second argument.
                    GetLabel(Article.Label, Nothing)
                    Article.VAT = CLng(.Item("VAT"))
                    Article.EAN13 = CStr(.Item("EAN13"))

                    ' Indices 1 to 20 are written and index 0 is left alone, so Texts must accept
                    ' index 20.
                    Article.Texts(1) = CStr(.Item("Description01"))
                    Article.Texts(2) = CStr(.Item("Description02"))
                    Article.Texts(3) = CStr(.Item("Description03"))
                    Article.Texts(4) = CStr(.Item("Description04"))
                    Article.Texts(5) = CStr(.Item("Description05"))
                    Article.Texts(6) = CStr(.Item("Description06"))
                    Article.Texts(7) = CStr(.Item("Description07"))
                    Article.Texts(8) = CStr(.Item("Description08"))
                    Article.Texts(9) = CStr(.Item("Description09"))
                    Article.Texts(10) = CStr(.Item("Description10"))
                    Article.Texts(11) = CStr(.Item("Description11"))
                    Article.Texts(12) = CStr(.Item("Description12"))
                    Article.Texts(13) = CStr(.Item("Description13"))
                    Article.Texts(14) = CStr(.Item("Description14"))
                    Article.Texts(15) = CStr(.Item("Description15"))
                    Article.Texts(16) = CStr(.Item("Description16"))
                    Article.Texts(17) = CStr(.Item("Description17"))
                    Article.Texts(18) = CStr(.Item("Description18"))
                    Article.Texts(19) = CStr(.Item("Description19"))
                    Article.Texts(20) = CStr(.Item("Description20"))

                    ' Only fonts 1 to 10 are read although twenty text lines are, and index 0 is
                    ' not written.
                    Article.TextsFonts(1) = CLng(.Item("Font01"))
                    Article.TextsFonts(2) = CLng(.Item("Font02"))
                    Article.TextsFonts(3) = CLng(.Item("Font03"))
                    Article.TextsFonts(4) = CLng(.Item("Font04"))
                    Article.TextsFonts(5) = CLng(.Item("Font05"))
                    Article.TextsFonts(6) = CLng(.Item("Font06"))
                    Article.TextsFonts(7) = CLng(.Item("Font07"))
                    Article.TextsFonts(8) = CLng(.Item("Font08"))
                    Article.TextsFonts(9) = CLng(.Item("Font09"))
                    Article.TextsFonts(10) = CLng(.Item("Font10"))

                    ' Fisso
                    Article.KeyNumber = CLng(.Item("KeyNumber"))
                    ' Descriptions is filled from index 0: ProductDesc02 to ProductDesc05 land in
                    ' indices 0 to 3, and no ProductDesc01 column is read.
                    Article.Descriptions(0) = CStr(.Item("ProductDesc02"))
                    Article.Descriptions(1) = CStr(.Item("ProductDesc03"))
                    Article.Descriptions(2) = CStr(.Item("ProductDesc04"))
                    Article.Descriptions(3) = CStr(.Item("ProductDesc05"))

                    Article.OK = True
                End With
            End If

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "GetScalesArticleFromCode", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        Finally
            ' Keeps the -1 set by the Catch and otherwise sets 0, so a found and a missing article
            ' both return 0 and differ only in Article.OK.
            If GetScalesArticleFromCode <> -1 Then GetScalesArticleFromCode = 0
        End Try
    End Function

    ''' <summary>
    ''' Deletes the Labels row with Label.Id. It writes no app log and skips the IsConnected check,
    ''' so a connection that is not open ends in the Catch with -1. It returns 0 also when no row
    ''' had that ID.
    ''' </summary>
    Public Function DeleteLabel(Label As cLabel) As Long
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM Labels " & " WHERE ID = " & Label.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "DeleteLabel", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Unlinks the article from Article.Section, Article.Family and Article.Scale, and removes it
    ''' fully only while cond stays False. cond turns True once any link count, read before its
    ''' targeted delete, is above 1, and never turns back. Example: 1 section, 1 family, 3 scales
    ''' keeps cond False through the family step, so all FamiliesPLU rows for it go; the scale count
    ''' of 3 then sets cond, only the ScalesPLU row for Article.Scale is removed, and ingredients,
    ''' text blocks and the Articles row stay.
    ''' </summary>
    Public Function DeleteArticle(Article As cArticle, ByVal DeleteAlsoIngredients As Boolean) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "DeleteArticle",,,, )
        If Not IsConnected Then Return 0

        Try
            ' Stays False if any statement throws; statements that already ran are not undone.
            Article.OK = False
            Dim cond As Boolean = False

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Guarda se va preso in section
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM SectionsPLU " & " WHERE ArticleID = " & Article.Id.ToString

            ' Counted before the delete below, so the count includes the row for Article.Section
            ' if there is one; only 2 or more sets cond.
            If EpCom_OleDBCommand.ExecuteScalar > 1 Then

                cond = True
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Removes only the link to Article.Section; for sections there is no follow-up that
            ' clears every link while cond is False, as there is for families and scales.
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsPLU " & " WHERE ArticleID = " & Article.Id.ToString & " AND SectionID = " & Article.Section.Id
            EpCom_OleDBCommand.ExecuteNonQuery()


            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Guarda se va preso in Family
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM FamiliesPLU " & " WHERE ArticleID = " & Article.Id.ToString
            ' Same test as for sections; a cond already True from the section count is kept.
            If EpCom_OleDBCommand.ExecuteScalar > 1 Then cond = True

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM FamiliesPLU " & " WHERE ArticleID = " & Article.Id.ToString & " AND FamilyID = " & Article.Family.Id
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Runs only while cond is False, so then no FamiliesPLU row refers to this article,
            ' not just the row for Article.Family.
            If Not cond Then
            EpCom_OleDBCommand.CommandText = "DELETE FROM FamiliesPLU " & " WHERE ArticleID = " & Article.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Guarda se va preso in Scale
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesPLU " & " WHERE ArticleID = " & Article.Id.ToString
            ' This count comes after the family delete-all, so a scale count above 1 cannot stop
            ' the family links being removed, but it does keep the other scale links, ingredients,
            ' text blocks and the Articles row.
            If EpCom_OleDBCommand.ExecuteScalar > 1 Then cond = True

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM ScalesPLU " & " WHERE ArticleID = " & Article.Id.ToString & " AND ScaleID = " & Article.Scale.Id
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            If Not cond Then
            EpCom_OleDBCommand.CommandText = "DELETE FROM ScalesPLU " & " WHERE ArticleID = " & Article.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            ' Runs only when no count was above 1; DeleteAlsoIngredients then picks between
            ' deleting the article's Ingredients rows and keeping them with ArticleID set to Null.
            If Not cond Then
            If (DeleteAlsoIngredients) Then
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "DELETE FROM Ingredients " & " WHERE ArticleID = " & Article.Id.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Keeps the ingredient rows but clears their ArticleID, so none of them refers to
                ' the article deleted below.
                EpCom_OleDBCommand.CommandText = "UPDATE Ingredients SET ArticleID = Null " & " WHERE ArticleID = " & Article.Id.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

            ' Cancellazione delle TextBlocks
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & " WHERE ArticleID = " & Article.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            End If

            ' The Articles row is deleted last, after the family, scale, ingredient and text block
            ' rows for its ID have been handled.
            If Not cond Then
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "DELETE FROM Articles " & " WHERE ID = " & Article.Id.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            ' True means no statement threw, not that the article was removed; with cond True only
            ' some link rows were deleted.
            Article.OK = True
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "DeleteArticle", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Deletes the customer's links in SectionsCustomers and ScalesCustomers before the Customers
    ''' row, so no link row keeps its ID afterwards. Customer.OK turns True only when all three
    ''' statements ran; a throw midway leaves earlier deletes applied and returns -1.
    ''' </summary>
    Public Function DeleteCustomer(Customer As Customer) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "DeleteCustomer",,,, )
        If Not IsConnected Then Return 0

        Try
            Customer.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsCustomers " & " WHERE CustomersID = " & Customer.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM ScalesCustomers " & " WHERE CustomersID = " & Customer.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM Customers " & " WHERE ID = " & Customer.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Customer.OK = True
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "DeleteCustomer", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        End Try
        Return 0
    End Function

#End Region

#Region "Get"

    ''' <summary>
    ''' Refills LV with one row per shop ordered by name, in one column whose header comes from the
    ''' UI text table. LV may be Nothing: the query still runs and fills EpCom_DataSet, but no
    ''' control is touched.
    ''' </summary>
    Public Function ListShops(LV As ListView) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListShops",,,, )
        If Not IsConnected Then Return 0

        Try
            If Not LV Is Nothing Then
                ' Hidden while being refilled and shown again when the call ends.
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
                LV.Columns.Add(PublicVariables.EpCom.MUI.UiText(1235), 100)
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet()

            EpCom_OleDBCommand.CommandText = "SELECT * FROM Shops ORDER BY Name"
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Shops")

            For Each row As DataRow In EpCom_DataSet.Tables(0).Rows
                If Not LV Is Nothing Then
                    ' The item text is the trimmed name, the item Tag holds the raw ID and the
                    ' first subitem's Tag a prefixed form, for example ID 7 gives SHO<7>. A DBNull
                    ' Name throws here.
                    With LV.Items.Add(Trim(CStr(row.Item("Name"))))
                        .Tag = row.Item("ID")
                        .SubItems(0).Tag = "SHO<" & row.Item("ID").ToString & ">"
                    End With
                End If
            Next

            ' Also set in Finally, which is what shows the list again after an exception.
            If Not LV Is Nothing Then LV.Visible = True
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "ListShops", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        Finally
            If Not LV Is Nothing Then LV.Visible = True
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Fills LV with sections ordered by SectionNumber, in four columns: number, name, address and
    ''' port. DepartmentID 0 lists every section; any other value is compared with the ShopID
    ''' column. With LV Nothing only the query runs.
    ''' </summary>
    Public Function ListSections(LV As ListView, DepartmentID As Long) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListSections",,,, )
        If Not IsConnected Then Return 0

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
                LV.Columns.Add(PublicVariables.EpCom.MUI.UiText(1224), 60)
                LV.Columns.Add(PublicVariables.EpCom.MUI.UiText(1226), 200)
                LV.Columns.Add(PublicVariables.EpCom.MUI.UiText(1228), 100)
                LV.Columns.Add(PublicVariables.EpCom.MUI.UiText(1229), 40)
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet()
            If DepartmentID = 0 Then
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Sections ORDER BY SectionNumber"
            Else
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Sections WHERE ShopID = " & DepartmentID.ToString & " ORDER BY SectionNumber"
            End If
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Sections")

            For Each row As DataRow In EpCom_DataSet.Tables(0).Rows
                If Not LV Is Nothing Then
                    ' SectionNumber goes through ToString, so a DBNull number shows as an empty
                    ' cell instead of throwing like the CStr columns.
                    With LV.Items.Add(row.Item("SectionNumber").ToString)
                        .SubItems.Add(Trim(CStr(row.Item("Name"))))
                        ' Trim(CStr(...)) throws on a DBNull Adress or Port, ending the list part way.
                        .SubItems.Add(Trim(CStr(row.Item("Adress"))))
                        .SubItems.Add(Trim(CStr(row.Item("Port"))))
                        .Tag = row.Item("ID")
                        ' Same tag scheme as ListShops with another prefix, for example section ID
                        ' 12 gives SEC<12>.
                        .SubItems(0).Tag = "SEC<" & row.Item("ID").ToString & ">"
                    End With
                End If
            Next

            If Not LV Is Nothing Then LV.Visible = True
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "ListSections", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        Finally
            If Not LV Is Nothing Then LV.Visible = True
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Copies Name, SectionNumber, Adress and Port of the section with Section.Id into Section,
    ''' trimming the text fields. When no row has that ID the object stays unchanged and 0 is still
    ''' returned, and no OK flag is set either way.
    ''' </summary>
    Public Function GetSection(Section As cSection) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetSection",,,, )
        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet()
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Sections WHERE ID = " & Section.Id
            EpCom_OleDBCommand.CommandType = System.Data.CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Sections")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                With EpCom_DataSet.Tables(0).Rows(0)
                    Section.Name = Trim(CStr(.Item("Name")))
                    Section.Number = CLng(.Item("SectionNumber"))
                    Section.IP = Trim(CStr(.Item("Adress")))
                    ' Port is kept as trimmed text, as in ListSections.
                    Section.Port = Trim(CStr(.Item("Port")))
                End With
            End If
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetSection", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message)
            Return -1
        End Try
        Return 0
    End Function

#End Region

#Region "Alarms"

#End Region

End Class
