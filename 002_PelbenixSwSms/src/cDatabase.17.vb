Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Imports System.Xml.Serialization


Imports System.Data.OleDb

Imports ADOX

Partial Public Class cDatabase

#Region "Variables"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Makes the given scale the only row in Scales with DefaultScale set. It clears the flag on
    ''' every row, then sets it on the row whose ID matches Scale.Id. Returns 0 on success or when
    ''' no connection is open, and -1 when a statement throws. Scale.OK becomes True only after both
    ''' updates have run.
    ''' </summary>
    Public Function SetDefaultScale(ByVal Scale As cScale) As Long

        ' When application logging is on, each call records its entry before the connection is
        ' checked, so calls made while disconnected are logged too.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "SetDefaultScale", , , , Nothing)
        ' Without an open connection the function leaves at once with the default Long value 0 and
        ' touches neither the database nor Scale.OK.
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Scale

                ' Cleared first so that any exit through the Catch leaves the caller's object
                ' marked as not done.
                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' The clearing must run before the setting update; in the opposite order the
                ' second statement would also clear the scale just chosen.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET DefaultScale = False "
                EpCom_OleDBCommand.ExecuteNonQuery()

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Scale.Id is placed into the text as a number; if no row has that ID, this update
                ' changes nothing and the method still returns 0, leaving no default scale.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET DefaultScale = True  WHERE ID = " + Scale.Id.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()

                .OK = True

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            ' The error goes to the error log with the machine and user name. mOk records failure
            ' for the whole cDatabase object, separately from the OK flag of the passed object.
            PublicVariables.iLog.SaveErrLog("cData.vb", "SetDefaultScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            ' -1 tells the caller a statement failed, while the passed object's OK remains False.
            Return -1
        Finally

        End Try

        ' Reached only when both updates completed without an exception.
        Return 0
    End Function


    'Upravy Family: Method1

    Public Function UpdateFamily(ByVal Family As cFamily) As Long

        ' Writes the family's shop, scale, number and name back to its row in Families, matched by
        ' Family.Id. Returns 0 on success or when disconnected and -1 on exception, and sets
        ' Family.OK only after the update ran.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateFamily", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Family

                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' ShopID, Scale.Id and Number go into the text unquoted, so Number must hold
                ' numeric text; an empty or non-numeric Number makes the statement invalid and the
                ' Catch returns -1.
                EpCom_OleDBCommand.CommandText = "UPDATE Families" _
                        + " SET ShopID = " + CStr(.ShopID) _
                        + ", ScaleID = " + CStr(.Scale.Id) _
                        + ", FamilyNumber = " + .Number _
                        + ", Name = ?" _
                        + "  WHERE ID = " + .Id.ToString
                ' OleDb binds ? placeholders by position, not by the "@Name" label. A Nothing name
                ' is sent as an empty string rather than as a null value.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(.Name, String.Empty))
                EpCom_OleDBCommand.ExecuteNonQuery()

                .OK = True

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateFamily", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            Return -1
        Finally

        End Try

        Return 0
    End Function


    'Upravy Shops: Method1

    Public Function UpdateShop(ByVal Shop As cShop) As Long

        ' Renames the shop whose row ID equals Shop.Id, passing the name as a positional parameter
        ' with Nothing turned into an empty string. Returns 0 on success or when disconnected and
        ' -1 on exception.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateShop", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Shop

                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE Shops SET Name = ?" _
                    + "  WHERE ID = " + .Id.ToString
                EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(.Name, String.Empty))
                EpCom_OleDBCommand.ExecuteNonQuery()

                .OK = True

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateShop", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            Return -1
        Finally

        End Try

        Return 0
    End Function


    'Upravy Section: Method1

    Public Function UpdateSection(ByVal Section As cSection) As Long

        ' Writes a section's shop, number, name, IP address and port to its Sections row selected
        ' by Section.Id. Returns 0 on success or when disconnected and -1 on exception.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateSection", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Section

                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' ShopId and Number are placed unquoted as numbers, while the three text fields
                ' travel as parameters.
                EpCom_OleDBCommand.CommandText = "UPDATE Sections" +
                        " SET ShopID = " + CStr(.ShopId) +
                        ", SectionNumber = " + CStr(.Number) +
                        ", Name = ?" +
                        ", Adress = ?" +
                        ", Port = ?" +
                        "  WHERE ID = " + .Id.ToString
                ' These three AddWithValue calls must stay in the same order as the Name, Adress
                ' and Port placeholders, because OleDb binds ? markers by position. The section's
                ' IP value goes to the Adress column, and each Nothing is sent as an empty string.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(.Name, String.Empty))
                EpCom_OleDBCommand.Parameters.AddWithValue("@Adress", If(.IP, String.Empty))
                EpCom_OleDBCommand.Parameters.AddWithValue("@Port", If(.Port, String.Empty))
                EpCom_OleDBCommand.ExecuteNonQuery()

                .OK = True

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            Return -1
        Finally

        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Inserts a new article row, first moving it to a free PLU when its PLU is already taken in
    ''' the target section or scale. It then reads the new row's ID into Article.Id and links the
    ''' article to its section, scale, family and text blocks. Returns 0 after a completed insert, 0
    ''' without inserting for import option 1, the result of UpdateArticle for import option 3, and
    ''' -1 on exception.
    ''' </summary>
    Public Function AddArticle(ByVal Article As cArticle, ByVal Modified As Boolean, Optional Copy As Boolean = False) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "AddArticle", , , , Nothing)
        ' Without a connection nothing is inserted, Article.OK is left untouched and the default 0
        ' is returned.
        If Not (Me.IsConnected) Then Exit Function
        Dim CommandText As String
        Try


            With Article

                .OK = False

                ' Holds the SQL text for the TraceabilityId column: the word Null when the
                ' traceability ID is zero or negative, so the column stays empty, otherwise the ID
                ' itself. For example, Id 0 gives Null and Id 7 gives 7.
                Dim TraceabilityId As String = "Null"
                If (.Traceability.Id > 0) Then TraceabilityId = .Traceability.Id.ToString

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' ToSection picks which link table scopes the PLU check: SectionsPLU for the
                ' chosen section or ScalesPLU for the chosen scale. The same PLU may therefore
                ' exist freely on other scales or sections.
                If .ToSection Then
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE PLU = " + .PluNumber.ToString _
                    + " AND ID IN (SELECT ArticleId FROM SectionsPLU WHERE SectionID = " + .Section.Id.ToString + ")"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE PLU = " + .PluNumber.ToString _
                    + " AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " + .Scale.Id.ToString + ")"
                End If
                ' The count of articles already using this PLU in that scope; any value above zero
                ' means the requested PLU cannot be kept as is.
                Dim n1 As Integer = EpCom_OleDBCommand.ExecuteScalar
                If (n1 > 0) Then
                    If (.ToSection) Then
                        ' Section articles always move to the next free PLU of their section; the
                        ' import options below do not apply to them.
                        .PluNumber = GetNextFreePLUNumberInSection(.Section.Id)
                    Else
                        If (.Importing) Then
                            'find article with same plu number
                            'if exist primerka: 'import with overwrite
                            'if not exist primerka: 'import with add some options

                            Try

                                ' The import option decides what happens to a taken PLU on a
                                ' scale. Options 0 and 2 move to the next free PLU, 1 skips the
                                ' article and 3 overwrites the existing one. Option 4, or any
                                ' value with no Case, keeps the taken PLU and goes on to the
                                ' insert, so two articles then share it on that scale.
                                Select Case .ImportOption

                                    Case 0
                                        .PluNumber = GetNextFreePLUNumber(.Scale.Id)

                                    ' Article.OK stays False on this path, though the return value
                                    ' is the same as on success.
                                    Case 1
                                        ' Don't import: the PLU number is used, so nothing is inserted.
                                        Return 0

                                    Case 2
                                        .PluNumber = GetNextFreePLUNumber(.Scale.Id)

                                    Case 4
                                        'nothing to do

                                    Case 3
                                        EpCom_OleDBCommand = New OleDbCommand
                                        EpCom_OleDBCommand.CommandType = CommandType.Text
                                        EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                                        ' When several articles on the scale share the PLU,
                                        ' MAX(ID) picks the one with the highest ID as the row to
                                        ' overwrite.
                                        EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Articles " _
                                        + " WHERE PLU = " + .PluNumber.ToString _
                                        + " AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " + .Scale.Id.ToString + ")"
                                        ' Setting .Id makes UpdateArticle write the imported
                                        ' values onto that existing row. The section, scale,
                                        ' family and text-block linking further down is not run
                                        ' for this article.
                                        .Id = EpCom_OleDBCommand.ExecuteScalar
                                        ' The existing PLU is overwritten and no second one is inserted.
                                        Return UpdateArticle(Article)
                                End Select

                            Catch ex As Exception
                                ' If anything in the import branch throws, the error is logged
                                ' under its own tag. Exit Try then continues to the insert below,
                                ' with whatever PLU the article holds at that moment.
                                Dim Err As Exception
                                Err = ex
                                mOk = False
                                PublicVariables.iLog.SaveErrLog("cData.vb", "AddArticle-Import.Overwrite", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
                                Exit Try
                            Finally

                            End Try

                        Else
                            ' Outside an import, a taken PLU on a scale is always replaced by the
                            ' next free one for that scale.
                            .PluNumber = GetNextFreePLUNumber(.Scale.Id)
                        End If
                    End If
                End If

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' The column list and value list must keep the same order and count. That is 17
                ' base columns and EAN13, then Description01 to Description50 from Texts(1) to
                ' Texts(50), ProductDesc02 to ProductDesc05 from Descriptions(1) to
                ' Descriptions(4), and Font01 to Font10 from TextsFonts(1) to TextsFonts(10). Ten
                ' trailing fields follow, where UseContText and ContinuousText take UseLongText
                ' and LongText. Text values are quoted, with each apostrophe replaced by iSpecChar
                ' so it cannot end the literal. Numbers and Booleans go in unquoted, Booleans as
                ' True or False.
                CommandText = "INSERT INTO Articles" _
                + " (ShopID, Code, PLU, Price, Weighed, Shelf, Font, Name, Tare, TareNumber, BestBefore, Label, LabelTotalizing, LabelTPartial, LabelTGeneral, LabelTGrand, VAT" _
                + ", EAN13" _
                + ", Description01" _
                + ", Description02, Description03, Description04, Description05, Description06" _
                + ", Description07, Description08, Description09, Description10, Description11, Description12, Description13, Description14, Description15, Description16, Description17, Description18, Description19, Description20" _
                + ", Description21, Description22, Description23, Description24, Description25, Description26, Description27, Description28, Description29, Description30, Description31, Description32, Description33, Description34, Description35, Description36, Description37, Description38, Description39, Description40" _
                + ", Description41, Description42, Description43, Description44, Description45, Description46, Description47, Description48, Description49, Description50" _
                + ", ProductDesc02, ProductDesc03, ProductDesc04, ProductDesc05 " _
                + ", Font01" _
                + ", Font02, Font03, Font04, Font05, Font06" _
                + ", Font07, Font08, Font09, Font10" _
                + ", KeyNumber, TraceabilityId, UseTraceability, UseContText, ContinuousText, UseNameAsTexts, NameAsTextCount, LongTextsStartAt, AutoPrint, Modified " _
                + " ) VALUES (" _
                    + "" + CStr(.ShopID) + ", " _
                    + "" + CStr(.Code) + ", " _
                    + "" + .PluNumber.ToString + ", " _
                    + "" + CStr(.Price) + ", " _
                    + "" + CStr(.Weighed) + ", " _
                    + "" + CStr(.Shelf) + ", " _
                    + "" + CStr(.Font) + ", " _
                    + "'" + Replace(.Name, "'", PublicVariables.iSpecChar) + "', " _
                    + "" + CStr(.Tare) + ", " _
                    + "" + CStr(.TareNumber) + ", " _
                    + "" + CStr(.BestBefore) + ", " _
                    + "" + .Label.Id.ToString + ", " _
                    + "" + .Label_Totalising.Id.ToString + ", " _
                    + "" + .Label_PartialTotal.Id.ToString + ", " _
                    + "" + .Label_GeneralTotal.Id.ToString + ", " _
                    + "" + .Label_GrandTotal.Id.ToString + ", " _
                    + "" + CStr(.VAT) + ", " _
                    + "'" + Replace(.EAN13, "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(1), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(2), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(3), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(4), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(5), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(6), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(7), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(8), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(9), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(10), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(11), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(12), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(13), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(14), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(15), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(16), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(17), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(18), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(19), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(20), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(21), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(22), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(23), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(24), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(25), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(26), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(27), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(28), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(29), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(30), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(31), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(32), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(33), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(34), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(35), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(36), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(37), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(38), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(39), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(40), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(41), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(42), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(43), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(44), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(45), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(46), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(47), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(48), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(49), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Texts(50), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Descriptions(1), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Descriptions(2), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Descriptions(3), "'", PublicVariables.iSpecChar) + "', " _
                    + "'" + Replace(.Descriptions(4), "'", PublicVariables.iSpecChar) + "', " _
                    + "" + CStr(.TextsFonts(1)) + ", " _
                    + "" + CStr(.TextsFonts(2)) + ", " _
                    + "" + CStr(.TextsFonts(3)) + ", " _
                    + "" + CStr(.TextsFonts(4)) + ", " _
                    + "" + CStr(.TextsFonts(5)) + ", " _
                    + "" + CStr(.TextsFonts(6)) + ", " _
                    + "" + CStr(.TextsFonts(7)) + ", " _
                    + "" + CStr(.TextsFonts(8)) + ", " _
                    + "" + CStr(.TextsFonts(9)) + ", " _
                    + "" + CStr(.TextsFonts(10)) + ", " _
                    + "" + CStr(.KeyNumber) + ", " _
                    + "" + TraceabilityId + ", " _
                    + "" + (.Traceability.UseTraceability).ToString + ", " _
                    + "" + (.UseLongText).ToString + ", " _
                    + "'" + Replace(.LongText, "'", PublicVariables.iSpecChar) + "', " _
                    + "" + .UseNameAsTexts.ToString + ", " _
                    + "" + .NameAsTextCount.ToString + ", " _
                    + "" + .LongTextsStartAt.ToString + ", " _
                    + "" + (.PrintAutomatic).ToString + ", " _
                    + "" + Modified.ToString + " )"

                ' The statement runs on the shared connection; when it throws, the Catch prints
                ' this command's text to the debug output.
                EpCom_OleDBCommand.CommandText = CommandText
                EpCom_OleDBCommand.ExecuteNonQuery()

                'Nove!
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' The new row's ID is read as the highest ID in Articles, relying on IDs that grow
                ' with each insert; all links below use this value.
                EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Articles "
                Article.Id = EpCom_OleDBCommand.ExecuteScalar


                '-- nastav propojeni do tabulky propojujici Articles s Sections
                If (.ToSection) Then
                    ' A section ID of 0 means no section is chosen, so no SectionsPLU link is
                    ' written even for a section article.
                    If (.Section.Id <> 0) Then
                        Call LinkArticleToSection(.ShopID, .Id, .Section.Id)
                    End If
                End If

                '-- nastav propojeni do tabulky propojujici Articles s Scales
                If (.Scale.Id <> 0) Then
                    ' The scale link is written for section articles too, whenever a scale is set.
                    Call LinkArticleToScale(.ShopID, .Id, .Scale.Id)
                End If

                '-- nastav propojeni do tabulky propojujici Articles s Families
                If (.Family.Id <> 0) Then
                    ' A known family ID is linked directly. Otherwise the family is found or
                    ' created by its number on the article's scale, and without a scale no family
                    ' link is written.
                    Call LinkArticleToFamily(.ShopID, .Id, .Family.Id)
                Else
                    If (.Scale.Id <> 0) Then
                        ' Val reads the leading number of the text, so "12" gives 12. An empty or
                        ' non-numeric number gives 0 and sends the article to the reserved family
                        ' 0 below.
                        If (Val(.Family.Number) <> 0) Then
                            Dim FamilyId = CType(Me.GetFamilyIdFromNumber(.Scale.Id, .Family.Number), Long)

                            If (FamilyId <> 0) Then
                                Call LinkArticleToFamily(.ShopID, .Id, FamilyId)
                            Else
                                ' No family with this number exists on the scale, so one is
                                ' created for the article's shop and scale with a generated name;
                                ' for example, number 12 gives "FAM 12". The link then uses
                                ' .Family.Id as it stands after AddFamily returns.
                                .Family.ShopID = .ShopID
                                .Family.Scale.Id = .Scale.Id
                                .Family.Name = "FAM " + .Family.Number
                                Call Me.AddFamily(.Family)
                                Call LinkArticleToFamily(.ShopID, .Id, .Family.Id)
                            End If
                        Else
                            ' Unlike the numbered branch, no family is created here; whatever ID
                            ' the lookup for number 0 returns is linked.
                            Dim FamilyId = CType(Me.GetFamilyIdFromNumber(.Scale.Id, 0), Long) '--- 0 ~ Reserved Family number
                            Call LinkArticleToFamily(.ShopID, .Id, FamilyId)
                        End If
                    End If
                End If

                '-- nové propojení Article -> TextBlock
                Call Me.LinkArticleTextBlocks(Article)

                ' OK is set only after the insert and every link call returned without throwing.
                .OK = True
            End With

            ' Reached on every path that inserted a row, including scale articles that kept a
            ' taken PLU under import option 4.
            Return 0

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            ' Debug.Print output appears only in debug builds. It shows the stack trace, then the
            ' text of the command currently held in EpCom_OleDBCommand, which may be the insert or
            ' an earlier query.
            Debug.Print(Err.StackTrace & Chr(13) & Chr(10) + Chr(13) + Chr(10) + EpCom_OleDBCommand.CommandText)
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "AddArticle", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Tells whether another article in the same scope, section or scale chosen by ToSection,
    ''' already uses this article's Code. The filter ID &lt;&gt; Id leaves out the article's own
    ''' row, so an existing article does not find itself. Returns False when no connection is open
    ''' or the query fails, the same as when no duplicate exists.
    ''' </summary>
    Public Function IsDuplicitArticleCode(ByVal Article As cArticle) As Boolean

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "IsDuplicitArticleCode", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Article

                ' OK is cleared here and never set again by this method, so the passed article
                ' ends up marked False whatever the answer.
                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                If .ToSection Then
                    ' Code is placed unquoted, so it is compared as a number; for example, one
                    ' other article with Code 5 on the same scale gives a count of 1 and True.
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE Code = " + .Code.ToString _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM SectionsPLU WHERE SectionID = " + .Section.Id.ToString + ")"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE Code = " + .Code.ToString _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " + .Scale.Id.ToString + ")"
                End If
                Dim n1 As Integer = EpCom_OleDBCommand.ExecuteScalar
                If (n1 > 0) Then
                    Return True 'v databázi již existuje
                Else
                    Return False 'v databázi neexistuje
                End If

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "IsDuplicitArticleCode", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            '-- něco nebylo v pořádku
            Exit Function
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same scoped check as for Code, but on Name, which is passed as a parameter instead of being
    ''' placed in the text.
    ''' </summary>
    Public Function IsDuplicitArticleName(ByVal Article As cArticle) As Boolean

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "IsDuplicitArticleName", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Article

                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                If .ToSection Then
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE Name = ?" _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM SectionsPLU WHERE SectionID = " + .Section.Id.ToString + ")"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE Name = ?" _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " + .Scale.Id.ToString + ")"
                End If
                ' Apostrophes are replaced with iSpecChar before comparing, because AddArticle
                ' stores names with that same replacement. A name containing an apostrophe
                ' therefore matches its stored form.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Name", Replace(.Name, "'", PublicVariables.iSpecChar))
                Dim n1 As Integer = EpCom_OleDBCommand.ExecuteScalar
                If (n1 > 0) Then
                    Return True 'v databázi již existuje
                Else
                    Return False 'v databázi neexistuje
                End If

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "IsDuplicitArticleName", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            '-- něco nebylo v pořádku
            Exit Function
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same scoped count on the PLU number that AddArticle runs before inserting. Here the
    ''' article's own ID is excluded, so an existing article keeping its PLU is not reported as its
    ''' own duplicate.
    ''' </summary>
    Public Function IsDuplicitArticlePLU(ByVal Article As cArticle) As Boolean

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "IsDuplicitArticlePLU", , , , Nothing)
        If Not (Me.IsConnected) Then Exit Function
        Try
            With Article

                .OK = False

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                If .ToSection Then
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE PLU = " + .PluNumber.ToString _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM SectionsPLU WHERE SectionID = " + .Section.Id.ToString + ")"
                Else
                    EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Articles " _
                    + " WHERE PLU = " + .PluNumber.ToString _
                    + " AND ID <> " + .Id.ToString _
                    + " AND ID IN (SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " + .Scale.Id.ToString + ")"
                End If
                ' Any count above zero means another article in the scope holds this PLU.
                Dim n1 As Integer = EpCom_OleDBCommand.ExecuteScalar
                If (n1 > 0) Then
                    Return True 'v databázi již existuje
                Else
                    Return False 'v databázi neexistuje
                End If

            End With

        Catch ex As Exception
            Dim Err As Exception
            Err = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "IsDuplicitArticlePLU", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Err.Source, Err.Message)
            Err = Nothing

            '-- něco nebylo v pořádku
            Exit Function
        Finally

        End Try

    End Function

#End Region

End Class
