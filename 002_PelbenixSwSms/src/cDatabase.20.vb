' Loads article records from an OLE DB database into cArticle objects, along with the traceability
' data they point to. GetArticle queries one article joined to its family link, takes the first
' row and passes it to FillArticleFromDataRow, which copies the columns into the article and then
' fetches the labels, traceability and family linked to it by id. GetArticle and GetTraceability
' both replace the class-level command and data set fields, so a caller must read a result before
' the next lookup. Each function logs the call when application logging is on and returns 0
' without work when not connected; on an exception it logs the error, clears mOk and returns -1.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime

Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports adox
Imports System.Data.Common

Partial Public Class cDatabase

    ''' <summary>
    ''' Returns -1 after an exception and otherwise the Int64 default of 0, including the early
    ''' exits. Article.OK is cleared before any column is read and set again only at the very end,
    ''' so an exception partway through leaves the article partly overwritten with OK False.
    ''' </summary>
    Public Function FillArticleFromDataRow(ByRef Article As cArticle, ByVal DR As DataRow) As Int64

        ' Assegna i dati del record corrente alla classe
        If (AppLogEnabled) Then Call iLog.SaveAppLog("cDatabase.vb", "FillArticleFromDataRow")
        ' The row is already in memory, but the check still runs first because the label,
        ' traceability and family lookups below need the connection; the article is left
        ' untouched, OK included.
        If (Not IsConnected) Then Exit Function

        Try
            ' A missing row returns 0 before OK is cleared, so the article keeps whatever state it
            ' had.
            If (IsNothing(DR)) Then Exit Function
            Article.OK = False

            With DR
                ' DataRow.Item throws when a column name is absent, so a row whose id column is
                ' named "ART.Id" falls through to the second read; if neither exists, the outer
                ' Catch returns -1.
                Try
                    Article.Id = .Item("Id")
                Catch ex As Exception
                    Article.Id = .Item("ART.Id")
                End Try

                ' These columns are read with no IsDBNull test, unlike the optional ones further
                ' down, so each must exist in the row or the whole fill fails with -1.
                Article.Code = .Item("Code")
                Article.PluNumber = .Item("PLU")
                Article.Price = .Item("Price")
                Article.Weighed = .Item("Weighed")
                Article.Shelf = .Item("Shelf")
                Article.Font = .Item("Font")
                Article.OriginalName = .Item("Name")
                ' OriginalName keeps the full text and Name the display copy: with MaxTextLength
                ' 20, a 25-character name gives a Name of its first 20 characters.
                If Article.OriginalName.Length > Article.MaxTextLength Then
                    Article.Name = Left(Article.OriginalName, Article.MaxTextLength)
                Else
                    Article.Name = Article.OriginalName
                End If
                Article.Tare = .Item("Tare")
                Article.TareNumber = .Item("TareNumber")
                Article.BestBefore = .Item("BestBefore")
                ' Only the id comes from the row; GetLabel is expected to load the rest of the
                ' label from that id.
                Article.Label.Id = .Item("Label")
                Call GetLabel(Article.Label)
                ' All four totalising labels share one Try, so a missing LabelTPartial column
                ' leaves Label_Totalising loaded while the partial, general and grand total labels
                ' keep their earlier values.
                Try
                    Article.Label_Totalising.Id = .Item("LabelTotalizing")
                    Call GetLabel(Article.Label_Totalising)
                    Article.Label_PartialTotal.Id = .Item("LabelTPartial")
                    Call GetLabel(Article.Label_PartialTotal)
                    Article.Label_GeneralTotal.Id = .Item("LabelTGeneral")
                    Call GetLabel(Article.Label_GeneralTotal)
                    Article.Label_GrandTotal.Id = .Item("LabelTGrand")
                    Call GetLabel(Article.Label_GrandTotal)
                Catch ex As Exception
                    ' totalizing labels aren't mandatory values
                End Try
                Article.VAT = .Item("VAT")
                Article.EAN13 = .Item("EAN13")

                ' Texts(0) has no column: it only holds the first line of a long text, which the
                ' allocation of the ingredients fills in.
                Article.Texts(0) = ""
                ' Texts(1) to Texts(50) map one to one onto Description01 to Description50.
                Article.Texts(1) = .Item("Description01")
                Article.Texts(2) = .Item("Description02")
                Article.Texts(3) = .Item("Description03")
                Article.Texts(4) = .Item("Description04")
                Article.Texts(5) = .Item("Description05")
                Article.Texts(6) = .Item("Description06")
                Article.Texts(7) = .Item("Description07")
                Article.Texts(8) = .Item("Description08")
                Article.Texts(9) = .Item("Description09")
                Article.Texts(10) = .Item("Description10")
                Article.Texts(11) = .Item("Description11")
                Article.Texts(12) = .Item("Description12")
                Article.Texts(13) = .Item("Description13")
                Article.Texts(14) = .Item("Description14")
                Article.Texts(15) = .Item("Description15")
                Article.Texts(16) = .Item("Description16")
                Article.Texts(17) = .Item("Description17")
                Article.Texts(18) = .Item("Description18")
                Article.Texts(19) = .Item("Description19")
                Article.Texts(20) = .Item("Description20")
                Article.Texts(21) = .Item("Description21")
                Article.Texts(22) = .Item("Description22")
                Article.Texts(23) = .Item("Description23")
                Article.Texts(24) = .Item("Description24")
                Article.Texts(25) = .Item("Description25")
                Article.Texts(26) = .Item("Description26")
                Article.Texts(27) = .Item("Description27")
                Article.Texts(28) = .Item("Description28")
                Article.Texts(29) = .Item("Description29")
                Article.Texts(30) = .Item("Description30")
                Article.Texts(31) = .Item("Description31")
                Article.Texts(32) = .Item("Description32")
                Article.Texts(33) = .Item("Description33")
                Article.Texts(34) = .Item("Description34")
                Article.Texts(35) = .Item("Description35")
                Article.Texts(36) = .Item("Description36")
                Article.Texts(37) = .Item("Description37")
                Article.Texts(38) = .Item("Description38")
                Article.Texts(39) = .Item("Description39")
                Article.Texts(40) = .Item("Description40")
                Article.Texts(41) = .Item("Description41")
                Article.Texts(42) = .Item("Description42")
                Article.Texts(43) = .Item("Description43")
                Article.Texts(44) = .Item("Description44")
                Article.Texts(45) = .Item("Description45")
                Article.Texts(46) = .Item("Description46")
                Article.Texts(47) = .Item("Description47")
                Article.Texts(48) = .Item("Description48")
                Article.Texts(49) = .Item("Description49")
                Article.Texts(50) = .Item("Description50")

                ' Only TextsFonts(1) to TextsFonts(10) come from the row; other entries are not
                ' set here.
                Article.TextsFonts(1) = .Item("Font01")
                Article.TextsFonts(2) = .Item("Font02")
                Article.TextsFonts(3) = .Item("Font03")
                Article.TextsFonts(4) = .Item("Font04")
                Article.TextsFonts(5) = .Item("Font05")
                Article.TextsFonts(6) = .Item("Font06")
                Article.TextsFonts(7) = .Item("Font07")
                Article.TextsFonts(8) = .Item("Font08")
                Article.TextsFonts(9) = .Item("Font09")
                Article.TextsFonts(10) = .Item("Font10")

                Article.KeyNumber = .Item("KeyNumber")

                ' A fresh object per fill ensures traceability data from an article previously
                ' loaded into the same cArticle cannot carry over when TraceabilityId is null.
                Article.Traceability = New Pelbenix.Sw.Sms.Traceability
                If Not (IsDBNull(.Item("TraceabilityId"))) Then
                    Article.Traceability.Id = .Item("TraceabilityId")
                    Call GetTraceability(Article.Traceability)
                End If
                ' Read after GetTraceability and independently of it, so the flag is set even when
                ' the article has no traceability id.
                If Not (IsDBNull(.Item("UseTraceability"))) Then
                    Article.Traceability.UseTraceability = .Item("UseTraceability")
                End If

                ' From here on a null column leaves the property unchanged rather than resetting
                ' it; the column itself must still exist, since Item throws on an unknown name.
                If Not (IsDBNull(.Item("UseContText"))) Then
                    Article.UseLongText = .Item("UseContText")
                End If
                If Not (IsDBNull(.Item("ContinuousText"))) Then
                    Article.LongText = .Item("ContinuousText")
                End If
                If Not (IsDBNull(.Item("UseNameAsTexts"))) Then
                    Article.UseNameAsTexts = .Item("UseNameAsTexts")
                End If
                If Not (IsDBNull(.Item("NameAsTextCount"))) Then
                    Article.NameAsTextCount = .Item("NameAsTextCount")
                End If
                If Not (IsDBNull(.Item("LongTextsStartAt"))) Then
                    Article.LongTextsStartAt = .Item("LongTextsStartAt")
                End If
                ' The indexes are shifted by one: Descriptions(1) takes ProductDesc02 and
                ' Descriptions(4) takes ProductDesc05; ProductDesc01 is not read here.
                Article.Descriptions(1) = .Item("ProductDesc02")
                Article.Descriptions(2) = .Item("ProductDesc03")
                Article.Descriptions(3) = .Item("ProductDesc04")
                Article.Descriptions(4) = .Item("ProductDesc05")

                If Not (IsDBNull(.Item("AutoPrint"))) Then
                    Article.PrintAutomatic = .Item("AutoPrint")
                End If
                ' FamilyId comes from the LEFT OUTER JOIN in GetArticle and is null for an article
                ' without a family row, in which case Family is not looked up.
                If Not (IsDBNull(.Item("FamilyId"))) Then
                    Article.Family.Id = .Item("FamilyId")
                    Call GetFamily(Article.Family)
                End If

                ' Runs only after every column above has been copied into the article.
                Call FillArticleTextBlocks(Article)

                ' Reached only when every read and lookup above has succeeded.
                Article.OK = True
            End With

        Catch ex As Exception
            Dim E As Exception = ex

            mOk = False

            Call iLog.SaveErrLog("cData.vb", "FillArticleFromDataRow", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            E = Nothing

            ' The -1 tells callers the article may be partly filled and its OK flag is False.
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when the article was found, when no row matched and when not connected, and -1
    ''' only on an exception; an id with no matching row leaves the article unchanged.
    ''' </summary>
    Public Function GetArticle(ByVal Article As cArticle) As Int64

        If (AppLogEnabled) Then Call iLog.SaveAppLog("cDatabase.vb", "GetArticle")
        If (Not IsConnected) Then Exit Function

        Try
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The id is inserted as a number into the text. Because of the join, an article listed
            ' in several FamiliesPLU rows returns several rows, and only the first is used.
            EpCom_OleDBCommand.CommandText = "SELECT Articles.*, FPLU.FamilyID " &
                                             " FROM Articles LEFT OUTER JOIN FamiliesPLU FPLU ON FPLU.ArticleId = Articles.ID " &
                                             " WHERE Articles.ID = " & Article.Id.ToString
            ' A new DataSet per call means Tables(0) is always the table just filled under the
            ' name "Articles".
            EpCom_DataSet = New DataSet()
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim DR As DataRow
                ' DR holds the row object itself, so it stays usable after the lookups inside
                ' FillArticleFromDataRow replace EpCom_DataSet.
                DR = EpCom_DataSet.Tables(0).Rows(0)

                Call FillArticleFromDataRow(Article, DR)

            End If

        Catch ex As Exception
            Dim E As Exception = ex

            mOk = False

            Call iLog.SaveErrLog("cData.vb", "GetArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            E = Nothing

            Return -1

        Finally
            ' Return -1 in the Catch has already set the function value, so Finally keeps -1 and
            ' turns any other value into 0.
            If GetArticle <> -1 Then GetArticle = 0
        End Try

    End Function
    ''' <summary>
    ''' Looks up one traceability record by its ID and fills the given object in place; when no row
    ''' matches, the object keeps its current values and the function still returns 0.
    ''' </summary>
    Public Function GetTraceability(ByVal Traceability As Traceability) As Int64

        If (AppLogEnabled) Then Call iLog.SaveAppLog("cDatabase.vb", "GetTraceability")
        If (Not IsConnected) Then Exit Function

        Try
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' EpCom_DataSet is replaced here, so when called from FillArticleFromDataRow the
            ' article query's data set is no longer referenced by the field.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability " &
                                             " WHERE ID = " & Traceability.Id.ToString
            EpCom_DataSet = New DataSet()
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Traceability")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim DR As DataRow
                DR = EpCom_DataSet.Tables(0).Rows(0)
                With DR
                    ' Code comes from the TraceabilityID column, while the lookup above is by the
                    ' ID column; the two are separate columns.
                    Traceability.Code = .Item("TraceabilityID")
                    Traceability.Name = .Item("TraceabilityName")
                    ' Traceability carries 40 description lines, Description01 to Description40,
                    ' against the 50 read for an article; each must be non-null-convertible into
                    ' the array or the fill stops with -1.
                    Traceability.Description(1) = .Item("Description01")
                    Traceability.Description(2) = .Item("Description02")
                    Traceability.Description(3) = .Item("Description03")
                    Traceability.Description(4) = .Item("Description04")
                    Traceability.Description(5) = .Item("Description05")
                    Traceability.Description(6) = .Item("Description06")
                    Traceability.Description(7) = .Item("Description07")
                    Traceability.Description(8) = .Item("Description08")
                    Traceability.Description(9) = .Item("Description09")
                    Traceability.Description(10) = .Item("Description10")
                    Traceability.Description(11) = .Item("Description11")
                    Traceability.Description(12) = .Item("Description12")
                    Traceability.Description(13) = .Item("Description13")
                    Traceability.Description(14) = .Item("Description14")
                    Traceability.Description(15) = .Item("Description15")
                    Traceability.Description(16) = .Item("Description16")
                    Traceability.Description(17) = .Item("Description17")
                    Traceability.Description(18) = .Item("Description18")
                    Traceability.Description(19) = .Item("Description19")
                    Traceability.Description(20) = .Item("Description20")
                    Traceability.Description(21) = .Item("Description21")
                    Traceability.Description(22) = .Item("Description22")
                    Traceability.Description(23) = .Item("Description23")
                    Traceability.Description(24) = .Item("Description24")
                    Traceability.Description(25) = .Item("Description25")
                    Traceability.Description(26) = .Item("Description26")
                    Traceability.Description(27) = .Item("Description27")
                    Traceability.Description(28) = .Item("Description28")
                    Traceability.Description(29) = .Item("Description29")
                    Traceability.Description(30) = .Item("Description30")
                    Traceability.Description(31) = .Item("Description31")
                    Traceability.Description(32) = .Item("Description32")
                    Traceability.Description(33) = .Item("Description33")
                    Traceability.Description(34) = .Item("Description34")
                    Traceability.Description(35) = .Item("Description35")
                    Traceability.Description(36) = .Item("Description36")
                    Traceability.Description(37) = .Item("Description37")
                    Traceability.Description(38) = .Item("Description38")
                    Traceability.Description(39) = .Item("Description39")
                    Traceability.Description(40) = .Item("Description40")
                End With
            End If

        Catch ex As Exception
            Dim E As Exception = ex

            mOk = False

            Call iLog.SaveErrLog("cData.vb", "GetTraceability", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            E = Nothing

            Return -1

        Finally
            ' Same normalisation as in GetArticle: -1 from the Catch survives, anything else
            ' becomes 0.
            If GetTraceability <> -1 Then GetTraceability = 0
        End Try

    End Function

End Class
