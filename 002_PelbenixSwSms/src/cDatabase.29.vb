' Loads article, ingredient and per-scale data from an OLE DB database into list views, DataSets
' and scale objects. Each method builds a SQL SELECT string, points a new EpCom_OleDBCommand at
' the class connection and fills through the shared EpCom_OleDBDAdapter, so overlapping calls on
' one instance would overwrite each other's command. The listing methods store their result in the
' shared EpCom_DataSet and then hand off to ListArticles or ListIngredients. GetAllScalesPLUs
' builds cArticle objects and calls GetArticleIngredients for each one. Success yields 0, in some
' methods through the Long default rather than an explicit assignment, while an exception is
' logged, clears mOk and returns -1; the OK flags on scales and articles mirror the same outcome.
Imports System.Data.OleDb
Imports ADOX
Imports Pelbenix.Sw.Sms.PublicVariables

Partial Public Class cDatabase

    ''' <summary>
    ''' Shows the articles of one family in LV, or every article when FamilyID is 0. Family
    ''' membership comes from the FamiliesPLU link table, and rows are sorted by PLU.
    ''' </summary>
    Public Function ListArticles_Family(ByVal LV As ListView, ByVal FamilyID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListArticles_Family", "", "", "", Nothing)

        ' Without a connection the method returns Nothing, which becomes 0 for a Long return type,
        ' and LV is left untouched.
        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                ' A new command and a new DataSet replace the shared ones on each call, so the
                ' rows of an earlier listing are dropped before this query runs.
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' 0 acts as no filter. For example, FamilyID 7 puts "FamilyID = 7" into the
                ' subquery, while 0 skips the FamiliesPLU lookup entirely.
                If FamilyID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles ORDER BY PLU"
                
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN ( SELECT ArticleID FROM FamiliesPLU WHERE FamilyID = " + FamilyID.ToString + " ) ORDER BY PLU"
                End If

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                ' The shared adapter is reused and only its SelectCommand is swapped; Fill creates
                ' the "Articles" table inside the new EpCom_DataSet.
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")
                ' Only LV and False are passed, so the freshly filled EpCom_DataSet left in the
                ' shared field is the data available to this call.
                Me.ListArticles(LV, False)
                ' Of the three article listings, only this one also makes LV visible after
                ' filling.
                LV.Visible = True
                ListArticles_Family = 0

            Catch ex As Exception
                ' mOk records the failure at class level; the exception detail goes to the error
                ' log and the caller sees -1.
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListArticles_Family", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Shows ingredients in LV together with the PLU of the article each belongs to. Only
    ''' ingredients that have a ScalesIngredients link and an existing article pass the two inner
    ''' joins.
    ''' </summary>
    Public Function ListIngredients_Scale(ByVal LV As ListView, ByVal ScaleID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListIngredients_Scale", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' With ScaleID 0 the links of every scale are kept, so an ingredient linked to
                ' three scales appears three times. A non-zero ScaleID narrows the join to that
                ' scale's links.
                If ScaleID = 0 Then
                    ' ART.ID is aliased PLU_ID so that it stays apart from the ING.ID column
                    ' brought in by ING.*.
                    EpCom_OleDBCommand.CommandText = "SELECT ART.ID AS PLU_ID, ART.PLU, ING.* FROM ((Ingredients ING INNER JOIN " & _
                                " ScalesIngredients SING ON ING.ID = SING.IngredientId) INNER JOIN " & _
                                " Articles ART ON ART.ID = ING.ArticleID) " & _
                                " ORDER BY ART.PLU"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT ART.ID AS PLU_ID, ART.PLU, ING.* FROM ((Ingredients ING INNER JOIN " & _
                                " ScalesIngredients SING ON ING.ID = SING.IngredientId) INNER JOIN " & _
                                " Articles ART ON ART.ID = ING.ArticleID) " & _
                                " WHERE SING.ScaleID = " & ScaleID.ToString & _
                                " ORDER BY ART.PLU"
                End If

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                ' The table is named "Ingredients" here, unlike "Articles" in the sibling methods,
                ' and LV visibility is not changed.
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Ingredients")
                Me.ListIngredients(LV, False)
                ListIngredients_Scale = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListIngredients_Scale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Same flow as ListArticles_Family, but scale membership comes from ScalesPLU; ScaleID 0 lists
    ''' every article.
    ''' </summary>
    Public Function ListArticles_Scale(ByVal LV As ListView, ByVal ScaleID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListArticles_Scale", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                If ScaleID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles ORDER BY PLU"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " + ScaleID.ToString + ") ORDER BY PLU"
                End If


                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")
                Me.ListArticles(LV, False)
                ListArticles_Scale = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListArticles_Scale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Section version of the same pattern, filtering through SectionsPLU; SectionID 0 returns all
    ''' articles ordered by PLU.
    ''' </summary>
    Public Function ListArticles_Section(ByVal LV As ListView, ByVal SectionID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ListArticles_Section", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                If SectionID = 0 Then
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles ORDER BY PLU"

                Else
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ID IN (SELECT ArticleID FROM SectionsPLU WHERE SectionID = " + SectionID.ToString + ") ORDER BY PLU"
                End If


                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")
                Me.ListArticles(LV, False)
                ListArticles_Section = 0


            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "ListArticles_Section", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Fills the caller's DataSet with the articles of one shop that are linked to one scale. The
    ''' PluToSend option can further limit the result to selected or modified articles.
    ''' </summary>
    Public Function GetScalesPLUsToSend(ByVal DS As DataSet, ByVal ShopID As Long, ByVal ScaleID As Long, ByVal PLUsToSend As cApplication.PluToSend) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetPLUsToSend", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                EpCom_OleDBCommand = New OleDbCommand

                ' The three cases share the shop filter and the ScalesPLU filter. All adds no flag
                ' condition, while Selected and Modified each add one.
                Select Case PLUsToSend

                    Case cApplication.PluToSend.All
                        EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ShopID = " + ShopID.ToString + " AND ID IN (SELECT ArticleId FROM  ScalesPLU WHERE ScaleID = " & ScaleID & " ) ORDER BY PLU"

                    Case cApplication.PluToSend.Selected
                        EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ShopID = " + ShopID.ToString + " AND ID IN (SELECT ArticleId FROM  ScalesPLU WHERE ScaleID = " & ScaleID & " ) AND Selected = True  ORDER BY PLU"

                    Case cApplication.PluToSend.Modified
                        EpCom_OleDBCommand.CommandText = "SELECT * FROM Articles WHERE ShopID = " + ShopID.ToString + " AND ID IN (SELECT ArticleId FROM  ScalesPLU WHERE ScaleID = " & ScaleID & " ) AND Modified = True  ORDER BY PLU"

                End Select

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                ' Fill adds rows to whatever "Articles" table DS already holds, so a caller that
                ' wants only this result should pass an empty DataSet.
                EpCom_OleDBDAdapter.Fill(DS, "Articles")
                GetScalesPLUsToSend = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "GetPLUsToSend", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Rebuilds Scale.Articles from the articles linked to the scale and loads each article's
    ''' ingredients. For DallazaArgeo scales it can also renumber PLUs. Without a connection it
    ''' returns -1 with Scale.OK False.
    ''' </summary>
    Public Function GetAllScalesPLUs(ByRef Scale As cScale, Optional PLUsToSend As cApplication.PluToSend = cApplication.PluToSend.All) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetPLUsToSend", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Scale.OK = False
            Return -1

        Else

            Try

                ' Cleared first, so an exception anywhere below leaves the scale marked as not
                ' loaded.
                Scale.OK = False

                EpCom_OleDBCommand = New OleDbCommand

                Select Case PLUsToSend

                    Case cApplication.PluToSend.All
                        ' The LEFT OUTER JOIN keeps articles that have no family, with FamilyID
                        ' returned as Null. It returns one row per family link, so an article in
                        ' two families yields two rows.
                        EpCom_OleDBCommand.CommandText = "SELECT ART.*, FPLU.FamilyID FROM ((Articles ART INNER JOIN " & _
                                                                         " ScalesPLU SPLU ON SPLU.ArticleId = ART.ID) LEFT OUTER JOIN " & _
                                                                         " FamiliesPLU FPLU ON FPLU.ArticleId = ART.ID) " & _
                                                                         " WHERE SPLU.ScaleId = " & Scale.Id.ToString & _
                                                                         " ORDER BY ART.PLU"

                    Case cApplication.PluToSend.Selected
                        EpCom_OleDBCommand.CommandText = "SELECT ART.*, FPLU.FamilyID FROM ((Articles ART INNER JOIN " & _
                                                                         " ScalesPLU SPLU ON SPLU.ArticleId = ART.ID) LEFT OUTER JOIN " & _
                                                                         " FamiliesPLU FPLU ON FPLU.ArticleId = ART.ID) " & _
                                                                         " WHERE SPLU.ScaleId = " & Scale.Id.ToString & _
                                                                         " AND ART.Selected = True " & _
                                                                         " ORDER BY ART.PLU"

                    Case Else

                End Select

                Dim DS As New DataSet

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(DS, "Articles")

                ' Scale.Articles is cleared only when rows came back; with an empty result the
                ' previous list stays in place.
                If DS.Tables(0).Rows.Count > 0 Then

                    Scale.Articles.Clear()

                    For Each Row As DataRow In DS.Tables(0).Rows
                        Dim Article = New cArticle
                        Article.OK = False

                        ' The text limit is chosen by scale type and placed on the article before
                        ' FillArticleFromDataRow runs. Scale types other than these two keep the
                        ' cArticle default.
                        If Scale.Type = cScale.ScaleType.DallazaArgeo Then
                            Article.MaxTextLength = Scale.MaxTextLength_DallazaArgeo
                        End If

                        If Scale.Type = cScale.ScaleType.CT12 Then
                            Article.MaxTextLength = Scale.MaxNameLength_CT12
                        End If

                        FillArticleFromDataRow(Article, Row)
                        ' GetArticleIngredients resets Article.OK to False and sets it True only
                        ' after its own query finishes. The check below therefore keeps the
                        ' articles whose ingredients loaded, whatever FillArticleFromDataRow left
                        ' in OK.
                        GetArticleIngredients(Article)

                        If Article.OK Then

                            ' Renumbering uses the count of articles already added, so numbers run
                            ' 1, 2, 3 in PLU order over kept articles only. If rows A, B and C
                            ' arrive and B fails, A becomes 1 and C becomes 2.
                            If Scale.Type = cScale.ScaleType.DallazaArgeo Then
                                If Scale.ReAssignPluNumbers Then
                                    ' enumera PLU desde 1
                                    Article.PluNumber = Scale.Articles.Count + 1
                                Else
                                    ' mantiene PLU original de la balanza
                                End If
                            Else
                                ' mantiene su PLU original
                            End If

                            Scale.Articles.Add(Article)
                        End If

                    Next

                End If

                ' Reached only after every row is processed; articles skipped because their
                ' ingredients failed do not affect this flag.
                Scale.OK = True

            Catch ex As Exception
                Scale.OK = False
                mOk = False
                ' The stack trace is appended to the message here, which gives the log more
                ' context than the other methods provide.
                iLog.SaveErrLog("cDatabase.vb", "GetAllScalesPLUs", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message & " >>> " & ex.StackTrace, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' Replaces Article.Ingredients.List with the Ingredients rows whose ArticleId equals
    ''' Article.Id, ordered by ArticleTextNo.
    ''' </summary>
    Public Function GetArticleIngredients(ByRef Article As cArticle) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetArticleIngredients", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                ' OK starts False and becomes True only after the loop, so GetAllScalesPLUs can
                ' read from it whether the load finished.
                Article.OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandText = "SELECT ING.ID, " & _
                                                    " ING.ScaleID, " & _
                                                    " ING.ArticleID, " & _
                                                    " ING.IngredientNo, " & _
                                                    " ING.ArticleTextNo, " & _
                                                    " ING.IngredientName, " & _
                                                    " ING.Description01" & _
                                            " FROM Ingredients ING " & _
                                            " WHERE ING.ArticleId = " & Article.Id.ToString & _
                                            " ORDER BY ING.ArticleTextNo"

                Dim DS As New DataSet

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(DS, "Ingredients")

                ' With no rows the existing ingredient list is kept rather than cleared, so
                ' ingredients already in memory remain on the article.
                If DS.Tables(0).Rows.Count > 0 Then

                    Article.Ingredients.List.Clear()
                    For Each Row As DataRow In DS.Tables(0).Rows

                        Dim Ingr As New Ingredient

                        With Ingr

                            ' ID is copied without a Null check, so it must be present. Each other
                            ' column is copied only when it is not Null; otherwise the Ingredient
                            ' keeps its default.
                            .Id = Row.Item("ID")

                            If Not IsDBNull(Row.Item("ArticleID")) Then
                                ' CInt converts the stored value; a value outside the Integer
                                ' range throws and ends in the catch block.
                                .PluId = CInt(Row.Item("ArticleID"))
                            End If


                            If Not IsDBNull(Row.Item("IngredientNo")) Then
                                .Index = CInt(Row.Item("IngredientNo"))
                            End If

                            If Not IsDBNull(Row.Item("ArticleTextNo")) Then
                                .PluTextIndex = CInt(Row.Item("ArticleTextNo"))
                            End If

                            If Not IsDBNull(Row.Item("IngredientName")) Then
                                .Name = CStr(Row.Item("IngredientName"))
                            End If

                            If Not IsDBNull(Row.Item("Description01")) Then
                                .Text = CStr(Row.Item("Description01"))
                            End If

                        End With

                        Article.Ingredients.List.Add(Ingr)

                    Next

                End If

                Article.OK = True

            Catch ex As Exception
                Article.OK = False
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "GetArticleIngredients", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    Public Function Create_Article_LongText_Blocks(ByRef Scale As cScale, ByRef Article As cArticle) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "Create_Article_LongText_Blocks", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try
                Article.OK = False

                Article.OK = True

            Catch ex As Exception
                Article.OK = False
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "Create_Article_LongText_Blocks", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

    ''' <summary>
    ''' For each article linked to the scale, works out how many characters of text it carries and
    ''' how many lines of MaxTextLength_DallazaArgeo characters that text needs. It stores one
    ''' DallazaArticleMemoryStatus per article in Scale.DallazaMemoryStatus.
    ''' </summary>
    Public Function GetDallazaScaleMemoryStatus(Scale As cScale, PLUsToSend As cApplication.PluToSend) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetArticleIngredients", "", "", "", Nothing)

        If Me.IsConnected = False Then

            Return Nothing

        Else

            Try

                Scale.OK = False

                Dim TextSum = ""

                ' The limit is turned into text because it is spliced into the SQL as a literal
                ' divisor.
                Dim maxTextLength_DallazaArgeo As String = Trim(Scale.MaxTextLength_DallazaArgeo.ToString)

                ' TextSum adds the trimmed lengths of the fifty Description columns. It is
                ' embedded several times in the query below rather than computed once.
                TextSum = "Len(Trim(ART.Description01)) + " &
                                  " Len(Trim(ART.Description02)) + " &
                                  " Len(Trim(ART.Description03)) + " &
                                  " Len(Trim(ART.Description04)) + " &
                                  " Len(Trim(ART.Description05)) + " &
                                  " Len(Trim(ART.Description06)) + " &
                                  " Len(Trim(ART.Description07)) + " &
                                  " Len(Trim(ART.Description08)) + " &
                                  " Len(Trim(ART.Description09)) + " &
                                  " Len(Trim(ART.Description10)) + " &
                                  " Len(Trim(ART.Description11)) + " &
                                  " Len(Trim(ART.Description12)) + " &
                                  " Len(Trim(ART.Description13)) + " &
                                  " Len(Trim(ART.Description14)) + " &
                                  " Len(Trim(ART.Description15)) + " &
                                  " Len(Trim(ART.Description16)) + " &
                                  " Len(Trim(ART.Description17)) + " &
                                  " Len(Trim(ART.Description18)) + " &
                                  " Len(Trim(ART.Description19)) + " &
                                  " Len(Trim(ART.Description20)) + " &
                                  " Len(Trim(ART.Description21)) + " &
                                  " Len(Trim(ART.Description22)) + " &
                                  " Len(Trim(ART.Description23)) + " &
                                  " Len(Trim(ART.Description24)) + " &
                                  " Len(Trim(ART.Description25)) + " &
                                  " Len(Trim(ART.Description26)) + " &
                                  " Len(Trim(ART.Description27)) + " &
                                  " Len(Trim(ART.Description28)) + " &
                                  " Len(Trim(ART.Description29)) + " &
                                  " Len(Trim(ART.Description30)) + " &
                                  " Len(Trim(ART.Description31)) + " &
                                  " Len(Trim(ART.Description32)) + " &
                                  " Len(Trim(ART.Description33)) + " &
                                  " Len(Trim(ART.Description34)) + " &
                                  " Len(Trim(ART.Description35)) + " &
                                  " Len(Trim(ART.Description36)) + " &
                                  " Len(Trim(ART.Description37)) + " &
                                  " Len(Trim(ART.Description38)) + " &
                                  " Len(Trim(ART.Description39)) + " &
                                  " Len(Trim(ART.Description40)) + " &
                                  " Len(Trim(ART.Description41)) + " &
                                  " Len(Trim(ART.Description42)) + " &
                                  " Len(Trim(ART.Description43)) + " &
                                  " Len(Trim(ART.Description44)) + " &
                                  " Len(Trim(ART.Description45)) + " &
                                  " Len(Trim(ART.Description46)) + " &
                                  " Len(Trim(ART.Description47)) + " &
                                  " Len(Trim(ART.Description48)) + " &
                                  " Len(Trim(ART.Description49)) + " &
                                  " Len(Trim(ART.Description50)) "

                Dim SqlLongTextLinesSummary As String =
                                        "SELECT ART.Id AS ID, " &
                                        "ART.Name AS NAME, " &
                                        "ART.UseContText AS USE_LONGTEXT, "

                ' TEXT_LEN is the untrimmed ContinuousText length when UseContText is set, else
                ' TextSum. ING_LINES_NEEDED is a ceiling division of that length by the limit.
                ' With limit 30, length 70 gives 70/30 = 2.33, Int gives 2, and the positive
                ' fraction makes it 3 lines; length 60 gives exactly 2, and length 0 gives 0.
                SqlLongTextLinesSummary &= "IIF(ART.UseContText = True, Len(ART.ContinuousText) ," & TextSum & ") AS TEXT_LEN," &
                                                     "IIF(ART.UseContText = True, " &
                                                             "IIF(Len(ART.ContinuousText)/" & maxTextLength_DallazaArgeo & " - " &
                                                                 "Int(Len(ART.ContinuousText)/" & maxTextLength_DallazaArgeo & ") > 0 ,Int(Len(ART.ContinuousText)/" & maxTextLength_DallazaArgeo & ") +1 , Len(ART.ContinuousText)/" & maxTextLength_DallazaArgeo & "), " &
                                                             "IIF((" & TextSum & ")/" & maxTextLength_DallazaArgeo & " - " &
                                                                  "Int((" & TextSum & ")/" & maxTextLength_DallazaArgeo & ") > 0 ,Int((" & TextSum & ")/" & maxTextLength_DallazaArgeo & ")  +1 , (" & TextSum & ")/" & maxTextLength_DallazaArgeo &
                                                     ") )  AS ING_LINES_NEEDED"

                ' The inner join limits the rows to articles linked to this scale through
                ' ScalesPLU.
                SqlLongTextLinesSummary &= " FROM Articles ART INNER JOIN " &
                                           " ScalesPLU SPLU ON SPLU.ArticleId = ART.ID " &
                                           " WHERE SPLU.ScaleId = " & Scale.Id.ToString

                ' Selected adds a flag filter. All and any other value, including Modified, add
                ' nothing, so they count the same articles.
                Select Case PLUsToSend

                    Case cApplication.PluToSend.All
                        '' do nothing

                    Case cApplication.PluToSend.Selected
                        SqlLongTextLinesSummary &= " AND ART.Selected = True "

                    Case Else

                End Select

                SqlLongTextLinesSummary &= " ORDER BY ART.PLU"

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandText = SqlLongTextLinesSummary

                Dim DS As New DataSet

                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(DS, "DallazaScaleMemoryStatus")

                '' Clear MemoryStatus
                Scale.DallazaMemoryStatus.ArticleMemoryStatuses.Clear()

                ' The status list was cleared just above, before this row check, so an empty
                ' result leaves it empty, unlike Scale.Articles in GetAllScalesPLUs.
                If DS.Tables(0).Rows.Count > 0 Then

                    For Each Row As DataRow In DS.Tables(0).Rows

                        Dim ArticleMemoryStatus As New DallazaArticleMemoryStatus
                        With ArticleMemoryStatus

                            ' ID is copied without a Null check; each of the four computed columns
                            ' is copied only when it is not Null, so a Null result keeps the
                            ' default.
                            .Id = Row.Item("ID")

                            If Not IsDBNull(Row.Item("NAME")) Then
                                .Name = CStr(Row.Item("NAME"))
                            End If

                            If Not IsDBNull(Row.Item("USE_LONGTEXT")) Then
                                .Use_LongText = CBool(Row.Item("USE_LONGTEXT"))
                            End If

                            If Not IsDBNull(Row.Item("TEXT_LEN")) Then
                                .TextLength = CInt(Row.Item("TEXT_LEN"))
                            End If

                            If Not IsDBNull(Row.Item("ING_LINES_NEEDED")) Then
                                ' The SQL returns either the ceiling value or an exact quotient,
                                ' so this CInt receives a whole number.
                                .IngredientsLinesNeeded = CInt(Row.Item("ING_LINES_NEEDED"))
                            End If

                        End With

                        Scale.DallazaMemoryStatus.ArticleMemoryStatuses.Add(ArticleMemoryStatus)

                    Next

                End If

                ' Set only after all rows are converted; an exception leaves it False and returns
                ' -1.
                Scale.OK = True

            Catch ex As Exception
                Scale.OK = False
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "GetDallazaScaleMemoryStatus", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                Return -1
            Finally
            End Try

        End If

    End Function

End Class
