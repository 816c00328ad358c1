' Adds label and scale records to the OLE DB database and deletes a shop together with its
' dependent rows, as part of the partial cDatabase class. Each method logs its entry when
' application logging is on, leaves early when the connection is down, and then runs text SQL
' statements over the shared EpCom_OleDBConnection, mostly creating a fresh EpCom_OleDBCommand for
' each statement. Strings are embedded as quoted literals with single quotes doubled, while
' numbers and Booleans are embedded unquoted. New rows get their Id from SELECT MAX(ID), and
' AddScale then hands that Id to the scale's child collections and its type-specific setup.
' Results follow one convention: -1 after a logged exception, 0 otherwise, with the object's OK
' flag marking a completed operation.
Imports System.Data.OleDb
Imports System.Math
Imports ADOX
Partial Public Class cDatabase

#Region " M E M B E R S "

#End Region

#Region " P U B L I C   M E T H O D S "

#Region " Labels "

    ''' <summary>
    ''' Inserts one label row built from the cLabel fields and writes the new row's ID back into
    ''' Label.Id. Returns 0 when it finishes and -1 when an exception was caught and logged.
    ''' Label.OK is True only after both the insert and the ID lookup succeed.
    ''' </summary>
    Public Function AddLabel(ByVal Label As cLabel) As Long

        ' Entry is logged before the connection check, so a call is recorded even when it does
        ' nothing.
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "AddLabel", "", "", "", Nothing)
        End If
        ' When not connected, the method returns the default Long value 0 before the Try block,
        ' and Label.OK keeps whatever value it had.
        If IsConnected = False Then
            Exit Function
        End If

        Try

            ' OK is cleared first so any exception below leaves it False; the Catch block also
            ' resets it explicitly.
            Label.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Labels " & _
                                             " WHERE LabelNumber = " & Label.Number.ToString & " "
            If EpCom_OleDBCommand.ExecuteScalar() > 0 Then

            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' The column list and the VALUES list are matched purely by position, so a column
            ' added, removed or reordered here must be changed in the same place in both lists.
            ' ScaleId and Number go in unquoted as numbers. Every other value is trimmed and has
            ' each ' doubled to '' so that text such as O'Brien becomes 'O''Brien' and stays
            ' inside its SQL string literal.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Labels " & _
                                             "(ScaleID, Name, LabelNumber, LabelHeight, " & _
                                             "LabelDescription, Text1, Text2, " & _
                                             "Text3, Text4, Text5, Text6, Text7, " & _
                                             "Text8, Text9, Text10, PluDescription1, " & _
                                             "PluDescription2, PluDescription3, " & _
                                             "PluDescription4, PluDescription5, " & _
                                             "PluDescription6, PluDescription7, " & _
                                             "PluDescription8, PluDescription9, " & _
                                             "PluDescription10, Weight, Tare, " & _
                                             "PriceOperations, AmountTotal, Euro, " & _
                                             "Barcode, PackagingDate, Expiry, " & _
                                             "BestBefore, TotalLabelDescription, " & _
                                             "PrintText1, PrintText2, PrintText3, " & _
                                             "PrintText4, PrintText5, BatchNumber, " & _
                                             "FreeText1, FreeText2, FreeText3, " & _
                                             "FreeText4, FreeText5, FreeText6, " & _
                                             "FreeText7, FreeText8, FreeText9, " & _
                                             "FreeText10, " & _
                                             "TLabelType, TLabelHeight, TLabelDescription, TPluDescription1, " & _
                                             "TPluDescription2, TPluDescription3, " & _
                                             "TPluDescription4, TPluDescription5, " & _
                                             "TPluDescription6, TPluDescription7, " & _
                                             "TPluDescription8, TPluDescription9, " & _
                                             "TPluDescription10, TWeight, TTare, " & _
                                             "TPriceOperations, TAmountTotal, TEuro, " & _
                                             "TBarcode, TPackagingDate, TExpiry, " & _
                                             "TBestBefore, TBatchNumber ) VALUES (" & _
                                             CType(Label.ScaleId, String) & ", '" & _
                                             Replace(Trim(Label.Name), "'", "''") & "', " & _
                                             Label.Number.ToString & ", '" & _
                                             Replace(Trim(Label.LabelHeight), "'", "''") & "', '" & _
                                             Replace(Trim(Label.LabelDescription), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text1), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text2), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text3), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text4), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text5), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text6), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text7), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text8), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text9), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Text10), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription1), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription2), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription3), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription4), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription5), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription6), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription7), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription8), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription9), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PluDescription10), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Weight), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Tare), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PriceOperations), "'", "''") & "', '" & _
                                             Replace(Trim(Label.AmountTotal), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Euro), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Barcode), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PackagingDate), "'", "''") & "', '" & _
                                             Replace(Trim(Label.Expiry), "'", "''") & "', '" & _
                                             Replace(Trim(Label.BestBefore), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TotalLabelDescription), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PrintText1), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PrintText2), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PrintText3), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PrintText4), "'", "''") & "', '" & _
                                             Replace(Trim(Label.PrintText5), "'", "''") & "', '" & _
                                             Replace(Trim(Label.BatchNumber), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText1), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText2), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText3), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText4), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText5), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText6), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText7), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText8), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText9), "'", "''") & "', '" & _
                                             Replace(Trim(Label.FreeText10), "'", "''") & "', '" & _
                                             Replace(Trim(Label.LabelType), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TLabelHeight), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TLabelDescription), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription1), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription2), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription3), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription4), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription5), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription6), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription7), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription8), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription9), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPluDescription10), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TWeight), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TTare), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPriceOperations), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TAmountTotal), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TEuro), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TBarcode), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TPackagingDate), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TExpiry), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TBestBefore), "'", "''") & "', '" & _
                                             Replace(Trim(Label.TBatchNumber), "'", "''") & "' )"

            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The new row's Id is taken as the largest ID in Labels, which holds only if no other
            ' insert into Labels happens between the INSERT and this query.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Labels "
            Label.Id = CType(EpCom_OleDBCommand.ExecuteScalar(), Long)

            ' Reached only when the insert and the ID lookup both completed without throwing.
            Label.OK = True

        Catch ex As Exception
            ' Failures are written to the error log with the machine and user names, and mOk is
            ' cleared to flag the failure at the database-object level as well as on the label.
            Dim Err As Exception = ex
            With Err
                Label.OK = False
                mOk = False
                iLog.SaveErrLog("cData.vb", "AddLabel", My.Computer.Name, AppUser.Name, _
                                "0", "0", ex.Source, ex.Message, Nothing)
            End With
            ' Return -1 sets the result before Finally runs, which the Finally test below depends
            ' on.
            Return -1
        Finally
            ' Finally runs on both paths. After a caught exception the result is already -1 and is
            ' kept; on success it is set to 0.
            If AddLabel <> -1 Then AddLabel = 0
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Deletes a shop in dependency order: first every section belonging to it (through
    ''' DeleteSection), then its free texts, then the shop row itself. Returns 0 on completion and
    ''' -1 after a logged exception, with Shop.OK True only when all three steps finished.
    ''' </summary>
    Public Function DeleteShop(ByVal Shop As cShop) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "DeleteShop", "", "", "", Nothing)
        End If
        ' Returns 0 without touching Shop.OK when there is no connection.
        If IsConnected = False Then
            Exit Function
        End If

        Try

            ' Shop.OK stays False if anything below throws, because the Catch block does not set
            ' it.
            Shop.OK = False

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Section IDs are read into a DataSet first, so the section rows are enumerated from
            ' memory while DeleteSection issues its own commands on the shared connection.
            EpCom_OleDBCommand.CommandText = "SELECT ID FROM Sections " & _
                                             " WHERE ShopID = " & Shop.Id.ToString
            ' A new DataSet replaces the shared one, so the table at index 0 is the ShopIDs table
            ' filled here.
            EpCom_DataSet = New DataSet()
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ShopIDs")

            Dim R As DataRow
            Dim objSection As cSection
            ' A shop with no sections skips the loop and goes straight on to deleting its free
            ' texts and the shop row.
            If EpCom_DataSet.Tables.Item(0).Rows.Count > 0 Then

                ' Each section gets a fresh cSection carrying only its Id, which is all this call
                ' supplies to DeleteSection.
                For Each R In EpCom_DataSet.Tables.Item(0).Rows
                    objSection = New cSection
                    objSection.Id = CType(R.Item("ID"), Long)
                    DeleteSection(objSection)
                Next

            End If
            objSection = Nothing

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Free texts are removed by ShopID before the shop row, so no FreeTexts row is left
            ' pointing at a missing shop.
            EpCom_OleDBCommand.CommandText = "DELETE FROM FreeTexts " & _
                                             " WHERE ShopID = " & Shop.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The shop row is deleted last, after its sections and free texts are gone.
            EpCom_OleDBCommand.CommandText = "DELETE FROM Shops " & _
                                             " WHERE ID = " & Shop.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Shop.OK = True

        Catch ex As Exception
            ' The Catch block logs the error and clears mOk. Shop.OK remains False from the start
            ' of the Try block.
            Dim Err As Exception = ex
            With Err
                mOk = False
                iLog.SaveErrLog("cData.vb", "DeleteShop", My.Computer.Name, AppUser.Name, _
                                "0", "0", ex.Source, ex.Message, Nothing)
            End With
            Return -1
        Finally
            ' The same result convention as AddLabel: -1 is kept from the Catch block, and
            ' anything else becomes 0.
            If DeleteShop <> -1 Then DeleteShop = 0
        End Try

    End Function

    ''' <summary>
    ''' Inserts a scale row, assigns it a free scale number within its section when the requested
    ''' one is taken, and stores the new ID in Scale.Id. It then saves the scale's barcodes, VATs,
    ''' tares, headings and legends, free texts and offers under that ID. Type-specific setup and
    ''' default-scale marking come last. Returns 0 on completion and -1 after a logged exception,
    ''' with Scale.OK True only at the very end.
    ''' </summary>
    Public Function AddScale(ByVal Scale As cScale) As Long

        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "AddScale", "", "", "", Nothing)
        End If
        ' Returns 0 without touching Scale.OK when there is no connection.
        If IsConnected = False Then
            Exit Function
        End If

        Try

            Scale.OK = False

            ' iKey packs the three character-removal options into bits: 1 for
            ' RemoveNationalCharacters, 2 for RemoveOnlyCharacters_Dlzne and 4 for
            ' RemoveOnlyCharacters_Makcene.
            Dim iKey As Byte
            Dim RemChar As String

            iKey = 0
            If (Scale.RemoveNationalCharacters = True) Then
                iKey = iKey Or 1
            Else
                ' The And masks in the Else branches clear the matching bit. Since iKey starts at
                ' 0, each one leaves any previously set lower bits untouched. For example,
                ' national True, Dlzne False and Makcene True give 0 Or 1 = 1, then 1 And 13 = 1,
                ' then 1 Or 4 = 5.
                iKey = iKey And 7
            End If

            If Scale.RemoveOnlyCharacters_Dlzne = True Then
                iKey = iKey Or 2
            Else
                iKey = iKey And 13
            End If

            If Scale.RemoveOnlyCharacters_Makcene = True Then
                iKey = iKey Or 4
            Else
                iKey = iKey And 11
            End If

            ' RemChar becomes the unquoted SQL Null when no option is set. Otherwise it is a
            ' one-character quoted string whose character code equals iKey, so 5 is stored as the
            ' character with code 5.
            RemChar = "Null"
            If iKey > 0 Then
                RemChar = "'" & Chr(iKey) & "'"
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The scale number must be unique within its section. If another scale in the same
            ' section already uses it, the number is replaced before the insert.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Scales " & _
                                             " WHERE ScaleNumber = " & Scale.Number.ToString & _
                                             " AND SectionID = " & CType(Scale.Section.Id, String)
            If EpCom_OleDBCommand.ExecuteScalar() > 0 Then
                ' The replaced number is written back into Scale.Number, so the caller's object
                ' reflects the number actually stored.
                Scale.Number = GetNextFreeScaleNumber(Scale.Section.Id)
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Columns and values are matched by position, so changes to one list must be mirrored
            ' in the other. Text fields have ' doubled to '' but, unlike in AddLabel, are not
            ' trimmed. Boolean properties are written unquoted as the text of ToString (True or
            ' False). TicketType and TextFileType are written as their integer values, and
            ' MemoryMode as a Byte. RemChar is inserted as it is, because it already contains
            ' either Null or its own quotes.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Scales " & _
                                             "(ShopID, ScaleNumber, SectionID, " & _
                                             "Name, Adress, Port, RsPortName, " & _
                                             "RsPortBaudRate, RsPortParity, " & _
                                             "RsPortDataBits, RsPortStopBits, " & _
                                             "ScaleType, CommonScale, " & _
                                             "AutoTicketReading, UseInterval, " & _
                                             "UpdateInterval, StoreTicketsInFile, " & _
                                             "FolderPath, FileNameStructure, TextFileName, " & _
                                             "NumberFiles, UseEAN13InsteadOfPLU, " & _
                                             "UseOnlyCodeNumbers, CheckItemBeforeSend, " & _
                                             "FieldSeparator, TicketType, " & _
                                             "TextFileType, EraseTotals, " & _
                                             "GlobalDecPWeight, GlobalDecPPrice, " & _
                                             "DecimalPWeight, DecimalPPrice, " & _
                                             "LastOrderNo, LastBatchNo, " & _
                                             "ApplyCheckDigits, CheckDigits, DefaultScale, " & _
                                             "RemoveChars, MemAllocMode, ProdCount, " & _
                                             "IngrCount, CodePage, DecodeIngredientsToWords, " & _
                                             "PrinterLineLength, ReAssignPluNumbers, " & _
                                             "DontCreateIngredientsSpaces" & _
                                             " ) VALUES (" & _
                                             CType(Scale.ShopID, String) & ", " & _
                                             CType(Scale.Number, String) & ", " & _
                                             CType(Scale.Section.Id, String) & ", '" & _
                                             Replace(Scale.Name, "'", "''") & "', '" & _
                                             Replace(Scale.IpAdress, "'", "''") & "', '" & _
                                             Replace(Scale.Port, "'", "''") & "', '" & _
                                             Replace(Scale.RS232PortName, "'", "''") & "', " & _
                                             CType(Scale.RS232BaudRate, String) & ", " & _
                                             CType(Scale.RS232Parity, String) & ", " & _
                                             CType(Scale.RS232DataBits, String) & ", " & _
                                             CType(Scale.RS232StopBits, String) & ", " & _
                                             CType(Scale.Type, String) & ", " & _
                                             CType(Scale.IsCommonScale, String) & ", " & _
                                             Scale.AutoTicketReading.ToString & ", " & _
                                             Scale.UseIntervalForTickets.ToString & ", " & _
                                             Scale.UpdateInterval.ToString & ", " & _
                                             Scale.StoreTicketsInFile.ToString & ", '" & _
                                             Replace(Scale.FolderPath, "'", "''") & "', '" & _
                                             Replace(Scale.FileNameStructure, "'", "''") & "', '" & _
                                             Replace(Scale.TextFileName, "'", "''") & "', " & _
                                             Scale.NumberFiles.ToString & ", " & _
                                             Scale.UseEAN13InsteadOfPLU.ToString & ", " & _
                                             Scale.UseOnlyCodeNumbers.ToString & ", " & _
                                             Scale.CheckItemBeforSend.ToString & ", '" & _
                                             Replace(Scale.FieldSeparator, "'", "''") & "', " & _
                                             CInt(Scale.TicketType).ToString & ", " & _
                                             CInt(Scale.TextFileType).ToString & ", " & _
                                             Scale.EraseTotals.ToString & ", " & _
                                             Scale.UseGlobalDecPlaceForWeight.ToString & ", " & _
                                             Scale.UseGlobalDecPlaceForPrice.ToString & ", " & _
                                             Scale.DecimalPlaceWeight.ToString & ", " & _
                                             Scale.DecimalPlacePrice.ToString & ", '" & _
                                             Replace(Scale.LastOrderNumber, "'", "''") & "', '" & _
                                             Replace(Scale.LastBatchNumber, "'", "''") & "', " & _
                                             Scale.ApplyCheckDigits.ToString & ", '" & _
                                             Replace(Scale.CheckDigits, "'", "''") & "', " & _
                                             Scale.DefaultScale.ToString & ", " & _
                                             RemChar & ", " & _
                                             CType(Scale.MemoryMode, Byte).ToString & ", " & _
                                             Scale.ProductsCount.ToString & ", " & _
                                             Scale.IngredientsPerPLUCount.ToString & "," & _
                                             Scale.CodePage.ToString & "," & _
                                             Scale.DecodeIngredientsToWords.ToString & "," & _
                                             Scale.PrinterLineLength.ToString & ", " & _
                                             Scale.ReAssignPluNumbers.ToString & ", " & _
                                             Scale.DontCreateIngredientsSpaces.ToString & _
                                             ")"

            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' As with labels, the new Id is the largest ID in Scales. This assumes no other scale
            ' was inserted between the two statements.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Scales "
            Scale.Id = CType(EpCom_OleDBCommand.ExecuteScalar(), Long)

            ' Each child collection is stamped with the shop and the new scale Id, and with
            ' SectionID 0, before it is saved. These calls therefore have to come after the ID
            ' lookup above.
            Scale.Barcodes.ShopID = Scale.ShopID
            Scale.Barcodes.ScaleID = Scale.Id
            Scale.Barcodes.SectionID = 0
            AddBarcodes(Scale.Barcodes)

            ' VAT entries follow the same pattern: owned by this scale and shop, with SectionID 0.
            Scale.VATs.ShopID = Scale.ShopID
            Scale.VATs.ScaleID = Scale.Id
            Scale.VATs.SectionID = 0
            AddVATs(Scale.VATs)

            ' Tares follow the same pattern: owned by this scale and shop, with SectionID 0.
            Scale.Tares.ShopID = Scale.ShopID
            Scale.Tares.ScaleID = Scale.Id
            Scale.Tares.SectionID = 0

            AddTares(Scale.Tares)

            ' Headings and legends follow the same pattern: owned by this scale and shop, with
            ' SectionID 0.
            Scale.HeadingsLegends.ShopID = Scale.ShopID
            Scale.HeadingsLegends.ScaleID = Scale.Id
            Scale.HeadingsLegends.SectionID = 0
            AddHeadingsLegends(Scale.HeadingsLegends)

            ' Free texts follow the same pattern: owned by this scale and shop, with SectionID 0.
            Scale.FreeTexts.ShopID = Scale.ShopID
            Scale.FreeTexts.ScaleID = Scale.Id
            Scale.FreeTexts.SectionID = 0
            AddFreeTexts(Scale.FreeTexts)

            ' Offers follow the same pattern: owned by this scale and shop, with SectionID 0.
            Scale.Offers.ShopID = Scale.ShopID
            Scale.Offers.ScaleID = Scale.Id
            Scale.Offers.SectionID = 0
            AddOffers(Scale.Offers)

            ' Only one type-specific branch runs. EuroScale gets a single DEFAULT label, Pelravio
            ' gets default labels when the action is Add, DallazaArgeo gets its ingredients saved,
            ' and any other type gets none of these.
            If Scale.Type = cScale.ScaleType.EuroScale Then

                ' This reuses the command object left over from the MAX(ID) query, changing only
                ' its text. It inserts label number 0 named DEFAULT with only these three columns
                ' filled in.
                EpCom_OleDBCommand.CommandText = "INSERT INTO Labels (ScaleID, LabelNumber, Name) VALUES (" & Scale.Id.ToString & ", 0, 'DEFAULT')"
                EpCom_OleDBCommand.ExecuteNonQuery()

                ' The lookup is restricted to this scale's labels, and the resulting ID is kept as
                ' the scale's DefaultLabelID.
                EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Labels WHERE ScaleID = " & Scale.Id.ToString
                Scale.DefaultLabelID = CType(EpCom_OleDBCommand.ExecuteScalar(), Long)

            ElseIf Scale.Type = cScale.ScaleType.Pelravio Then

                ' Pelravio default labels are created only when the scale's Action is Add.
                If Scale.Action = cScale.Actions.Add Then
                    CreateDefaultLabelsPelravio(Scale.Id)
                End If

            ElseIf Scale.Type = cScale.ScaleType.DallazaArgeo Then

                ' The ingredients collection is stamped with the new scale Id before
                ' AddIngredients receives the whole scale.
                Scale.Ingredients.ScaleID = Scale.Id
                AddIngredients(Scale)

            End If

            ' Marking the default scale comes after the insert, so SetDefaultScale receives a
            ' scale whose Id is already set.
            If Scale.DefaultScale = True Then
                SetDefaultScale(Scale)
            End If

            ' Reached only when the insert, every child save and the type-specific step ran
            ' without an exception escaping to this method.
            Scale.OK = True

        Catch ex As Exception
            ' The error is logged and mOk cleared. Scale.OK remains False from the start of the
            ' Try block.
            Dim Err As Exception = ex
            With Err
                mOk = False
                iLog.SaveErrLog("cData.vb", "AddScale", My.Computer.Name, AppUser.Name, _
                                "0", "0", ex.Source, ex.Message, Nothing)
            End With
            Return -1
        Finally
            ' The same result convention as the other methods: -1 is kept after a caught
            ' exception, and anything else becomes 0.
            If AddScale <> -1 Then AddScale = 0
        End Try

    End Function

#End Region


End Class
