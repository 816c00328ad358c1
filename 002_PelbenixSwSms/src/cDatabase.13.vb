' Stores links and Dallaza text blocks through the shared OleDb connection. The link methods are
' upserts on one id: a COUNT query picks an INSERT when no row exists, and otherwise an UPDATE of
' every row with that id. The text-block methods share one table, ArticleTextBlocks. In it, rows
' with a null ArticleId are a scale's block layout and rows with an ArticleId hold one article's
' block contents. LinkScaleTextBlocks writes the layout and gives new blocks their Ids.
' ReAllocateTextBlocksDallaza clears and rebuilds the article rows of one scale by calling
' LinkArticleTextBlocks for each article. Every method rebuilds the class-wide EpCom_OleDBCommand
' before each statement, returns 0 at once when IsConnected is False, and on an exception logs it,
' clears mOk and returns -1.
Imports System.Drawing.Imaging


Partial Public Class cDatabase

#Region "functions & sub"


#End Region

#Region "Tares"


    ''' <summary>
    ''' ScalesVATs is keyed on VATId alone. If no row has this VAT, one row with shop, scale and VAT
    ''' is inserted. Otherwise every row for the VAT is moved to ScaleID, and its stored ShopID is
    ''' kept. The result is 0 both when not connected and on success, and -1 after a logged failure.
    ''' </summary>
    Public Function LinkVATToScale(ByVal ShopId As Long, ByVal VATsId As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkVATToScale")
        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesVATs " & _
                                             " WHERE VATId = " & VATsId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                ' A new command object is built for each statement, so nothing from the COUNT
                ' query carries over into the write.
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = _
                        "INSERT INTO ScalesVATs (ShopID, ScaleID, VATId ) " & _
                        "VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & VATsId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesVATs SET " & _
                        " ScaleID =  " & ScaleID.ToString & _
                        " WHERE VATId = " & VATsId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' mOk is class-wide state that any failure clears; nothing in these methods sets it
            ' back to True.
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "LinkVATToScale", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            Return -1
        Finally
            ' Return -1 in the Catch has already stored -1 as the function result, so this leaves
            ' it alone. On success the result is still its default and becomes 0. The early Return
            ' 0 lies outside the Try and never reaches this Finally.
            If LinkVATToScale <> -1 Then LinkVATToScale = 0
        End Try
    End Function
    ''' <summary>
    ''' This is the same upsert as LinkVATToScale, on ScalesTares and keyed on TareId alone. Calling
    ''' it again with another scale moves the tare to that scale and adds no second link.
    ''' </summary>
    Public Function LinkTareToScale(ByVal ShopId As Long, ByVal TareId As Long, ByVal ScaleID As Long) As Long

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkTareToScale")
        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesTares " & _
                                             " WHERE TareId = " & TareId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = _
                        "INSERT INTO ScalesTares (ShopID, ScaleID, TareId ) " & _
                        "VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & TareId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesTares SET " & _
                        " ScaleID =  " & ScaleID.ToString & _
                        " WHERE TareId = " & TareId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch ex As Exception
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cDatabase.vb", "LinkTareToScale", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)
            ex2 = Nothing
            Return -1
        Finally
            If LinkTareToScale <> -1 Then LinkTareToScale = 0
        End Try
    End Function
    ''' <summary>
    ''' This is the same upsert again, on SectionsTares. The section link of a tare is kept apart
    ''' from its scale link in ScalesTares, so setting one does not change the other.
    ''' </summary>
    Public Function LinkTareToSection(ByVal ShopId As Long, ByVal TareId As Long, ByVal SectionID As Long) As Long

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkTareToSection")

        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM SectionsTares " & _
                                             " WHERE TareId = " & TareId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = _
                        "INSERT INTO SectionsTares (ShopID, SectionID, TareId ) " & _
                        "VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & TareId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsTares SET " & _
                        " SectionID =  " & SectionID.ToString & _
                        " WHERE TareId = " & TareId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch ex As Exception
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cDatabase.vb", "LinkTareToSection", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)
            ex2 = Nothing
            Return -1
        Finally
            If LinkTareToSection <> -1 Then LinkTareToSection = 0
        End Try
    End Function


#End Region
#Region "Dallaza TextBlocks"

    ''' <summary>
    ''' Rebuilds every article text block of one DallazaArgeo scale. Other scale types return 0 without
    ''' touching the database.
    ''' </summary>
    Public Function ReAllocateTextBlocksDallaza(ByRef Scale As cScale) As Long
        ' ss is declared outside the article loop. When Split throws, ss still holds the previous
        ' article's pieces, or Nothing for the first article, in which case every ss(i) throws and
        ' is swallowed.
        Dim ss() As String
        Dim i As Integer

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ReAllocateTextBlocksDallaza")
        If Not IsConnected Then Return 0

        Try
            If Scale.Type = cScale.ScaleType.DallazaArgeo Then

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Only per-article rows of this scale are removed; ArticleID > 0 excludes the
                ' null-ArticleId layout rows. LinkArticleTextBlocks counts rows by ArticleId
                ' across all scales, so an article that still has rows on another scale takes its
                ' update path instead of a fresh insert.
                EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & _
                        " WHERE ScaleId = " & Scale.Id.ToString & _
                        " AND ArticleID > 0 "
                EpCom_OleDBCommand.ExecuteNonQuery()

                Dim ds_Articles As New DataSet

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Only articles linked to this scale through ScalesPLU are loaded, and they are
                ' processed in PLU order.
                EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN " & _
                                                "(SELECT ArticleId FROM ScalesPLU WHERE ScaleId = " & Scale.Id.ToString & ") " & _
                                                " ORDER BY Articles.PLU"

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                ' The DataSet is new, so the "Articles" table that Fill adds is Tables(0).
                EpCom_OleDBDAdapter.Fill(ds_Articles, "Articles")
                If ds_Articles.Tables(0).Rows.Count > 0 Then
                    For Each oData As DataRow In ds_Articles.Tables(0).Rows
                        Dim nArticle As New cArticle
                        nArticle.Id = oData("Id")
                        nArticle.Scale.Id = Scale.Id
                        ' Null columns leave the defaults of the new cArticle in place.
                        If Not IsDBNull(oData("UseContText")) Then nArticle.UseLongText = oData("UseContText")
                        If Not IsDBNull(oData("ContinuousText")) Then nArticle.LongText = oData("ContinuousText")
                        ' An article that does not use long text, or a scale with no blocks, still
                        ' reaches LinkArticleTextBlocks, carrying whatever block list a new
                        ' cArticle starts with.
                        If Scale.TextBlocks_Dallaza.Count > 0 Then
                            If nArticle.UseLongText Then
                                nArticle.TextBlocks_Dallaza.Clear()
                                i = 0
                                Try
                                    ' Pieces split on "^" go to the scale's blocks by position.
                                    ' For example, "Beef^Origin^Keep cool" with four blocks fills
                                    ' blocks 0 to 2. For the fourth block ss(3) is out of range,
                                    ' the exception is swallowed, and that block keeps the Content
                                    ' it already had. Pieces beyond the number of blocks are
                                    ' ignored.
                                    ss = nArticle.LongText.Split("^")
                                Catch ex As Exception

                                End Try
                                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Scale.TextBlocks_Dallaza
                                    Try
                                        oTextBlock_Dallaza.Content = ss(i)
                                    Catch ex As Exception

                                    End Try
                                    nArticle.TextBlocks_Dallaza.Add(oTextBlock_Dallaza)
                                    i += 1
                                Next
                            End If
                        End If

                        ' Failures inside LinkArticleTextBlocks are logged there and return -1,
                        ' which is not checked here, so the loop goes on with the next article.
                        LinkArticleTextBlocks(nArticle)
                    Next

                End If
            End If

        Catch ex As Exception
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "ReAllocateTextBlocksDallaza", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            ' On success nothing assigns the result, so it returns the default 0, and the empty
            ' Finally changes nothing.
            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Writes an article's block list to ArticleTextBlocks. If no row exists for the ArticleId on
    ''' any scale, every block is inserted. Otherwise the rows are reconciled: rows not in the list
    ''' are deleted, blocks with Id 0 are inserted and blocks with Id &gt; 0 are rewritten. Ids of
    ''' inserted rows are not read back, so those blocks keep Id 0 after the call. The result is 0
    ''' on success or when not connected, and -1 after a logged failure.
    ''' </summary>
    Public Function LinkArticleTextBlocks(ByRef Article As cArticle) As Long

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkArticleTextBlocks")

        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ArticleTextBlocks " & _
                                             " WHERE ArticleId = " & Article.Id.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                    ' The Article.Id check sits inside the loop. With an Id of 0 or less nothing
                    ' is inserted, and the call still returns 0.
                    If Article.Id > 0 Then
                        ' The one command is reused for every block, and OleDb binds "?"
                        ' placeholders by position rather than by the "@BlockContent" name.
                        ' Clearing keeps only this block's value bound.
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText =
                                "INSERT INTO ArticleTextBlocks (ScaleID, ArticleID, BlockContent, OrderIndex ) " & _
                                "VALUES (" & Article.Scale.Id.ToString & ", " & Article.Id.ToString & ", " & _
                                "?, " & _
                                oTextBlock_Dallaza.Index.ToString & " )"
                        ' A block whose Content is Nothing is stored as an empty string.
                        EpCom_OleDBCommand.Parameters.AddWithValue("@BlockContent", If(oTextBlock_Dallaza.Content, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    End If
                Next
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' For example, blocks with Ids 5, 0 and 9 give "5,9,", which the trim below turns
                ' into "5,9".
                Dim sIDs As String = ""
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                    If oTextBlock_Dallaza.Id > 0 Then
                        sIDs += oTextBlock_Dallaza.Id.ToString & ","
                    End If
                Next
                ' A non-empty list always ends in a digit and a comma, so Length > 1 holds
                ' whenever there is a comma to trim.
                If sIDs.Length > 1 Then
                    sIDs = sIDs.Substring(0, sIDs.Length - 1)
                End If
                ' When no block has an Id yet, nothing is deleted here, so the article's old rows
                ' remain beside the rows inserted below.
                If sIDs.Length > 0 Then
                    EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & _
                                "WHERE ID NOT IN (" & sIDs & ")  AND ArticleId = " & Article.Id.ToString
                    EpCom_OleDBCommand.ExecuteNonQuery()
                End If
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                    ' Blocks with a negative Id are neither inserted nor updated. Blocks inserted
                    ' here keep Id 0, so the update loop below skips them.
                    If oTextBlock_Dallaza.Id = 0 Then
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText =
                                "INSERT INTO ArticleTextBlocks (ScaleID, ArticleID, BlockContent, OrderIndex ) " & _
                                "VALUES (" & Article.Scale.Id.ToString & ", " & Article.Id.ToString & ", " & _
                                "?, " & _
                                oTextBlock_Dallaza.Index.ToString & " )"
                        EpCom_OleDBCommand.Parameters.AddWithValue("@BlockContent", If(oTextBlock_Dallaza.Content, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    End If
                Next
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                    If oTextBlock_Dallaza.Id > 0 Then
                        EpCom_OleDBCommand.Parameters.Clear()
                        ' The update also rewrites ArticleID, so a row named by a block's Id is
                        ' attached to this article whatever article it had before.
                        EpCom_OleDBCommand.CommandText =
                                "UPDATE ArticleTextBlocks SET " & _
                                "ArticleID = " & Article.Id.ToString & ", " & _
                                "BlockContent = ?, " & _
                                "OrderIndex = " & oTextBlock_Dallaza.Index.ToString & " WHERE ID = " & oTextBlock_Dallaza.Id.ToString
                        EpCom_OleDBCommand.Parameters.AddWithValue("@BlockContent", If(oTextBlock_Dallaza.Content, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    End If
                Next
            End If

        Catch ex As Exception
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "LinkArticleTextBlocks", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            Return -1
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Saves a scale's block layout as rows with ScaleID, Name and OrderIndex and no ArticleId. The
    ''' COUNT covers every row of the scale, article rows included, so the first-time path runs only
    ''' when the scale has no rows at all. Each new row's Id is written back to its block object,
    ''' which later calls such as UpdateScaleTextBlock need in order to find the row. The result is
    ''' 0 on success or when not connected, and -1 on failure.
    ''' </summary>
    Public Function LinkScaleTextBlocks(ByRef Scale As cScale) As Long

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkScaleTextBlocks")

        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ArticleTextBlocks " & _
                                             " WHERE ScaleId = " & Scale.Id.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Scale.TextBlocks_Dallaza
                    ' The Scale.Id check sits inside the loop. With an Id of 0 or less nothing is
                    ' inserted.
                    If Scale.Id > 0 Then
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText =
                                "INSERT INTO ArticleTextBlocks (ScaleID, Name, OrderIndex ) " & _
                                "VALUES (" & Scale.Id.ToString & ", " & _
                                "?, " & _
                                oTextBlock_Dallaza.Index.ToString & " )"
                        ' Both insert paths store the block's Content in the Name column, while
                        ' the update loop further down writes the block's Name.
                        EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(oTextBlock_Dallaza.Content, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                        EpCom_OleDBCommand.Parameters.Clear()
                        ' The new row's Id is taken as the highest ID of this scale, which counts
                        ' on the row just inserted having it. ExecuteScalar returns an Object that
                        ' is converted when assigned.
                        EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM ArticleTextBlocks WHERE ScaleID = " & Scale.Id.ToString
                        oTextBlock_Dallaza.Id = EpCom_OleDBCommand.ExecuteScalar
                    End If
                Next
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                Dim sIDs As String = ""
                Dim sOrderIds As String = ""
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Scale.TextBlocks_Dallaza
                    If oTextBlock_Dallaza.Id > 0 Then
                        sIDs += oTextBlock_Dallaza.Id.ToString & ","
                    End If
                    ' The OrderIndex list holds every position the scale keeps, new blocks included.
                    sOrderIds += oTextBlock_Dallaza.Index.ToString & ","
                Next
                ' For example, blocks with (Id, Index) of (10,1), (0,2) and (12,3) give sIDs
                ' "10,12" and sOrderIds "1,2,3".
                If sIDs.Length > 1 Then
                    sIDs = sIDs.Substring(0, sIDs.Length - 1)
                End If
                If sOrderIds.Length > 1 Then
                    sOrderIds = sOrderIds.Substring(0, sOrderIds.Length - 1)
                End If
                If sIDs.Length > 0 Then
                    ' IsNull with one argument is the Jet/Access null test, so only layout rows
                    ' outside the kept Ids go here. Article rows are left for the OrderIndex
                    ' delete at the end.
                    EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & _
                                "WHERE ID NOT IN (" & sIDs & ")  AND ScaleId = " & Scale.Id.ToString & " AND IsNull(ArticleId)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Else
                    ' With no Ids and an empty block list, every row of the scale is deleted,
                    ' article rows included. With no Ids but some blocks, nothing is deleted here,
                    ' every block is inserted fresh, and only the final OrderIndex delete prunes
                    ' old rows.
                    If Scale.TextBlocks_Dallaza.Count = 0 Then
                        EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & _
                                    "WHERE ScaleId = " & Scale.Id.ToString
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    End If
                End If
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Scale.TextBlocks_Dallaza
                    If oTextBlock_Dallaza.Id = 0 Then
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText =
                                "INSERT INTO ArticleTextBlocks (ScaleID, Name, OrderIndex ) " & _
                                "VALUES (" & Scale.Id.ToString & ", " & _
                                "?, " & _
                                oTextBlock_Dallaza.Index.ToString & " )"
                        EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(oTextBlock_Dallaza.Content, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM ArticleTextBlocks WHERE ScaleID = " & Scale.Id.ToString
                        oTextBlock_Dallaza.Id = EpCom_OleDBCommand.ExecuteScalar
                        ' DontUpdate_New marks a block inserted in this call so that the update
                        ' loop below skips it.
                        oTextBlock_Dallaza.DontUpdate_New = True
                    End If
                Next
                For Each oTextBlock_Dallaza As TextBlock_Dallaza In Scale.TextBlocks_Dallaza
                    ' Blocks that had an Id before this call are rewritten with Name and
                    ' OrderIndex. The Else clears DontUpdate_New on every other block, so the flag
                    ' lasts only for this call.
                    If oTextBlock_Dallaza.Id > 0 And Not oTextBlock_Dallaza.DontUpdate_New Then
                        EpCom_OleDBCommand.Parameters.Clear()
                        EpCom_OleDBCommand.CommandText =
                                "UPDATE ArticleTextBlocks SET " & _
                                "ScaleID = " & Scale.Id.ToString & ", " & _
                                "Name = ?, " & _
                                "OrderIndex = " & oTextBlock_Dallaza.Index.ToString & " WHERE ID = " & oTextBlock_Dallaza.Id.ToString
                        EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(oTextBlock_Dallaza.Name, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    Else
                        oTextBlock_Dallaza.DontUpdate_New = False
                    End If
                Next
                If sOrderIds.Length > 0 Then
                    ' Any row of the scale whose OrderIndex is not a kept position is dropped,
                    ' article rows included; it runs after the blocks got their positions above,
                    ' so a block behind a removed one stays.
                    EpCom_OleDBCommand.Parameters.Clear()
                    ' In the example above, rows at positions 1 to 3 stay, and a row left at
                    ' position 4 by a block taken off the scale is deleted, whether it is a layout
                    ' row or an article row.
                    EpCom_OleDBCommand.CommandText = "DELETE FROM ArticleTextBlocks " & _
                                "WHERE ScaleID = " & Scale.Id.ToString & "  AND OrderIndex NOT IN (" & sOrderIds & ") "
                    EpCom_OleDBCommand.ExecuteNonQuery()
                End If
            End If

        Catch ex As Exception
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "LinkScaleTextBlocks", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Writes a block's printer layout and font settings to its row, found by Id; ScaleID,
    ''' ArticleID and OrderIndex stay untouched. TextBlock.OK is False before the write and becomes
    ''' True only after ExecuteNonQuery returns. When not connected it keeps its old value. Only the
    ''' X part of FontSizeFactor is stored, in the FonSize column.
    ''' </summary>
    Public Function UpdateScaleTextBlock(ByRef TextBlock As TextBlock_Dallaza) As Long

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateScaleTextBlock")

        If Not IsConnected Then Return 0

        Try
            TextBlock.OK = False
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText =
                    "UPDATE ArticleTextBlocks SET " &
                    "Name = ?, " &
                    "FontName = ?, " &
                    "PrnLineLength = " & TextBlock.Printer_LineLength.ToString & ", " &
                    "PrnLinesCount = " & TextBlock.Printer_LinesCount.ToString & ", " &
                    "Xpos = " & TextBlock.Xpos.ToString & ", " &
                    "YposStart = " & TextBlock.YposStart.ToString & ", " &
                    "LinesSpacing = " & TextBlock.LinesSpacing.ToString & ", " &
                    "FonSize = " & TextBlock.FontSizeFactor.X.ToString & ", " &
                    "RotateTsc90Deg = " & TextBlock.RotateTsc90Deg.ToString & ", " &
                    "PrinterLabelHeight = " & TextBlock.PrinterLabelHeight.ToString &
                    " WHERE ID = " & TextBlock.Id.ToString
            ' The parameters follow the order of the two "?" placeholders, Name then FontName.
            ' Positional binding means swapping these two lines swaps the stored columns.
            EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(TextBlock.Name, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@FontName", If(TextBlock.FontName, ""))
            ' If no row has this Id, the UPDATE changes nothing, raises no error, and still counts
            ' as success with OK True.
            EpCom_OleDBCommand.ExecuteNonQuery()
            TextBlock.OK = True
        Catch ex As Exception
            TextBlock.OK = False
            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "UpdateScaleTextBlock", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            Return -1
        Finally

        End Try

    End Function


#End Region

#Region "Articles PLU"


    ''' <summary>
    ''' This is the same upsert on FamiliesPLU, keyed on ArticleId alone, so an article ends up in
    ''' the given family only. Its error log entries are written under the name
    ''' "LinkArticleToScale".
    ''' </summary>
    Public Function LinkArticleToFamily(ByVal ShopId As Long, ByVal ArticleId As Long, ByVal FamilyID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkArticleToFamily")

        If Not IsConnected Then Return 0

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM FamiliesPLU " & _
                                             " WHERE ArticleId = " & ArticleId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = _
                        "INSERT INTO FamiliesPLU (ShopID, FamilyID, ArticleId ) " & _
                        "VALUES (" & ShopId.ToString & ", " & FamilyID.ToString & ", " & ArticleId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE FamiliesPLU SET " & _
                        " FamilyID =  " & FamilyID.ToString & _
                        " WHERE ArticleId = " & ArticleId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If
        Catch ex As Exception

            mOk = False
            Dim ex2 As System.Exception
            ex2 = ex
            iLog.SaveErrLog("cData.vb", "LinkArticleToScale", My.Computer.Name, AppUser.Name, 0, 0, ex2.Source, ex2.Message)

            ex2 = Nothing
            Return -1
        Finally
            ' As in the other link methods, this keeps -1 from the Catch and turns a successful
            ' run's default result into 0.
            If LinkArticleToFamily <> -1 Then LinkArticleToFamily = 0
        End Try
    End Function


#End Region

End Class
