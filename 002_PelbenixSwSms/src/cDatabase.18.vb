' Writes scale data to an OLE DB database through the shared connection, command and adapter
' fields of cDatabase: it inserts customers, tickets and ticket lines, updates articles and
' traceability records, and rewrites article codes in bulk. Each public method checks IsConnected
' and builds SQL text that mixes values joined into the statement with positional ? parameters. It
' returns 0 on success, or -1 after logging the exception and clearing mOk. Inserts read the new
' key back with SELECT MAX(ID) and store it on the object, where later steps need it: AddTicket
' passes it to AddTicketItem, and AddCustomer links with it. Each step assigns a new OleDbCommand
' to the same EpCom_OleDBCommand field, so a nested call replaces the caller's command, and the
' caller builds a fresh one afterwards.
#Region "Imports"

Imports System.Data.OleDb

#End Region

Partial Public Class cDatabase

#Region "Add"

    ''' <summary>
    ''' Inserts Customer and updates the object in place with the stored Number and the new Id.
    ''' Returns 0 with Customer.OK True, or -1 with OK False after logging. A client number already
    ''' in use within the target group is replaced rather than rejected, so the stored Number can
    ''' differ from the one passed in.
    ''' </summary>
    Public Function AddCustomer(ByVal Customer As Customer, _
                                ByVal Modified As Boolean, _
                                Optional ByVal Copy As Boolean = False) As Long
        'Aggiunge un utente al database

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "AddCustomer", "", "", "", Nothing)

        ' Without a connection the function returns Long's default 0 and leaves Customer.OK as it
        ' was.
        If Not IsConnected Then Exit Function

        Try

            ' Cleared first so that any exception below leaves OK False; it becomes True only
            ' after the insert and both links have run.
            Customer.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The scope of the duplicate check follows ToSection. With it, client numbers are
            ' compared among customers linked to Customer.Section through SectionsCustomers;
            ' without it, among those linked to ScaleID through ScalesCustomers. A number used by
            ' a customer of another scale or section is not a clash.
            If Customer.ToSection Then
                EpCom_OleDBCommand.CommandText = _
                "SELECT COUNT(*) FROM Customers " & _
                " WHERE ClientNumber = " & Customer.Number.ToString & _
                " AND ID IN " & _
                "(SELECT CustomersId FROM SectionsCustomers WHERE SectionID = " & Customer.Section.Id.ToString & ")"
            Else
                EpCom_OleDBCommand.CommandText = _
                "SELECT COUNT(*) FROM Customers " & _
                " WHERE ClientNumber = " & Customer.Number.ToString & _
                " AND ID IN " & _
                "(SELECT CustomersId FROM ScalesCustomers WHERE ScaleID = " & Customer.ScaleID.ToString & ")"
            End If

            ' ExecuteScalar returns the count as an Object. Any match, for example a count of 1
            ' for Number 15, makes the helper pick another free number, which is then inserted.
            ' The helpers may use the shared command field, which is why a new command is built
            ' next.
            If EpCom_OleDBCommand.ExecuteScalar > 0 Then
                If Customer.ToSection Then
                    Customer.Number = GetNextFreeCustomerNumberInSection(Customer.Section.Id)
                Else
                    Customer.Number = GetNextFreeCustomerNumber(Customer.ScaleID)
                End If
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' ShopID, Number and Modified are joined into the text, and the five strings are bound
            ' as ? parameters. OLE DB binds ? by position, so the AddWithValue calls must keep the
            ' column order Name, Data01 to Data04. The If(x, "") form sends Nothing as an empty
            ' string.
            EpCom_OleDBCommand.CommandText = _
                "INSERT INTO Customers " & _
                "(ShopID, ClientNumber, Name, Data01, Data02, Data03, Data04, Modified ) " & _
                "VALUES " & _
                "(" & _
                Customer.ShopID.ToString & ", " & _
                Customer.Number.ToString & ", " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                Modified.ToString & " )"
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Customer.Name, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Customer.Data1, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Customer.Data2, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Customer.Data3, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Customer.Data4, ""))
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Takes the highest ID in the table as the key of the row just inserted. This relies
            ' on no other insert into Customers happening between the two commands.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Customers "
            Customer.Id = CType(EpCom_OleDBCommand.ExecuteScalar, Long)

            ' Section linking needs both ToSection and a nonzero section Id. Scale linking below
            ' depends only on ScaleID, so a section customer with a nonzero ScaleID is linked to
            ' both.
            If Customer.ToSection Then
                If Customer.Section.Id <> 0 Then
                    LinkCustomerToSection(Customer.ShopID, Customer.Id, Customer.Section.Id)
                End If
            End If

            If Customer.ScaleID <> 0 Then
                LinkCustomerToScale(Customer.ShopID, Customer.Id, Customer.ScaleID)
            End If

            Customer.OK = True

            ' Callers can check either this return value or Customer.OK; both report the same
            ' outcome once the Try block is entered.
            Return 0

        Catch ex As Exception
            ' Errors are logged with the machine name and user name, and the class-wide mOk flag
            ' is cleared. Nothing already inserted is removed, so a failure after the INSERT
            ' leaves the row in Customers while Customer.OK stays False.
            Dim exErr As Exception = ex
            'ex.message non sempre è comprensibile per l'operatore
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "AddCustomer", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Stores a ticket header in Tickets and then each of its lines through AddTicketItem. Returns
    ''' 0 with Ticket.OK True only when the header and every line were written; without a connection
    ''' it returns the default 0 and leaves OK unchanged.
    ''' </summary>
    Public Function AddTicket(ByVal Ticket As Ticket, _
                              ByVal Modified As Boolean, _
                              Optional ByVal Copy As Boolean = False) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "AddTicket", "", "", "", Nothing)

        If Not IsConnected Then Exit Function

        Try

            ' Reset so that an exception, or a failed line below, leaves the ticket marked as not
            ' stored.
            Ticket.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Four ? parameters are bound in this order: TicketNumberCustom, TicketFileName,
            ' OrderNumber, BatchNumber, matching the placeholders from left to right. TicketDate
            ' is joined as quoted text and TicketTime uses the long time format, so both follow
            ' the current culture. GrossAmount and Discount are always written as 0, and Amount
            ' takes TotalPrice passed through ZamenCiarku.
            EpCom_OleDBCommand.CommandText = _
            "INSERT INTO Tickets " & _
            "(TicketType, TicketNumber, TicketNumberCustom, TicketFileName, ScaleSection, ScaleNumber, OperatorNumber, ClientNumber, TicketDate, TicketTime, TicketLines, Canceled, Positive, Amount, GrossAmount, Discount, OrderNumber, BatchNumber, Modified ) " & _
            "VALUES " & _
            "(" & CInt(Ticket.TicketType).ToString & ", " & Ticket.TicketNumber.ToString & ", ?, ?, " & Ticket.SectionNumber & ", " & Ticket.ScaleNumber & ", " & _
            Ticket.OperatorNumber & ", " & Ticket.ClientNumber & ",  '" & Ticket.TicketDate & "', '" & FormatDateTime(Ticket.TicketTime, DateFormat.LongTime) & "'," & Ticket.NumberOfItems & ", " & Ticket.Cancelled.ToString & ", " & Ticket.Positive.ToString & ", " & ZamenCiarku(Ticket.TotalPrice.ToString) & ", " & "0, " & "0,  " & "?, " & "?," & Modified.ToString & " )"
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Ticket.TicketNumberCustom, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Ticket.TicketFileName, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Ticket.OrderNumber, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Ticket.BatchNumber, ""))
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Tickets "
            ' This header Id is what each TicketItem row references through its TicketId column.
            Ticket.Id = CType(EpCom_OleDBCommand.ExecuteScalar, Long)

            ' TICKET ITEMS
            'lo faccio direttamente dentro la creazione del biglietto
            Dim ItemsFailed As Boolean = False
            ' Each line receives the header's number and Id before it is inserted. The loop keeps
            ' going after a failed line, so the remaining lines are still attempted, and rows
            ' already written are not removed.
            For Each TicketItem As TicketItem In Ticket.Items
                ' AddTicketItem catches its own errors and returns -1. Any such result leaves
                ' Ticket.OK False and makes this method return -1.
                TicketItem.TicketNumber = Ticket.TicketNumber
                TicketItem.TicketId = Ticket.Id
                If AddTicketItem(TicketItem, Modified) <> 0 Then ItemsFailed = True
            Next

            ' The header row and the successful lines stay in the database even on this path.
            If ItemsFailed Then Return -1

            Ticket.OK = True

            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex
            'ex.message non sempre è comprensibile per l'operatore
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "AddTicket", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Inserts one ticket line. TicketId must already hold the header's Id, as AddTicket sets it
    ''' before the call. Returns 0 with TicketItem.OK True and the new Id, or -1 after logging;
    ''' without a connection it returns the default 0.
    ''' </summary>
    Public Function AddTicketItem(ByVal TicketItem As TicketItem, _
                              ByVal Modified As Boolean, _
                              Optional ByVal Copy As Boolean = False) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "AddTicketItem", "", "", "", Nothing)

        If Not IsConnected Then Exit Function

        Try

            TicketItem.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Bound parameters in order: ProductCodeCustom, OrderNumber, BatchNumber. UnitPrice,
            ' Weight and TotalPrice go through ZamenCiarku before being joined into the text.
            ' Booleans are joined with ToString, giving True or False.
            EpCom_OleDBCommand.CommandText = _
                "INSERT INTO TicketItems " & _
                "(TicketId, ItemNumber, Positive, Canceled, ProductCode, ProductCodeCustom, ProductUnitPrice, Weighed, Weight, TotalPrice, Bovine, OrderNumber, BatchNumber, Modified ) " & _
                "VALUES " & _
                "(" & TicketItem.TicketId.ToString & ", " & TicketItem.LineNumber.ToString & ", " & TicketItem.Positive.ToString & ", " & TicketItem.Canceled.ToString & ", " & TicketItem.ProductCode.ToString & ",  ?, " & ZamenCiarku(TicketItem.UnitPrice.ToString) & ", " & TicketItem.Weighed.ToString & ", " & ZamenCiarku(TicketItem.Weight.ToString) & ", " & ZamenCiarku(TicketItem.TotalPrice.ToString) & ", " & TicketItem.BovineCard.ToString & ",  ?,  ?, " & Modified.ToString & " )"
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(TicketItem.ProductCodeCustom, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(TicketItem.OrderNumber, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(TicketItem.BatchNumber, ""))
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Same MAX(ID) lookup as for tickets; the line's Id is the newest row in TicketItems.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM TicketItems "
            TicketItem.Id = CType(EpCom_OleDBCommand.ExecuteScalar, Long)

            TicketItem.OK = True

            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex
            'ex.message non sempre è comprensibile per l'operatore
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "AddTicketItem", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try
    End Function

#End Region

#Region "Update"

    ''' <summary>
    ''' Rewrites every listed column of the Articles row whose Id equals Article.Id and marks it
    ''' Modified. It then links the article to its section, scale and family and calls
    ''' LinkArticleTextBlocks. Returns 0 with Article.OK True, or -1 with OK False. An Id with no
    ''' matching row updates nothing and still returns 0 unless a later step throws.
    ''' </summary>
    Public Function UpdateArticle(ByVal Article As cArticle) As Long
        'Aggiorna un articolo

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateArticle", "", "", "", Nothing)

        If Not IsConnected Then Exit Function

        Try

            ' A Traceability Id of 0 or below is written as the SQL keyword Null, so the article's
            ' TraceabilityId holds no link instead of 0.
            Dim sTraceabilityId As String = "Null"

            If Article.Traceability.Id > 0 Then
                sTraceabilityId = Article.Traceability.Id.ToString
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Tare has its decimal comma replaced by a point so the literal parses as a number
            ' under a comma-decimal culture; for example 0,125 becomes 0.125. The other numeric
            ' and Boolean properties are joined as they convert to string.
            EpCom_OleDBCommand.CommandText = _
                "UPDATE Articles " & _
                "SET Code = " & Article.Code & ", " & _
                "PLU = " & Article.PluNumber & ", " & _
                "Price = " & Article.Price & ", " & _
                "Weighed = " & Article.Weighed & ", " & _
                "Shelf = " & Article.Shelf & ", " & _
                "Font = " & Article.Font & ", " & _
                "Name = ?, " & _
                "Tare = " & Article.Tare.ToString.Replace(",", ".") & ", " & _
                "TareNumber = " & Article.TareNumber & ", " & _
                "BestBefore = " & Article.BestBefore & ", " & _
                "Label = " & Article.Label.Id & ", " & _
                "LabelTotalizing = " & Article.Label_Totalising.Id & ", " & _
                "LabelTPartial = " & Article.Label_PartialTotal.Id & ", " & _
                "LabelTGeneral = " & Article.Label_GeneralTotal.Id & ", " & _
                "LabelTGrand = " & Article.Label_GrandTotal.Id & ", " & _
                "VAT = " & Article.VAT & ", " & _
                "EAN13 = ?, " & _
                "Description01 = ?, " & _
                "Description02 = ?, " & _
                "Description03 = ?, " & _
                "Description04 = ?, " & _
                "Description05 = ?, " & _
                "Description06 = ?, " & _
                "Description07 = ?, " & _
                "Description08 = ?, " & _
                "Description09 = ?, " & _
                "Description10 = ?, " & _
                "Description11 = ?, " & _
                "Description12 = ?, " & _
                "Description13 = ?, " & _
                "Description14 = ?, " & _
                "Description15 = ?, " & _
                "Description16 = ?, " & _
                "Description17 = ?, " & _
                "Description18 = ?, " & _
                "Description19 = ?, " & _
                "Description20 = ?, " & _
                "Description21 = ?, " & _
                "Description22 = ?, " & _
                "Description23 = ?, " & _
                "Description24 = ?, " & _
                "Description25 = ?, " & _
                "Description26 = ?, " & _
                "Description27 = ?, " & _
                "Description28 = ?, " & _
                "Description29 = ?, " & _
                "Description30 = ?, " & _
                "Description31 = ?, " & _
                "Description32 = ?, " & _
                "Description33 = ?, " & _
                "Description34 = ?, " & _
                "Description35 = ?, " & _
                "Description36 = ?, " & _
                "Description37 = ?, " & _
                "Description38 = ?, " & _
                "Description39 = ?, " & _
                "Description40 = ?, " & _
                "Description41 = ?, " & _
                "Description42 = ?, " & _
                "Description43 = ?, " & _
                "Description44 = ?, " & _
                "Description45 = ?, " & _
                "Description46 = ?, " & _
                "Description47 = ?, " & _
                "Description48 = ?, " & _
                "Description49 = ?, " & _
                "Description50 = ?, " & _
                "ProductDesc02 = ?, " & _
                "ProductDesc03 = ?, " & _
                "ProductDesc04 = ?, " & _
                "ProductDesc05 = ?, " & _
                "Font01 = " & Article.TextsFonts(1) & ", " & _
                "Font02 = " & Article.TextsFonts(2) & ", " & _
                "Font03 = " & Article.TextsFonts(3) & ", " & _
                "Font04 = " & Article.TextsFonts(4) & ", " & _
                "Font05 = " & Article.TextsFonts(5) & ", " & _
                "Font06 = " & Article.TextsFonts(6) & ", " & _
                "Font07 = " & Article.TextsFonts(7) & ", " & _
                "Font08 = " & Article.TextsFonts(8) & ", " & _
                "Font09 = " & Article.TextsFonts(9) & ", " & _
                "Font10 = " & Article.TextsFonts(10) & ", " & _
                "KeyNumber = " & Article.KeyNumber & ", " & _
                "TraceabilityId = " & sTraceabilityId & ", " & _
                "UseTraceability = " & Article.Traceability.UseTraceability & ", " & _
                "UseContText = " & Article.UseLongText & ", " & _
                "ContinuousText = ?, " & _
                "UseNameAsTexts = " & Article.UseNameAsTexts & ", " & _
                "NameAsTextCount = " & Article.NameAsTextCount & ", " & _
                "LongTextsStartAt = ?, " & _
                "AutoPrint = " & Article.PrintAutomatic & ", " & _
                "Modified = True " & _
                " WHERE Id = " & Article.Id.ToString
            ' The 58 ? placeholders are bound by position. The order is Name, EAN13, then Texts(1)
            ' to Texts(50) for Description01 to Description50, and Descriptions(1) to
            ' Descriptions(4) for ProductDesc02 to ProductDesc05. LongText follows for
            ' ContinuousText and LongTextsStartAt for its own column. Adding or moving a
            ' placeholder in the SQL needs the same change here.
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Name, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.EAN13, ""))
            For i As Integer = 1 To 50
                EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Texts(i), ""))
            Next
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Descriptions(1), ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Descriptions(2), ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Descriptions(3), ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.Descriptions(4), ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Article.LongText, ""))
            ' CStr turns the number into text; the If only takes effect if that text is Nothing.
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(CStr(Article.LongTextsStartAt), ""))
            EpCom_OleDBCommand.ExecuteNonQuery()

            ' Each link is made only for a nonzero Id, so a zero section, scale or family Id skips
            ' that call.
            If Article.Section.Id <> 0 Then
                LinkArticleToSection(Article.ShopID, Article.Id, Article.Section.Id)
            End If

            If Article.Scale.Id <> 0 Then
                LinkArticleToScale(Article.ShopID, Article.Id, Article.Scale.Id)
            End If

            If Article.Family.Id <> 0 Then
                LinkArticleToFamily(Article.ShopID, Article.Id, Article.Family.Id)
            End If

            'Legge i nomi dei campi del database per controllare
            'se gli articoli e le etichette interessate hanno i corrispondenti
            'campi assegnati e nel caso li inserisce.
            'Azione automatica che evita di doverli inserire manualmente
            'per ogni articolo.
            LinkArticleTextBlocks(Article)

            Article.OK = True

            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex

            ' OK is reset here instead of at the start, so it keeps its previous value until an
            ' error occurs or the update completes.
            Article.OK = False

            'ex.message non sempre è comprensibile per l'operatore
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateArticle", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the name and the forty descriptions of one Traceability row. The 41 parameters
    ''' are bound in order: Name first, then Description(1) to Description(40) for Description01 to
    ''' Description40. Returns 0 with OK True, or -1 with OK False.
    ''' </summary>
    Public Function UpdateTraceability(ByVal Traceability As Traceability) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateTraceability", "", "", "", Nothing)

        If Not IsConnected Then Exit Function

        Try

            Traceability.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = _
                "UPDATE Traceability " & _
                "SET TraceabilityName = ?, " & _
                "Description01 = ?, " & _
                "Description02 = ?, " & _
                "Description03 = ?, " & _
                "Description04 = ?, " & _
                "Description05 = ?, " & _
                "Description06 = ?, " & _
                "Description07 = ?, " & _
                "Description08 = ?, " & _
                "Description09 = ?, " & _
                "Description10 = ?, " & _
                "Description11 = ?, " & _
                "Description12 = ?, " & _
                "Description13 = ?, " & _
                "Description14 = ?, " & _
                "Description15 = ?, " & _
                "Description16 = ?, " & _
                "Description17 = ?, " & _
                "Description18 = ?, " & _
                "Description19 = ?, " & _
                "Description20 = ?, " & _
                "Description21 = ?, " & _
                "Description22 = ?, " & _
                "Description23 = ?, " & _
                "Description24 = ?, " & _
                "Description25 = ?, " & _
                "Description26 = ?, " & _
                "Description27 = ?, " & _
                "Description28 = ?, " & _
                "Description29 = ?, " & _
                "Description30 = ?, " & _
                "Description31 = ?, " & _
                "Description32 = ?, " & _
                "Description33 = ?, " & _
                "Description34 = ?, " & _
                "Description35 = ?, " & _
                "Description36 = ?, " & _
                "Description37 = ?, " & _
                "Description38 = ?, " & _
                "Description39 = ?, " & _
                "Description40 = ? " & _
                " WHERE Id = " & Traceability.Id.ToString
            EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Traceability.Name, ""))
            For i As Integer = 1 To 40
                EpCom_OleDBCommand.Parameters.AddWithValue("?", If(Traceability.Description(i), ""))
            Next
            EpCom_OleDBCommand.ExecuteNonQuery()

            Traceability.OK = True
            Return 0

        Catch ex As Exception
            ' The message goes to the debug output as well as to the error log.
            System.Diagnostics.Debug.Print(ex.Message)
            'ex.message non sempre è comprensibile per l'operatore
            Traceability.OK = False
            Dim exErr As Exception = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateTraceability", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try
    End Function

#End Region

#Region "BatchOperations"

    ''' <summary>
    ''' Rewrites the code of each selected article on BatchOperation.ScaleId. It splits the code
    ''' into a head, a PLU part and a tail, then replaces or drops the head and tail as the batch
    ''' settings ask. Each rewritten row has Selected set to False; rows left unchanged stay
    ''' selected. Returns 0 even when no row changes, or -1 after logging; rows written before an
    ''' error keep their new code.
    ''' </summary>
    Public Function ChangeArticleCode(ByVal BatchOperation As BatchOperation) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ChangeArticleCode", "", "", "", Nothing)

        If Not IsConnected Then Exit Function

        Try

            Dim CodiceArticolo As String

            'Carica l'elenco
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Only articles flagged Selected and listed in ScalesPLU for the chosen scale are
            ' processed.
            EpCom_OleDBCommand.CommandText = _
            "SELECT Id, Code FROM Articles " & _
            " WHERE Selected = True " & _
            " AND ID IN " & _
            "(SELECT ArticleId FROM ScalesPLU WHERE ScaleID = " & BatchOperation.ScaleId.ToString & ")"

            ' Rows are copied into a new DataSet through the shared adapter. The loop therefore
            ' reads a disconnected copy, and the UPDATE commands issued inside it do not disturb
            ' the iteration.
            EpCom_DataSet = New DataSet
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Articles")

            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                For Each oRow As DataRow In EpCom_DataSet.Tables(0).Rows
                    ' Null codes and codes not greater than zero are skipped. The comparison with
                    ' 0 is made on the Object item through late binding.
                    If IsDBNull(oRow.Item("Code")) = False Then
                        If oRow.Item("Code") > 0 Then
                            CodiceArticolo = oRow.Item("Code").ToString

                            If CodiceArticolo.Length > 0 Then

                                Dim CodiceSegmento2 As String = ""
                                Dim CodiceSegmento1 As String = ""
                                Dim CodiceSegmento3 As String = ""
                                Dim CodiceTotale As String = ""

#Region "test1"
                                'Estrae il codice dell'articolo

                                'Esempio di codice
                                'CodiceArticolo concesso = 0000P12345S
                                'Esempio di comando
                                'Prefix = 007
                                'Suffix = S
                                'PluCodeLength = 5
                                'PluCodeStart = 5
                                'Seleziona
                                'CodiceSegmento1 = 0000P
                                'CodiceSegmento2 = 12345
                                'CodiceSegmento3 = S

                                'Sposta il codice
                                If BatchOperation.PluCodeLength > CodiceArticolo.Length Then
                                    ' A code shorter than PluCodeLength becomes the whole PLU
                                    ' part, padded with leading zeros. Code 42 with PluCodeLength
                                    ' 5 gives 00042 and the head stays empty; the extraction below
                                    ' does not apply, because 5 + PluCodeStart - 1 is more than 2.
                                    CodiceSegmento2 = CodiceArticolo.PadLeft(BatchOperation.PluCodeLength, "0"c)
                                End If

                                'Sposta il codice
                                'Notice: al limite
                                If BatchOperation.PluCodeLength = CodiceArticolo.Length Then
                                    ' Equal lengths take the whole code as the PLU part. With
                                    ' PluCodeStart 1 the extraction below gives the same result;
                                    ' with a later start the extraction is skipped.
                                    CodiceSegmento2 = CodiceArticolo
                                End If

                                'Estrae il codice
                                'Notice: Corretto il limite
                                If BatchOperation.PluCodeLength + BatchOperation.PluCodeStart - 1 <= CodiceArticolo.Length Then
                                    ' PluCodeStart is 1-based. Example: Code 123456789,
                                    ' PluCodeStart 3, PluCodeLength 4. Since 4 + 3 - 1 = 6 fits in
                                    ' 9 characters, the PLU part is 3456 and the head is 12.
                                    ' Because 4 + 2 is below 9, the tail is 789. When the part
                                    ' would run past the end of a code longer than PluCodeLength,
                                    ' no branch sets the PLU part and the row is skipped below.
                                    CodiceSegmento2 = _
                                        CodiceArticolo.Substring(BatchOperation.PluCodeStart - 1, BatchOperation.PluCodeLength)
                                    'Prende la porzione prima dal secondo segmento
                                    CodiceSegmento1 = _
                                        CodiceArticolo.Substring(0, BatchOperation.PluCodeStart - 1)
                                    'Se il secondo segmento e il primo segmento non coprono
                                    'tutto l'articolo usa il terzo segmento
                                    If CodiceSegmento2.Length + CodiceSegmento1.Length < CodiceArticolo.Length Then
                                        CodiceSegmento3 = _
                                        CodiceArticolo.Substring(CodiceSegmento2.Length + CodiceSegmento1.Length, CodiceArticolo.Length - (CodiceSegmento2.Length + CodiceSegmento1.Length))
                                    End If
                                End If

                                ' Add and Change both put Prefix in place of the head, and Delete
                                ' empties it. Any other type, or ChangePrefix False, keeps the
                                ' head taken from the code.
                                If BatchOperation.ChangePrefix Then
                                    If BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Add Then
                                        CodiceSegmento1 = BatchOperation.Prefix
                                    End If
                                    If BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Change Then
                                        CodiceSegmento1 = BatchOperation.Prefix
                                    End If
                                    If BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Delete Then
                                        CodiceSegmento1 = ""
                                    End If
                                End If

                                If BatchOperation.ChangeSuffix Then
                                    If BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Add Then
                                        ' A suffix is fitted only while head plus PLU part are
                                        ' under 6 characters, and it is cut so the three parts
                                        ' total at most 6. In the example with the prefix deleted,
                                        ' 0 + 4 leaves z = 2, so Suffix XYZ becomes XY and the
                                        ' code becomes 3456XY. With head 12 kept, 2 + 4 is not
                                        ' under 6, so the extracted tail 789 stays.
                                        If CodiceSegmento1.Length + CodiceSegmento2.Length < 6 Then
                                            Dim z As Integer = 6 - (CodiceSegmento1.Length + CodiceSegmento2.Length)
                                            If BatchOperation.Suffix.Length < z Then z = BatchOperation.Suffix.Length
                                            CodiceSegmento3 = BatchOperation.Suffix.Substring(0, z)
                                        End If
                                    End If
                                    ' Change follows the same length rule as Add; an empty Suffix
                                    ' gives z = 0 and an empty tail.
                                    If BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Change Then
                                        If CodiceSegmento1.Length + CodiceSegmento2.Length < 6 Then
                                            Dim z As Integer = 6 - (CodiceSegmento1.Length + CodiceSegmento2.Length)
                                            If BatchOperation.Suffix.Length < z Then z = BatchOperation.Suffix.Length
                                            CodiceSegmento3 = BatchOperation.Suffix.Substring(0, z)
                                        End If
                                    End If
                                    ' Delete empties the tail whatever the lengths are.
                                    If BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Delete Then
                                        CodiceSegmento3 = ""
                                    End If
                                End If

                                ' The parts are joined as head, PLU part, tail, and the result is
                                ' stored in Code as a bound string parameter.
                                If CodiceSegmento1.Length > 0 Then
                                    CodiceTotale = CodiceSegmento1 + CodiceSegmento2
                                Else
                                    CodiceTotale = CodiceSegmento2
                                End If


                                If CodiceSegmento3.Length > 0 Then
                                    CodiceTotale = CodiceTotale + CodiceSegmento3
                                End If

#End Region

                                ' A code without the chosen PLU part (it ends before the part
                                ' does) leaves the row unchanged and still selected, as the dialog
                                ' refuses such a sample.
                                If CodiceSegmento2.Length = 0 Then
                                    'non fare
                                Else
                                    EpCom_OleDBCommand = New OleDbCommand
                                    EpCom_OleDBCommand.CommandType = CommandType.Text
                                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                                    ' The code is written and Selected cleared in one statement,
                                    ' so a row is not processed again by a later run unless it is
                                    ' selected again.
                                    EpCom_OleDBCommand.CommandText = _
                                        "Update Articles " & _
                                            " Set Code = ?, " & _
                                            " Selected = False " & _
                                            " WHERE ID = " & oRow.Item("Id")
                                    EpCom_OleDBCommand.Parameters.AddWithValue("?", CodiceTotale)
                                    EpCom_OleDBCommand.ExecuteNonQuery()

                                    ' Prints the SQL text with its ? placeholder, not the bound
                                    ' code.
                                    Debug.Print(EpCom_OleDBCommand.CommandText)
                                End If

                            Else
                                'non fare
                            End If


                        End If

                    End If

                Next
            End If


            ' Reached whether or not any row qualified; an empty selection still returns 0.
            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex
            'ex.message non sempre è comprensibile per l'operatore
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "ChangeArticleCode", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally
        End Try

    End Function


#End Region

End Class
