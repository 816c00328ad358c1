' Copies catalogue data between parts of a shop hierarchy that lives in an OLE DB database and is
' mirrored in the in-memory EpCom.Shops tree: a section holds scales, a scale holds families and
' labels, and a family holds articles linked through FamiliesPLU. CopySection, CopyScale and
' CopyFamily each load a source record, point it at its destination owners, insert it and append
' it to the in-memory tree. When AllStructure is True, each of them then queries its children and
' calls the next level down, ending in CopyArticle. The CopyArticles* methods instead overwrite
' chosen columns of one existing article row with the values of another. Every method shares the
' class fields mOk, EpCom_OleDBCommand, EpCom_DataSet and EpCom_OleDBDAdapter, so nested calls
' replace them while an outer call is still running.
Imports System.Data.OleDb
Imports ADOX

Partial Public Class cDatabase

#Region " Members "

#End Region

#Region " Methods "


    ''' <summary>
    ''' Copies one article under another family, scale, section and shop by loading it with the
    ''' source keys and inserting it again with the destination keys. It returns 0 on success or
    ''' when disconnected, and -1 after logging an exception.
    ''' </summary>
    Public Function CopyArticle(ByVal SrcArticleID As Long, ByVal ScrFamilyID As Long, ByVal DestFamilyID As Long, ByVal ScrScaleID As Long, ByVal DestScaleID As Long, ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long) As Long

        ' Entry is logged only when AppLogEnabled is set, while the Catch block below logs errors
        ' regardless.
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticle", "", "", "", Nothing)
        End If

        ' Without a connection nothing is read or written and 0 is returned, which is the same
        ' value a completed copy returns.
        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            ' mOk is a class field shared by every copy method. It is cleared here so the Finally
            ' block sets the success value only when this call reaches its last step.
            mOk = False

            Dim Article As New cArticle

            ' The source keys are set before GetArticle so that the object it fills describes the
            ' source record.
            Article.Id = SrcArticleID
            Article.Family.Id = ScrFamilyID
            Article.Scale.Id = ScrScaleID
            Article.Section.Id = ScrSectionID
            Article.ShopID = ScrShopID

            Me.GetArticle(Article)
            ' The keys are switched to the destination only after loading, so AddArticle stores
            ' the loaded data under the new family, scale, section and shop.
            Article.Family.Id = DestFamilyID
            Article.Scale.Id = DestScaleID
            Article.Section.Id = DestSectionID
            Article.ShopID = DestShopID

            Me.AddArticle(Article, False, False)

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticle", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            ' Finally still runs after this Return, but mOk is False there, so -1 stays the
            ' result.
            Return -1
        Finally
            ' Assigning to the function name sets the value returned when a successful call falls
            ' through to End Function.
            If mOk Then CopyArticle = 0
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the twenty description texts and ten font settings of article DestArticleID with
    ''' those loaded from SrcArticleID. No other column of the destination changes, and the result
    ''' follows the same 0 / -1 scheme as CopyArticle.
    ''' </summary>
    Public Function CopyArticlesDescription(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesDescription", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            ' Only Id is set before loading, unlike CopyArticle, so the source is identified by
            ' its article ID alone.
            Me.GetArticle(Article)

            ' A new command replaces the shared EpCom_OleDBCommand field, so no parameters left
            ' over from an earlier query are carried into this update.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The texts go in as positional ? placeholders, while the fonts are concatenated into
            ' the SQL as literals, so each TextsFonts value must format as something its Font
            ' column accepts.
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description01 = " &
                "?, Description02 = " &
                                                    "?, Description03 = " &
                                                    "?, Description04 = " &
                                                    "?, Description05 = " &
                                                    "?, Description06 = " &
                                                    "?, Description07 = " &
                                                    "?, Description08 = " &
                                                    "?, Description09 = " &
                                                    "?, Description10 = " &
                                                    "?, Description11 = " &
                                                    "?, Description12 = " &
                                                    "?, Description13 = " &
                                                    "?, Description14 = " &
                                                    "?, Description15 = " &
                                                    "?, Description16 = " &
                                                    "?, Description17 = " &
                                                    "?, Description18 = " &
                                                    "?, Description19 = " &
                                                    "?, Description20 = " &
                                                    "?, Font01 = " &
                                                     Article.TextsFonts(1) & ", Font02 = " &
                                                     Article.TextsFonts(2) & ", Font03 = " &
                                                     Article.TextsFonts(3) & ", Font04 = " &
                                                     Article.TextsFonts(4) & ", Font05 = " &
                                                     Article.TextsFonts(5) & ", Font06 = " &
                                                     Article.TextsFonts(6) & ", Font07 = " &
                                                     Article.TextsFonts(7) & ", Font08 = " &
                                                     Article.TextsFonts(8) & ", Font09 = " &
                                                     Article.TextsFonts(9) & ", Font10 = " &
                                                     Article.TextsFonts(10) & "  WHERE Id = " & DestArticleID.ToString
            ' OLE DB matches parameters by position, not by name, so they must be added in the
            ' same order as the ? marks, starting with Description01. A text that is Nothing is
            ' sent as an empty string rather than as a null parameter value.
            For i As Integer = 1 To 20
                EpCom_OleDBCommand.Parameters.AddWithValue("Description" & i.ToString("00"), If(Article.Texts(i), ""))
            Next
            ' The affected-row count is not checked, so a DestArticleID that matches no row
            ' changes nothing and still leads to a 0 result.
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesDescription", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesDescription = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies BestBefore and Shelf from one article row to another and leaves every other column of
    ''' the destination unchanged.
    ''' </summary>
    Public Function CopyArticlesExpiration(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesExpiration", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            Me.GetArticle(Article)

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Both values are concatenated into the statement text, and the destination row is
            ' chosen by its Id alone.
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET BestBefore = " & Article.BestBefore & ", Shelf = " & Article.Shelf & "  WHERE Id = " & DestArticleID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesExpiration", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesExpiration = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies only the Price column. For example, CopyArticlesPrice(5, 9) loads article 5 and
    ''' writes its Price into the row whose Id is 9.
    ''' </summary>
    Public Function CopyArticlesPrice(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesPrice", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            Me.GetArticle(Article)

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Price = " & Article.Price & "  WHERE Id = " & DestArticleID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesPrice", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesPrice = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies the label assignment by writing the source article's Label.Id into the destination's
    ''' Label column, so both rows then hold the same label ID.
    ''' </summary>
    Public Function CopyArticlesLabel(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesLabel", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            Me.GetArticle(Article)

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Label = " & Article.Label.Id & "  WHERE Id = " & DestArticleID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesLabel", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesLabel = 0
        End Try

    End Function

    ''' <summary>
    ''' Copies only the VAT column from the loaded source article to the destination row.
    ''' </summary>
    Public Function CopyArticlesVAT(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesVAT", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            Me.GetArticle(Article)

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET VAT = " & Article.VAT & "  WHERE Id = " & DestArticleID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesVAT", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesVAT = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies Tare and TareNumber in a single statement, so the destination receives both values of
    ''' the pair together.
    ''' </summary>
    Public Function CopyArticlesTare(ByVal SrcArticleID As Long, ByVal DestArticleID As Long) As Long
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyArticlesTare", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Article As New cArticle

            Article.Id = SrcArticleID

            Me.GetArticle(Article)

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Tare = " & Article.Tare & ", TareNumber = " & Article.TareNumber & "  WHERE Id = " & DestArticleID.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Article = Nothing

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyArticlesTare", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyArticlesTare = 0
        End Try

    End Function
    

    ''' <summary>
    ''' Copia una famiglia con tutti i propri articoli all' interno di una bilancia/reparto/punto vendita. Se la nuova famiglia
    ''' esiste la riscrive con i nuovi parametri.
    ''' </summary>
    ''' <param name="ScrFamilyID">Famiglia da copiare </param>
    ''' <param name="DestFamilyID">Famiglia di destinazione identica a quella sorgente</param>
    ''' <param name="ScrScaleID">Bilancia Sorgente</param>
    ''' <param name="DestScaleID">Bilancia Destinazione</param>
    ''' <param name="ScrSectionID">Reparto Sorgente</param>
    ''' <param name="DestSectionID">Reparto Destinazione</param>
    ''' <param name="ScrShopID">Negozio Sorgente</param>
    ''' <param name="DestShopID">Negozio Destinazione</param>
    Public Function CopyFamily(ByVal ScrFamilyID As Long, ByVal DestFamilyID As Long, ByVal ScrScaleID As Long, ByVal DestScaleID As Long, ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long, ByVal AllStructure As Boolean) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyFamily", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Family As New cFamily

            Family.Id = ScrFamilyID
            Family.Scale.Id = ScrScaleID
            Family.Scale.Section.Id = ScrSectionID
            Family.ShopID = ScrShopID

            ' GetFamily fills the object using the source keys. Scale, section and shop are then
            ' switched to the destination before AddFamily inserts it, and the family's own Id is
            ' left as loaded.
            Me.GetFamily(Family)
            Family.Scale.Id = DestScaleID
            Family.Scale.Section.Id = DestSectionID
            Family.ShopID = DestShopID

            Me.AddFamily(Family)

            ' The in-memory tree is updated only after AddFamily returns, so a failed insert jumps
            ' to Catch and leaves EpCom.Shops untouched.
            EpCom.Shops(DestShopID).Sections(DestSectionID).Scales(DestScaleID).Families.Add(Family)

            ' With AllStructure False only the family record is copied. With True, every article
            ' linked to the source family is copied as well.
            If AllStructure Then
                Dim Art As New cArticle

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' Articles are found through the FamiliesPLU link table rather than through a
                ' column of Articles, and they are copied in PLU order.
                EpCom_OleDBCommand.CommandText = "SELECT ID FROM Articles WHERE ID IN ( SELECT ArticleID FROM FamiliesPLU WHERE FamilyID = " & ScrFamilyID.ToString & " ) ORDER BY PLU"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")

                ' The For Each expression is evaluated once, so the loop keeps walking the rows
                ' fetched here even though the nested calls replace EpCom_DataSet.
                For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows

                    ' Family.Id, as it stands after AddFamily, is the destination family.
                    ' CopyArticle's result is not checked, so a failing article is logged inside
                    ' that call, the loop moves on, and this method still returns 0.
                    CopyArticle(CType(Row.Item("ID"), Long), ScrFamilyID, Family.Id, ScrScaleID, DestScaleID, ScrSectionID, DestSectionID, ScrShopID, DestShopID)

                Next

            End If

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyFamily", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyFamily = 0
        End Try

    End Function
    ''' <summary>
    ''' Copies either the single customer ScrCustomerID or the customers linked to the source scale,
    ''' delegating each copy to CopyCustomer. It follows the same 0 / -1 result scheme as the other
    ''' copy methods.
    ''' </summary>
    Public Function CopyCustomers(ByVal ScrCustomerID As Long, ByVal ScrScaleID As Long, ByVal DestScaleID As Long, ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long, ByVal AllStructure As Boolean, ByVal OnlySelected As Boolean) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyCustomers", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Sel = ""
            ' The extra condition is appended after the subquery's closing parenthesis, so it
            ' filters Customers rows and not the ScalesCustomers link.
            If OnlySelected Then
                Sel = " AND Selected = True "
            End If

            ' Either flag selects the list path and ScrCustomerID is then ignored, and
            ' OnlySelected limits that list to rows with Selected = True whether or not
            ' AllStructure is set. With both flags False, only ScrCustomerID is copied.
            If AllStructure Or OnlySelected Then
                Dim Cli As New Customer
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' Customers reach a scale through the ScalesCustomers link table and are copied in
                ' ClientNumber order.
                EpCom_OleDBCommand.CommandText = "SELECT ID FROM Customers WHERE ID IN ( SELECT CustomersID FROM ScalesCustomers WHERE ScaleID = " & ScrScaleID.ToString & " ) " & Sel & " ORDER BY ClientNumber"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Customers")

                For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows

                    ' Each CopyCustomer result is ignored, so one failing customer does not stop
                    ' the remaining rows.
                    CopyCustomer(CType(Row.Item("ID"), Long), ScrScaleID, DestScaleID, ScrSectionID, DestSectionID, ScrShopID, DestShopID)

                Next

            Else
                CopyCustomer(ScrCustomerID, ScrScaleID, DestScaleID, ScrSectionID, DestSectionID, ScrShopID, DestShopID)

            End If

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyCustomers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyCustomers = 0
        End Try

    End Function

    ''' <summary>
    ''' Copia una bilancia con tutte le proprie famiglie all' interno di un reparto/punto vendita. Se la nuova bilancia
    ''' esiste la riscrive con i nuovi parametri.
    ''' </summary>
    Public Function CopyScale(ByVal ScrScaleID As Long, ByVal DestScaleID As Long, ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long, ByVal AllStructure As Boolean) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopyScale", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Scale As New cScale

            Scale.Id = ScrScaleID
            Scale.Section.Id = ScrSectionID
            Scale.ShopID = ScrShopID

            ' Only section and shop are switched to the destination after loading, and the scale's
            ' own Id is not changed here before AddScale.
            Me.GetScale(Scale)
            Scale.Section.Id = DestSectionID
            Scale.ShopID = DestShopID

            Me.AddScale(Scale)

            ' The scale is appended to the in-memory tree only after AddScale has returned without
            ' an exception.
            EpCom.Shops(DestShopID).Sections(DestSectionID).Scales.Add(Scale)

            ' With AllStructure True, every family of the source scale (with its articles) is
            ' copied to the new scale, followed by each numbered label.
            If AllStructure Then
                Dim Fam As New cFamily

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                EpCom_OleDBCommand.CommandText = "SELECT ID FROM Families WHERE ScaleID = " & ScrScaleID.ToString & " ORDER BY FamilyNumber"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Families")
                For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows

                    ' The family ID is passed as both source and destination, and Scale.Id as read
                    ' after AddScale is the destination scale. AllStructure is True on this path,
                    ' so each CopyFamily also copies its articles.
                    CopyFamily(CType(Row.Item("ID"), Long), CType(Row.Item("ID"), Long), ScrScaleID, Scale.Id, ScrSectionID, DestSectionID, ScrShopID, DestShopID, AllStructure)

                Next

                ' The nested CopyFamily calls have replaced the shared command and dataset fields,
                ' so fresh ones are created before the label query reuses the shared adapter.
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                EpCom_OleDBCommand.CommandText = "SELECT ID, LabelNumber FROM Labels WHERE ScaleID = " & ScrScaleID.ToString & " ORDER BY ID"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Labels")

                For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows
                    ' Labels whose LabelNumber is 0 are skipped. For example, rows (ID 3,
                    ' LabelNumber 0) and (ID 4, LabelNumber 2) lead to a single call,
                    ' CopyLabel(Scale.Id, 4).
                    If Row.Item("LabelNumber") <> 0 Then
                        CopyLabel(Scale.Id, CType(Row.Item("ID"), Long))
                    End If
                Next

            End If

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyScale = 0
        End Try

    End Function

    ''' <summary>
    ''' Copia un reparto con tutte le proprie bilance all' interno di un punto vendita. Se il nuovo reparto
    ''' esiste lo riscrive con i nuovi parametri.
    ''' </summary>
    Public Function CopySection(ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long, ByVal AllStructure As Boolean) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "CopySection", "", "", "", Nothing)
        End If

        If Not Me.IsConnected Then
            Return 0
        End If

        Try

            mOk = False

            Dim Section As New cSection

            Section.Id = ScrSectionID
            Section.ShopId = ScrShopID

            ' The section is loaded by its source ID and shop, and only the shop is switched
            ' before AddSection, so the loaded Id is kept.
            Me.GetSection(Section)

            Section.ShopId = DestShopID

            Me.AddSection(Section)

            ' The in-memory shop receives the section only after AddSection has returned without
            ' an exception.
            EpCom.Shops(DestShopID).Sections.Add(Section)

            If AllStructure Then
                Dim Sca As New cScale

                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet

                ' Scales belonging to the source section are copied in ScaleNumber order.
                EpCom_OleDBCommand.CommandText = "SELECT ID FROM Scales WHERE SectionID = " & ScrSectionID.ToString & " ORDER BY ScaleNumber"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
                For Each Row As DataRow In EpCom_DataSet.Tables(0).Rows
                    ' Each scale keeps its own ID as both source and destination and is placed
                    ' under Section.Id as read after AddSection. AllStructure is True here, so the
                    ' copy continues down through families, articles and labels.
                    CopyScale(CType(Row.Item("ID"), Long), CType(Row.Item("ID"), Long), ScrSectionID, Section.Id, ScrShopID, DestShopID, AllStructure)

                Next
            End If

            mOk = True

        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopySection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopySection = 0
        End Try

    End Function

#End Region

End Class
