' Runs text SQL commands over the class's shared OleDb connection. The commands clear or toggle
' the Selected and Modified flags of articles, customers, scales and traceability records, release
' the article PLUs assigned to a scale, move a direct key between articles, and load text-block
' rows into article and scale objects. Every method rebuilds the shared EpCom_OleDBCommand field
' before use, so calls on the same instance must not overlap. Each method checks IsConnected first
' and returns without touching the database when there is no connection. Any exception sets the
' shared mOk flag to False, is written through iLog.SaveErrLog and turns into a return value of
' -1.
Imports System.Data
Imports System.Data.OleDb

Partial Public Class cDatabase

    ''' <summary>
    ''' Releases the PLU numbers of the selected articles listed for the given scale in ScalesPLU
    ''' and clears their selection, returning 0 on success or -1 on error.
    ''' </summary>
    Public Function BatchDeleteArticlePLU(BatchOperation As BatchOperation) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "BatchDeleteArticlePLU", "", "", "", Nothing)
        ' With no connection the function exits before any SQL, so the Int64 result keeps its
        ' default of 0.
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Before the PLU is wiped, selected articles on this scale whose Code is still 0 take
            ' their PLU as Code, and articles that already have a Code keep it. For example, a
            ' selected article with Code 0 and PLU 17 ends with Code 17, while one with Code 9 and
            ' PLU 17 keeps Code 9.
            EpCom_OleDBCommand.CommandText = "Update Articles  Set Code = PLU  WHERE Selected = True AND Code = 0 AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " & BatchOperation.ScaleId.ToString & ")"
            EpCom_OleDBCommand.ExecuteNonQuery()


            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' This must run second because it sets PLU to 0 and Selected to False; run first, it
            ' would leave the Code copy above matching no rows. Continuing the example, both
            ' articles end with PLU 0 and Selected False.
            EpCom_OleDBCommand.CommandText = "Update Articles  Set PLU = 0,  Selected = False  WHERE Selected = True AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " & BatchOperation.ScaleId.ToString & ")"
            EpCom_OleDBCommand.ExecuteNonQuery()

            BatchDeleteArticlePLU = 0

        Catch ex As Exception
            mOk = False
            ' The two updates run as separate statements, so an error in the second one leaves the
            ' Code values written by the first in place.
            iLog.SaveErrLog("cData.vb", "BatchDeleteArticlePLU", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Gives direct key KeyNumber to the article whose ID is PluID. It first takes that key away
    ''' from any article linked to ScaleID, so one article of the scale holds the key at a time.
    ''' </summary>
    Public Function UpdateDirectKeys(KeyNumber As Int64, PluID As Int64, ScaleID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateDirectKeys", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Clears the key from every article on the scale that currently holds it, including
            ' PluID itself if it already had it, and the next statement gives it back. For
            ' example, with key 5 held by article 12 on scale 3, calling with key 5, article 40
            ' and scale 3 sets article 12 to KeyNumber 0 here.
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET KeyNumber = 0  WHERE KeyNumber = " + KeyNumber.ToString + " AND ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " + ScaleID.ToString + ")"
            EpCom_OleDBCommand.ExecuteNonQuery()

            ' The same command object is reused with new text. This update is keyed only by
            ' article ID, not by scale, so in the example article 40 now holds key 5 whatever
            ' scales it is linked to.
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET KeyNumber = " + KeyNumber.ToString + "  WHERE Id = " + PluID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            UpdateDirectKeys = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "UpdateDirectKeys", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Clears the Modified flag on every article of the given shop in one statement. Rows of other
    ''' shops are untouched, and a shop with no articles updates nothing and still returns 0.
    ''' </summary>
    Public Function ResetModifiedArticles(ShopID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ResetModifiedArticles", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Modified =  False  WHERE ShopID = " & ShopID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ResetModifiedArticles = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "ResetModifiedArticles", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Clears the Selected flag on all articles of the given shop; SelectArticle sets the same
    ''' column for one article at a time.
    ''' </summary>
    Public Function ResetSelectedArticles(ShopID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ResetSelectedArticles", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Selected =  False  WHERE ShopID = " & ShopID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ResetSelectedArticles = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "ResetSelectedArticles", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Customer counterpart of ResetModifiedArticles, clearing Modified for all customers with the
    ''' given ShopID.
    ''' </summary>
    Public Function ResetModifiedCustomers(ShopID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ResetModifiedCustomers", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Customers SET Modified =  False  WHERE ShopID = " & ShopID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ResetModifiedCustomers = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "ResetModifiedCustomers", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Clears Selected for all customers of the shop, matching rows by ShopID only.
    ''' </summary>
    Public Function ResetSelectedCustomers(ShopID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ResetSelectedCustomers", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Customers SET Selected =  False  WHERE ShopID = " & ShopID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ResetSelectedCustomers = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "ResetSelectedCustomers", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Clears Selected on the traceability records linked to the scale through ScalesTraceability,
    ''' while records not linked to this scale keep their flag.
    ''' </summary>
    Public Function ResetSelectedTraceability(ScaleID As Int64) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ResetSelectedTraceability", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The flag lives on the Traceability row itself, so a record linked to two scales is
            ' cleared for both when either scale is reset.
            EpCom_OleDBCommand.CommandText = "UPDATE Traceability SET Selected =  False  WHERE ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString & ")"
            EpCom_OleDBCommand.ExecuteNonQuery()
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "ResetSelectedTraceability", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sets the Selected column of one article row to SelectedState and mirrors the outcome on
    ''' Article.OK: True after the update, False when it throws.
    ''' </summary>
    Public Function SelectArticle(ByVal Article As cArticle, ByVal SelectedState As Boolean) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "SelectArticle", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Concatenating the Boolean yields the text True or False as the SQL literal. For
            ' example, SelectedState False and Id 8 give "... SET Selected = False WHERE Id = 8".
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Selected = " & SelectedState & "  WHERE Id = " & Article.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            Article.OK = True
            SelectArticle = 0

        Catch ex As Exception
            Article.OK = False
            mOk = False
            iLog.SaveErrLog("cData.vb", "SelectArticle", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Traceability version of SelectArticle: updates one row's Selected column by Id and reports
    ''' the outcome on Traceability.OK.
    ''' </summary>
    Public Function SelectTraceability(ByVal Traceability As Traceability, ByVal SelectedState As Boolean) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "SelectTraceability", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Traceability SET Selected = " & SelectedState & "  WHERE Id = " & Traceability.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            Traceability.OK = True

        Catch ex As Exception
            Traceability.OK = False
            mOk = False
            iLog.SaveErrLog("cData.vb", "SelectTraceability", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Scale version of SelectArticle, writing Selected for one Scales row and setting Scale.OK
    ''' from the outcome.
    ''' </summary>
    Public Function SelectScale(ByVal Scale As cScale, ByVal SelectedState As Boolean) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "SelectScale", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Scales SET Selected = " & SelectedState & "  WHERE Id = " & Scale.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            Scale.OK = True
            SelectScale = 0
        Catch ex As Exception
            Scale.OK = False
            mOk = False
            iLog.SaveErrLog("cData.vb", "SelectScale", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Reloads the article's text blocks from ArticleTextBlocks in OrderIndex order, replacing
    ''' whatever blocks the article held before.
    ''' </summary>
    Public Function FillArticleTextBlocks(ByRef Article As cArticle) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "FillArticleTextBlocks", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            ' OK is cleared first, so if the query or any row conversion throws, the article stays
            ' flagged as not loaded. It becomes True only after every row has been added.
            Article.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ArticleTextBlocks  WHERE ArticleID = " + Article.Id.ToString + " ORDER BY OrderIndex"
            ' A fresh DataSet on each call means Tables(0) below is the table this Fill creates,
            ' not one left from an earlier query through the shared adapter.
            EpCom_DataSet = New DataSet
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ArticleTextBlocks")
            ' Clearing before the loop stops a reload from appending duplicates. With no matching
            ' rows the article ends with an empty list and OK True.
            Article.TextBlocks_Dallaza.Clear()
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                For Each EpCom_DataRow As DataRow In EpCom_DataSet.Tables(0).Rows
                    Dim AritcleTextBlock_Dallaza As New TextBlock_Dallaza
                    AritcleTextBlock_Dallaza.Id = CType(EpCom_DataRow.Item("ID"), Long)
                    ' A null BlockContent or OrderIndex leaves that property at the value a new
                    ' TextBlock_Dallaza already has.
                    If Not IsDBNull(EpCom_DataRow.Item("BlockContent")) Then AritcleTextBlock_Dallaza.Content = CType(EpCom_DataRow.Item("BlockContent"), String)
                    If Not IsDBNull(EpCom_DataRow.Item("OrderIndex")) Then AritcleTextBlock_Dallaza.Index = CType(EpCom_DataRow.Item("OrderIndex"), Integer)
                    ' Rows arrive sorted by OrderIndex, so blocks are added to the article in that
                    ' order.
                    Article.Add_TextBlocks_Dallaza(AritcleTextBlock_Dallaza)
                Next
            End If
            Article.OK = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "FillArticleTextBlocks", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Loads the scale-level text blocks in OrderIndex order, together with their printer layout
    ''' settings. These are the ArticleTextBlocks rows for this scale whose ArticleID is null.
    ''' </summary>
    Public Function FillScaleTextBlocks(ByRef Scale As cScale) As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "FillScaleTextBlocks", "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try
            ' As in FillArticleTextBlocks, OK stays False unless every row loads without an
            ' exception.
            Scale.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' ISNULL(ArticleID) keeps the blocks that belong to the scale itself and leaves out
            ' rows tied to an article.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ArticleTextBlocks  WHERE ScaleID = " + Scale.Id.ToString + " AND  ISNULL( ArticleID)  ORDER BY OrderIndex"
            EpCom_DataSet = New DataSet
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ArticleTextBlocks")
            ' Clearing first makes a repeated load replace the list rather than append to it.
            Scale.TextBlocks_Dallaza.Clear()
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                For Each EpCom_DataRow As DataRow In EpCom_DataSet.Tables(0).Rows
                    Dim ScaleTextBlock_Dallaza As New TextBlock_Dallaza
                    ScaleTextBlock_Dallaza.Id = CType(EpCom_DataRow.Item("ID"), Long)
                    If Not IsDBNull(EpCom_DataRow.Item("Name")) Then ScaleTextBlock_Dallaza.Name = CType(EpCom_DataRow.Item("Name"), String)
                    If Not IsDBNull(EpCom_DataRow.Item("FontName")) Then ScaleTextBlock_Dallaza.FontName = CType(EpCom_DataRow.Item("FontName"), String)
                    If Not IsDBNull(EpCom_DataRow.Item("OrderIndex")) Then ScaleTextBlock_Dallaza.Index = CType(EpCom_DataRow.Item("OrderIndex"), Integer)
                    If Not IsDBNull(EpCom_DataRow.Item("PrnLineLength")) Then ScaleTextBlock_Dallaza.Printer_LineLength = CType(EpCom_DataRow.Item("PrnLineLength"), Integer)
                    If Not IsDBNull(EpCom_DataRow.Item("PrnLinesCount")) Then ScaleTextBlock_Dallaza.Printer_LinesCount = CType(EpCom_DataRow.Item("PrnLinesCount"), Integer)
                    If Not IsDBNull(EpCom_DataRow.Item("Xpos")) Then ScaleTextBlock_Dallaza.Xpos = CType(EpCom_DataRow.Item("Xpos"), Integer)
                    If Not IsDBNull(EpCom_DataRow.Item("YposStart")) Then ScaleTextBlock_Dallaza.YposStart = CType(EpCom_DataRow.Item("YposStart"), Integer)
                    If Not IsDBNull(EpCom_DataRow.Item("LinesSpacing")) Then ScaleTextBlock_Dallaza.LinesSpacing = CType(EpCom_DataRow.Item("LinesSpacing"), Integer)
                    ' One FonSize column feeds both coordinates, so the factor always has equal X
                    ' and Y: FonSize 2 gives Point(2, 2).
                    If Not IsDBNull(EpCom_DataRow.Item("FonSize")) Then ScaleTextBlock_Dallaza.FontSizeFactor = New Point(CType(EpCom_DataRow.Item("FonSize"), Integer), CType(EpCom_DataRow.Item("FonSize"), Integer))
                    ' These two columns are assigned as Object values, and Visual Basic converts
                    ' them implicitly to the types the properties declare.
                    If Not IsDBNull(EpCom_DataRow.Item("RotateTsc90Deg")) Then ScaleTextBlock_Dallaza.RotateTsc90Deg = EpCom_DataRow.Item("RotateTsc90Deg")
                    If Not IsDBNull(EpCom_DataRow.Item("PrinterLabelHeight")) Then ScaleTextBlock_Dallaza.PrinterLabelHeight = EpCom_DataRow.Item("PrinterLabelHeight")
                    Scale.Add_TextBlocks_Dallaza(ScaleTextBlock_Dallaza)
                Next
            End If
            ' Reached only when every row has converted, so a scale with no scale-level blocks
            ' also ends with OK True and an empty list.
            Scale.OK = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "FillScaleTextBlocks", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function
End Class
