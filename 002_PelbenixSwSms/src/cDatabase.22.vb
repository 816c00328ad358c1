' Reads shop and scale settings from an OLE DB database into objects the caller passes in, and
' returns query results as DataSets. Each method logs its name when app logging is on and leaves
' at once when IsConnected is False. It then builds a new command and DataSet in shared class
' fields, points the shared adapter at that command and fills the DataSet. On an error it sets mOk
' to False, writes an error log entry and returns -1 or Nothing. GetScale reads one Scales row,
' looks up the ids in six link tables and then calls the other loaders to fill those child
' objects.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports Pelbenix.Sw.sOffer
Imports System.IO.Ports
Partial Public Class cDatabase

    ''' <summary>
    ''' Fills only Shop.Name, from the first Shops row whose ID equals Shop.Id. It returns 0 when a
    ''' row matched and also when none did, in which case Name keeps its old value. It returns -1 on
    ''' an error, and when not connected Exit Function returns the Long default of 0.
    ''' </summary>
    Public Function GetShop(ByVal Shop As cShop) As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetShop")
        If IsConnected = False Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet

            ' Shop.Id is joined into the SQL text as it is, so its string form becomes part of the
            ' WHERE clause.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Shops WHERE ID = " & Shop.Id
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The adapter is a shared field, so its SelectCommand must be replaced here before
            ' Fill, or it would run whatever command the previous call left on it.
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Shops")
            ' Because the DataSet was just created, Tables(0) is always the "Shops" table filled
            ' above, and only its first row is used.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                With EpCom_DataSet.Tables(0).Rows(0)
                    ' Converting a DBNull Name to String for Trim raises an exception, which the
                    ' Catch below turns into a -1 result.
                    Shop.Name = Trim(.Item("Name"))
                End With
            End If
            GetShop = 0

        Catch ex As Exception
            With ex
                Dim Err As Exception
                Err = ex
                mOk = False
                ' Here AppUser.Name is logged as the user, while GetQueryDataset and
                ' GetListOfScales log My.User.Name.
                PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetShop", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message)
                Err = Nothing
                Return -1
            End With
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs the Query text exactly as given and returns the filled DataSet, whose result table is
    ''' named by Name. It returns Nothing on an error and also when not connected.
    ''' </summary>
    Public Function GetQueryDataset(ByVal Query As String, ByVal Name As String) As DataSet
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetQueryDataset")
        If IsConnected = False Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = Query
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, Name)
            ' The returned DataSet is also held in the shared EpCom_DataSet field. The next call
            ' on this class replaces that field but does not touch the DataSet the caller already
            ' holds.
            GetQueryDataset = EpCom_DataSet
        Catch ex As Exception
            With ex
                Dim Err As Exception
                Err = ex
                mOk = False
                PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetQueryDataset", My.Computer.Name, My.User.Name, "0", "0", .Source, .Message)
                Err = Nothing
                Return Nothing
            End With
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Works like GetQueryDataset but always names the table "Scales"; with no argument it returns
    ''' the whole Scales table.
    ''' </summary>
    Public Function GetListOfScales(Optional ByVal Query As String = "SELECT * FROM Scales") As DataSet

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetListOfScales")
        If IsConnected = False Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = Query
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
            GetListOfScales = EpCom_DataSet
        Catch ex As Exception
            With ex
                Dim Err As Exception
                Err = ex
                mOk = False
                PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetListOfScales", My.Computer.Name, My.User.Name, "0", "0", .Source, .Message)
                Err = Nothing
                Return Nothing
            End With
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Loads every setting of the scale whose Id is already set, then its linked objects. No
    ''' success value is assigned, so it returns the Long default of 0 on success, when no row
    ''' matches and when not connected. It returns -1 on an error.
    ''' </summary>
    Public Function GetScale(ByVal Scale As cScale) As Long
        Dim q As Byte
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetScale")
        If IsConnected = False Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet

            EpCom_OleDBCommand.CommandText = "SELECT * FROM Scales WHERE ID = " & Scale.Id
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                With EpCom_DataSet.Tables(0).Rows(0)
                    ' Columns from here to DecimalPPrice are read with no guard, so a missing
                    ' column throws and ends the whole load with -1.
                    Scale.ShopID = Trim(.Item("ShopID"))
                    Scale.Section.Id = .Item("SectionID")
                    Scale.Name = Trim(.Item("Name"))
                    Scale.Number = .Item("ScaleNumber")
                    Scale.IpAdress = Trim(.Item("Adress"))
                    Scale.Port = Trim(.Item("Port"))
                    Scale.Type = .Item("ScaleType")
                    Scale.IsCommonScale = .Item("CommonScale")
                    Scale.RS232PortName = .Item("RsPortName")
                    Scale.RS232BaudRate = .Item("RsPortBaudRate")
                    Scale.RS232Parity = .Item("RsPortParity")
                    Scale.RS232DataBits = .Item("RsPortDataBits")
                    Scale.RS232StopBits = .Item("RsPortStopBits")
                    Scale.AutoTicketReading = .Item("AutoTicketReading")
                    Scale.UseIntervalForTickets = .Item("UseInterval")
                    Scale.UpdateInterval = .Item("UpdateInterval")
                    Scale.StoreTicketsInFile = .Item("StoreTicketsInFile")
                    Scale.FolderPath = .Item("FolderPath")
                    Scale.FileNameStructure = .Item("FileNameStructure")
                    Scale.NumberFiles = .Item("NumberFiles")

                    Scale.UseEAN13InsteadOfPLU = .Item("UseEAN13InsteadOfPLU")
                    Scale.UseOnlyCodeNumbers = .Item("UseOnlyCodeNumbers")
                    Scale.CheckItemBeforSend = .Item("CheckItemBeforeSend")
                    Scale.FieldSeparator = .Item("FieldSeparator")

                    Scale.TicketType = .Item("TicketType")
                    Scale.EraseTotals = .Item("EraseTotals")
                    Scale.UseGlobalDecPlaceForWeight = .Item("GlobalDecPWeight")
                    Scale.UseGlobalDecPlaceForPrice = .Item("GlobalDecPPrice")
                    Scale.DecimalPlaceWeight = .Item("DecimalPWeight")
                    Scale.DecimalPlacePrice = .Item("DecimalPPrice")
                    ' Has its own Try so that a missing or unconvertible LastBatchNo or
                    ' LastOrderNo column does not stop the load. If the batch read throws, the
                    ' order number is not read either.
                    Try
                        ' When a Remember setting is off, the stored number is ignored and the
                        ' property is cleared to an empty string.
                        If PublicVariables.EpCom.Settings.RememberLastBatchNumber Then
                            Scale.LastBatchNumber = .Item("LastBatchNo")
                        Else
                            Scale.LastBatchNumber = ""
                        End If
                        If PublicVariables.EpCom.Settings.RememberLastOrderNumber Then
                            Scale.LastOrderNumber = .Item("LastOrderNo")
                        Else
                            Scale.LastOrderNumber = ""
                        End If
                    Catch ex As Exception

                    End Try

                    ' As above, a failure on ApplyCheckDigits skips CheckDigits, and both keep
                    ' their previous values.
                    Try
                        Scale.ApplyCheckDigits = .Item("ApplyCheckDigits")
                        Scale.CheckDigits = .Item("CheckDigits")
                    Catch ex As Exception

                    End Try
                    ' q is cleared before decoding so that no value from an earlier use is left in
                    ' it.
                    q = 0
                    Try
                        If Not IsDBNull(.Item("RemoveChars")) Then
                            ' The column holds three flags packed into the character code of its
                            ' first character. For example, code 5 sets bits 1 and 4, so
                            ' RemoveNationalCharacters and RemoveOnlyCharacters_Makcene become
                            ' True and RemoveOnlyCharacters_Dlzne False. An empty string, or a
                            ' code above 255 that will not fit the Byte q, throws, and the inner
                            ' Catch leaves all three flags unchanged. A DBNull also leaves them
                            ' unchanged.
                            q = Asc(.Item("RemoveChars"))
                            Scale.RemoveNationalCharacters = (q And 1) <> 0
                            Scale.RemoveOnlyCharacters_Dlzne = (q And 2) <> 0
                            Scale.RemoveOnlyCharacters_Makcene = (q And 4) <> 0
                        End If
                    Catch ex As Exception

                    End Try

                    ' A null in the columns from here on keeps the property's existing value.
                    ' These reads are outside any inner Try, so a column that is missing from the
                    ' table still aborts the load with -1.
                    If Not IsDBNull(.Item("TextFileType")) Then
                        Scale.TextFileType = .Item("TextFileType")
                    End If

                    If Not IsDBNull(.Item("TextFileName")) Then
                        Scale.TextFileName = .Item("TextFileName")
                    End If
                    If Not IsDBNull(.Item("MemAllocMode")) Then
                        Scale.MemoryMode = .Item("MemAllocMode")
                    End If
                    If Not IsDBNull(.Item("ProdCount")) Then
                        Scale.ProductsCount = .Item("ProdCount")
                    End If

                    If Not IsDBNull(.Item("IngrCount")) Then
                        Scale.IngredientsPerPLUCount = .Item("IngrCount")
                    End If

                    If Not IsDBNull(.Item("CodePage")) Then
                        Scale.CodePage = .Item("CodePage")
                    End If

                    If Not IsDBNull(.Item("DecodeIngredientsToWords")) Then
                        Scale.DecodeIngredientsToWords = .Item("DecodeIngredientsToWords")
                    End If

                    If Not IsDBNull(.Item("PrinterLineLength")) Then
                        Scale.PrinterLineLength = .Item("PrinterLineLength")
                    End If

                    If Not IsDBNull(.Item("ReAssignPluNumbers")) Then
                        Scale.ReAssignPluNumbers = .Item("ReAssignPluNumbers")
                    End If

                    If Not IsDBNull(.Item("DontCreateIngredientsSpaces")) Then
                        Scale.DontCreateIngredientsSpaces = .Item("DontCreateIngredientsSpaces")
                    End If

                    ' Each link lookup gets a new command on the shared connection. ExecuteScalar
                    ' returns the first column of the first row, so if a scale has several link
                    ' rows only one is used. With no row it returns Nothing, which gives the Id
                    ' its type's default value.
                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT FreetextsId FROM ScalesFreetexts WHERE ScaleID = " & Scale.Id
                    Scale.FreeTexts.Id = EpCom_OleDBCommand.ExecuteScalar

                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT HeadingsLegendsId FROM ScalesHeadingsLegends WHERE ScaleID = " & Scale.Id
                    Scale.HeadingsLegends.Id = EpCom_OleDBCommand.ExecuteScalar

                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT BarcodesId FROM ScalesBarcodes WHERE ScaleID = " & Scale.Id
                    Scale.Barcodes.Id = EpCom_OleDBCommand.ExecuteScalar

                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT VATId FROM ScalesVATs WHERE ScaleID = " & Scale.Id
                    Scale.VATs.Id = EpCom_OleDBCommand.ExecuteScalar

                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT TareId FROM ScalesTares WHERE ScaleID = " & Scale.Id
                    Scale.Tares.Id = EpCom_OleDBCommand.ExecuteScalar

                    EpCom_OleDBCommand = New OleDbCommand
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBCommand.CommandText = "SELECT OffersId FROM ScalesOffers WHERE ScaleID = " & Scale.Id
                    Scale.Offers.Id = EpCom_OleDBCommand.ExecuteScalar

                    ' These calls run only after all six ids have been assigned, and each one
                    ' receives the child object whose Id was just set. Call discards any value
                    ' they return. FillScaleTextBlocks runs last and is given the whole Scale.
                    Call GetHeadingsLegends(Scale.HeadingsLegends)
                    Call GetFreeTexts(Scale.FreeTexts)
                    Call GetBarcodes(Scale.Barcodes)
                    Call GetVATs(Scale.VATs)
                    Call GetTares(Scale.Tares)
                    Call GetOffers(Scale.Offers)
                    Call FillScaleTextBlocks(Scale)
                End With
            End If

        Catch ex As Exception
            With ex
                Dim Err As Exception
                Err = ex
                mOk = False
                ' Any exception thrown in the row reads or link queries above, or passed up from
                ' the loader calls, ends up here and gives -1. Properties set before the failure
                ' keep their new values.
                PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetScale", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message)
                Err = Nothing
                Return -1
            End With
        Finally

        End Try
    End Function


End Class
