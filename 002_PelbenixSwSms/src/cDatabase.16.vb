' Writes edited records back to an OLE DB database by building one SQL UPDATE text per call from
' the fields of the object passed in, and looks up a label by its number within one scale. Every
' method runs the same sequence: an optional app-log entry, a connection check, clearing the
' object's OK flag, reassigning the shared EpCom_OleDBCommand to the shared EpCom_OleDBConnection,
' executing, and setting OK to True only if nothing threw. A failure is logged through iLog,
' clears the class-wide mOk flag and returns -1. Success returns 0, and so does the not-connected
' case, which leaves OK unchanged, so callers tell these apart through OK. UpdateLabel chains into
' UpdateScaleFreeTexts, FindLabelFromNumber into GetLabel, and UpdateScale into SetDefaultScale.
Imports System.Data.OleDb
Imports Pelbenix.Sw.Data

Partial Public Class cDatabase

    ''' <summary>
    ''' Saves the five headings, the five legends and their font values into the HeadingsLegends row
    ''' whose ID matches HeadingsLegends.Id. It returns 0 on success or when not connected, and -1
    ''' after an exception has been logged.
    ''' </summary>
    Public Function UpdateHeadingsLegends(ByVal HeadingsLegends As cHeadingLegend) As Long

        ' The app-log entry is written before the connection check, so calls made while
        ' disconnected are still recorded.
        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateHeadingsLegends", "", "", "", Nothing)
        End If
        ' This return comes before the Try, so the Finally does not run and HeadingsLegends.OK
        ' keeps whatever value it had before the call.
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            ' OK is cleared first so that any exception thrown below leaves it False; only a
            ' completed ExecuteNonQuery sets it back to True.
            HeadingsLegends.OK = False
            ' The command object is a class field shared by every method in this class, so each
            ' call replaces it with a new one bound to the shared connection.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Only indices 1 to 5 of each array are read, so index 0 is never stored, and an array
            ' with an upper bound below 5 throws and ends in the Catch with -1. Replace doubles
            ' each single quote so the text stays inside its SQL literal, e.g. O'Neil becomes
            ' 'O''Neil'. Font values are inserted unquoted, as numeric literals.
            EpCom_OleDBCommand.CommandText = "UPDATE HeadingsLegends SET " & _
                                        "Heading01 = '" & Replace(HeadingsLegends.Headings(1), "'", "''") & "', " & _
                                        "Heading02 = '" & Replace(HeadingsLegends.Headings(2), "'", "''") & "', " & _
                                        "Heading03 = '" & Replace(HeadingsLegends.Headings(3), "'", "''") & "', " & _
                                        "Heading04 = '" & Replace(HeadingsLegends.Headings(4), "'", "''") & "', " & _
                                        "Heading05 = '" & Replace(HeadingsLegends.Headings(5), "'", "''") & "', " & _
                                        "FontH01 = " & HeadingsLegends.HeadingFonts(1).ToString & ", " & _
                                        "FontH02 = " & HeadingsLegends.HeadingFonts(2).ToString & ", " & _
                                        "FontH03 = " & HeadingsLegends.HeadingFonts(3).ToString & ", " & _
                                        "FontH04 = " & HeadingsLegends.HeadingFonts(4).ToString & ", " & _
                                        "FontH05 = " & HeadingsLegends.HeadingFonts(5).ToString & ", " & _
                                        "Legend01 = '" & Replace(HeadingsLegends.Legends(1), "'", "''") & "', " & _
                                        "Legend02 = '" & Replace(HeadingsLegends.Legends(2), "'", "''") & "', " & _
                                        "Legend03 = '" & Replace(HeadingsLegends.Legends(3), "'", "''") & "', " & _
                                        "Legend04 = '" & Replace(HeadingsLegends.Legends(4), "'", "''") & "', " & _
                                        "Legend05 = '" & Replace(HeadingsLegends.Legends(5), "'", "''") & "', " & _
                                        "FontL01 = " & HeadingsLegends.LegendFonts(1).ToString & ", " & _
                                        "FontL02 = " & HeadingsLegends.LegendFonts(2).ToString & ", " & _
                                        "FontL03 = " & HeadingsLegends.LegendFonts(3).ToString & ", " & _
                                        "FontL04 = " & HeadingsLegends.LegendFonts(4).ToString & ", " & _
                                        "FontL05 = " & HeadingsLegends.LegendFonts(5).ToString & " " & _
                                        " WHERE ID = " & HeadingsLegends.Id.ToString
            ' The affected-row count is ignored, so an Id that matches no row updates nothing and
            ' still sets OK to True.
            EpCom_OleDBCommand.ExecuteNonQuery()
            HeadingsLegends.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            ' mOk is a class-wide flag; it is cleared on failure here, but no method in this class
            ' sets it back to True.
            mOk = False
            ' Error entries carry the source name "cData.vb", while the app-log entries above use
            ' "cDatabase.vb", so both names are needed when tracing a call through the logs.
            iLog.SaveErrLog("cData.vb", "UpdateHeadingsLegends", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' In VB, Return -1 stores -1 in the function result before the Finally block runs,
            ' which is the value the Finally test checks.
            Return -1
        Finally
            ' Any result other than -1 is forced to 0. Since the result starts at 0, a successful
            ' update returns 0.
            If UpdateHeadingsLegends <> -1 Then UpdateHeadingsLegends = 0
        End Try

    End Function

    ''' <summary>
    ''' Saves ten free-text strings into the FreeTexts row whose ID is FreeTexts.Id, using the same
    ''' flow and return codes as UpdateHeadingsLegends.
    ''' </summary>
    Public Function UpdateFreeTexts(ByVal FreeTexts As cFreetexts) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateFreeTexts", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            FreeTexts.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Reads indices 1 to 10 of Freetexts, each with its single quotes doubled. A shorter
            ' array throws and returns -1 through the Catch.
            EpCom_OleDBCommand.CommandText = "UPDATE FreeTexts SET " &
                                        "Freetext01 = '" & Replace(FreeTexts.Freetexts(1), "'", "''") & "', " &
                                        "Freetext02 = '" & Replace(FreeTexts.Freetexts(2), "'", "''") & "', " &
                                        "Freetext03 = '" & Replace(FreeTexts.Freetexts(3), "'", "''") & "', " &
                                        "Freetext04 = '" & Replace(FreeTexts.Freetexts(4), "'", "''") & "', " &
                                        "Freetext05 = '" & Replace(FreeTexts.Freetexts(5), "'", "''") & "', " &
                                        "Freetext06 = '" & Replace(FreeTexts.Freetexts(6), "'", "''") & "', " &
                                        "Freetext07 = '" & Replace(FreeTexts.Freetexts(7), "'", "''") & "', " &
                                        "Freetext08 = '" & Replace(FreeTexts.Freetexts(8), "'", "''") & "', " &
                                        "Freetext09 = '" & Replace(FreeTexts.Freetexts(9), "'", "''") & "', " &
                                        "Freetext10 = '" & Replace(FreeTexts.Freetexts(10), "'", "''") & "' " &
                                        " WHERE ID = " & FreeTexts.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ' The Finally below is empty, so success returns the default result of 0.
            FreeTexts.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateFreeTexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' This -1 is the only non-zero value the method can return.
            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Saves the banner text and ten offer lines into the Offers row whose ID is Offers.Id.
    ''' </summary>
    Public Function UpdateOffers(ByVal Offers As cOffers) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateOffers", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            Offers.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Item(1) to Item(10) map to Offer01 to Offer10. Banner and every offer have their
            ' single quotes doubled.
            EpCom_OleDBCommand.CommandText = "UPDATE Offers SET Banner = '" & Replace(Offers.Banner, "'", "''") & "', " & _
                                        "Offer01 = '" & Replace(Offers.Item(1), "'", "''") & "', " & _
                                        "Offer02 = '" & Replace(Offers.Item(2), "'", "''") & "', " & _
                                        "Offer03 = '" & Replace(Offers.Item(3), "'", "''") & "', " & _
                                        "Offer04 = '" & Replace(Offers.Item(4), "'", "''") & "', " & _
                                        "Offer05 = '" & Replace(Offers.Item(5), "'", "''") & "', " & _
                                        "Offer06 = '" & Replace(Offers.Item(6), "'", "''") & "', " & _
                                        "Offer07 = '" & Replace(Offers.Item(7), "'", "''") & "', " & _
                                        "Offer08 = '" & Replace(Offers.Item(8), "'", "''") & "', " & _
                                        "Offer09 = '" & Replace(Offers.Item(9), "'", "''") & "', " & _
                                        "Offer10 = '" & Replace(Offers.Item(10), "'", "''") & "' " & _
                                        " WHERE ID = " & Offers.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ' OK becomes True only after ExecuteNonQuery returns without throwing, even if no row
            ' matched the Id.
            Offers.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateOffers", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            Return -1
        Finally
            ' Any result other than -1 is normalised to 0, as in the other update methods.
            If UpdateOffers <> -1 Then UpdateOffers = 0
        End Try

    End Function

    ''' <summary>
    ''' Saves a customer's number, name and four data fields into the Customers row whose ID is
    ''' Customer.Id.
    ''' </summary>
    Public Function UpdateCustomers(ByVal Customer As Customer) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateCustomers", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            Customer.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Customer.Number is concatenated through implicit string conversion and left
            ' unquoted, so ClientNumber receives a numeric literal. Data1 to Data4 go to columns
            ' Data01 to Data04.
            EpCom_OleDBCommand.CommandText = "UPDATE Customers SET ClientNumber = " & Customer.Number & ", " & _
                                        "Name = '" & Replace(Customer.Name, "'", "''") & "', " & _
                                        "Data01 = '" & Replace(Customer.Data1, "'", "''") & "', " & _
                                        "Data02 = '" & Replace(Customer.Data2, "'", "''") & "', " & _
                                        "Data03 = '" & Replace(Customer.Data3, "'", "''") & "', " & _
                                        "Data04 = '" & Replace(Customer.Data4, "'", "''") & "' " & _
                                        " WHERE ID = " & Customer.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()
            ' OK is set only after the update has run, so an exception leaves it False.
            Customer.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateCustomers", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' Returns -1 after logging; the Finally keeps this value.
            Return -1
        Finally
            If UpdateCustomers <> -1 Then UpdateCustomers = 0
        End Try

    End Function

    ''' <summary>
    ''' Saves every field of a label, including the T-prefixed set, into the Labels row whose ID is
    ''' Label.Id. It then copies Text1 to Text10 onto the label's scale through
    ''' UpdateScaleFreeTexts.
    ''' </summary>
    Public Function UpdateLabel(ByVal Label As cLabel) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateLabel", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            Label.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Unlike the other updates, every string here is trimmed before its quotes are
            ' doubled, so leading and trailing spaces are never stored; e.g. " Ham's " is written
            ' as 'Ham''s'. Label.Number is the only unquoted value. The property LabelType is
            ' stored in column TLabelType, not in a LabelType column.
            EpCom_OleDBCommand.CommandText = "UPDATE Labels SET Name = '" & Replace(Label.Name, "'", "''") & "', " & _
                                        "LabelNumber = " & Label.Number & ", " & _
                                        "Text1 = '" & Replace(Trim(Label.Text1), "'", "''") & "', " & _
                                        "Text2 = '" & Replace(Trim(Label.Text2), "'", "''") & "', " & _
                                        "Text3 = '" & Replace(Trim(Label.Text3), "'", "''") & "', " & _
                                        "Text4 = '" & Replace(Trim(Label.Text4), "'", "''") & "', " & _
                                        "Text5 = '" & Replace(Trim(Label.Text5), "'", "''") & "', " & _
                                        "Text6 = '" & Replace(Trim(Label.Text6), "'", "''") & "', " & _
                                        "Text7 = '" & Replace(Trim(Label.Text7), "'", "''") & "', " & _
                                        "Text8 = '" & Replace(Trim(Label.Text8), "'", "''") & "', " & _
                                        "Text9 = '" & Replace(Trim(Label.Text9), "'", "''") & "', " & _
                                        "Text10 = '" & Replace(Trim(Label.Text10), "'", "''") & "', " & _
                                        "LabelHeight = '" & Replace(Trim(Label.LabelHeight), "'", "''") & "', " & _
                                        "LabelDescription = '" & Replace(Trim(Label.LabelDescription), "'", "''") & "', " & _
                                        "PluDescription1 = '" & Replace(Trim(Label.PluDescription1), "'", "''") & "', " & _
                                        "PluDescription2 = '" & Replace(Trim(Label.PluDescription2), "'", "''") & "', " & _
                                        "PluDescription3 = '" & Replace(Trim(Label.PluDescription3), "'", "''") & "', " & _
                                        "PluDescription4 = '" & Replace(Trim(Label.PluDescription4), "'", "''") & "', " & _
                                        "PluDescription5 = '" & Replace(Trim(Label.PluDescription5), "'", "''") & "', " & _
                                        "PluDescription6 = '" & Replace(Trim(Label.PluDescription6), "'", "''") & "', " & _
                                        "PluDescription7 = '" & Replace(Trim(Label.PluDescription7), "'", "''") & "', " & _
                                        "PluDescription8 = '" & Replace(Trim(Label.PluDescription8), "'", "''") & "', " & _
                                        "PluDescription9 = '" & Replace(Trim(Label.PluDescription9), "'", "''") & "', " & _
                                        "PluDescription10 = '" & Replace(Trim(Label.PluDescription10), "'", "''") & "', " & _
                                        "Weight = '" & Replace(Trim(Label.Weight), "'", "''") & "', " & _
                                        "Tare = '" & Replace(Trim(Label.Tare), "'", "''") & "', " & _
                                        "PriceOperations = '" & Replace(Trim(Label.PriceOperations), "'", "''") & "', " & _
                                        "AmountTotal = '" & Replace(Trim(Label.AmountTotal), "'", "''") & "', " & _
                                        "Euro = '" & Replace(Trim(Label.Euro), "'", "''") & "', " & _
                                        "Barcode = '" & Replace(Trim(Label.Barcode), "'", "''") & "', " & _
                                        "PackagingDate = '" & Replace(Trim(Label.PackagingDate), "'", "''") & "', " & _
                                        "Expiry = '" & Replace(Trim(Label.Expiry), "'", "''") & "', " & _
                                        "BestBefore = '" & Replace(Trim(Label.BestBefore), "'", "''") & "', " & _
                                        "TotalLabelDescription = '" & Replace(Trim(Label.TotalLabelDescription), "'", "''") & "', " & _
                                        "PrintText1 = '" & Replace(Trim(Label.PrintText1), "'", "''") & "', " & _
                                        "PrintText2 = '" & Replace(Trim(Label.PrintText2), "'", "''") & "', " & _
                                        "PrintText3 = '" & Replace(Trim(Label.PrintText3), "'", "''") & "', " & _
                                        "PrintText4 = '" & Replace(Trim(Label.PrintText4), "'", "''") & "', " & _
                                        "PrintText5 = '" & Replace(Trim(Label.PrintText5), "'", "''") & "', " & _
                                        "BatchNumber = '" & Replace(Trim(Label.BatchNumber), "'", "''") & "', " & _
                                        "FreeText1 = '" & Replace(Trim(Label.FreeText1), "'", "''") & "', " & _
                                        "FreeText2 = '" & Replace(Trim(Label.FreeText2), "'", "''") & "', " & _
                                        "FreeText3 = '" & Replace(Trim(Label.FreeText3), "'", "''") & "', " & _
                                        "FreeText4 = '" & Replace(Trim(Label.FreeText4), "'", "''") & "', " & _
                                        "FreeText5 = '" & Replace(Trim(Label.FreeText5), "'", "''") & "', " & _
                                        "FreeText6 = '" & Replace(Trim(Label.FreeText6), "'", "''") & "', " & _
                                        "FreeText7 = '" & Replace(Trim(Label.FreeText7), "'", "''") & "', " & _
                                        "FreeText8 = '" & Replace(Trim(Label.FreeText8), "'", "''") & "', " & _
                                        "FreeText9 = '" & Replace(Trim(Label.FreeText9), "'", "''") & "', " & _
                                        "FreeText10 = '" & Replace(Trim(Label.FreeText10), "'", "''") & "', " & _
                                        "TLabelType = '" & Replace(Trim(Label.LabelType), "'", "''") & "', " & _
                                        "TLabelHeight = '" & Replace(Trim(Label.TLabelHeight), "'", "''") & "', " & _
                                        "TLabelDescription = '" & Replace(Trim(Label.TLabelDescription), "'", "''") & "', " & _
                                        "TPluDescription1 = '" & Replace(Trim(Label.TPluDescription1), "'", "''") & "', " & _
                                        "TPluDescription2 = '" & Replace(Trim(Label.TPluDescription2), "'", "''") & "', " & _
                                        "TPluDescription3 = '" & Replace(Trim(Label.TPluDescription3), "'", "''") & "', " & _
                                        "TPluDescription4 = '" & Replace(Trim(Label.TPluDescription4), "'", "''") & "', " & _
                                        "TPluDescription5 = '" & Replace(Trim(Label.TPluDescription5), "'", "''") & "', " & _
                                        "TPluDescription6 = '" & Replace(Trim(Label.TPluDescription6), "'", "''") & "', " & _
                                        "TPluDescription7 = '" & Replace(Trim(Label.TPluDescription7), "'", "''") & "', " & _
                                        "TPluDescription8 = '" & Replace(Trim(Label.TPluDescription8), "'", "''") & "', " & _
                                        "TPluDescription9 = '" & Replace(Trim(Label.TPluDescription9), "'", "''") & "', " & _
                                        "TPluDescription10 = '" & Replace(Trim(Label.TPluDescription10), "'", "''") & "', " & _
                                        "TWeight = '" & Replace(Trim(Label.TWeight), "'", "''") & "', " & _
                                        "TTare = '" & Replace(Trim(Label.TTare), "'", "''") & "', " & _
                                        "TPriceOperations = '" & Replace(Trim(Label.TPriceOperations), "'", "''") & "', " & _
                                        "TAmountTotal = '" & Replace(Trim(Label.TAmountTotal), "'", "''") & "', " & _
                                        "TEuro = '" & Replace(Trim(Label.TEuro), "'", "''") & "', " & _
                                        "TBarcode = '" & Replace(Trim(Label.TBarcode), "'", "''") & "', " & _
                                        "TPackagingDate = '" & Replace(Trim(Label.TPackagingDate), "'", "''") & "', " & _
                                        "TExpiry = '" & Replace(Trim(Label.TExpiry), "'", "''") & "', " & _
                                        "TBestBefore = '" & Replace(Trim(Label.TBestBefore), "'", "''") & "', " & _
                                        "TBatchNumber = '" & Replace(Trim(Label.TBatchNumber), "'", "''") & "', " & _
                                        "TFreeText1 = '" & Replace(Trim(Label.TFreeText1), "'", "''") & "', " & _
                                        "TFreeText2 = '" & Replace(Trim(Label.TFreeText2), "'", "''") & "', " & _
                                        "TFreeText3 = '" & Replace(Trim(Label.TFreeText3), "'", "''") & "', " & _
                                        "TFreeText4 = '" & Replace(Trim(Label.TFreeText4), "'", "''") & "', " & _
                                        "TFreeText5 = '" & Replace(Trim(Label.TFreeText5), "'", "''") & "', " & _
                                        "TFreeText6 = '" & Replace(Trim(Label.TFreeText6), "'", "''") & "', " & _
                                        "TFreeText7 = '" & Replace(Trim(Label.TFreeText7), "'", "''") & "', " & _
                                        "TFreeText8 = '" & Replace(Trim(Label.TFreeText8), "'", "''") & "', " & _
                                        "TFreeText9 = '" & Replace(Trim(Label.TFreeText9), "'", "''") & "', " & _
                                        "TFreeText10 = '" & Replace(Trim(Label.TFreeText10), "'", "''") & "' " & _
                                        " WHERE ID = " & Label.Id.ToString
            ' If this statement throws, UpdateScaleFreeTexts is skipped, so the scale's texts are
            ' updated only after the label row was written.
            EpCom_OleDBCommand.ExecuteNonQuery()

            ' Writes the same Text1 to Text10 into the Scales row whose ID is Label.ScaleId. That
            ' method catches and logs its own exceptions, so a failure there does not reach this
            ' Catch.
            UpdateScaleFreeTexts(Label)
            ' This sets OK to True again after the nested call has cleared and reset the same
            ' flag.
            Label.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateLabel", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' Returns -1 for a failure of the Labels update itself.
            Return -1
        Finally
            If UpdateLabel <> -1 Then UpdateLabel = 0
        End Try

    End Function

    ''' <summary>
    ''' Finds the label whose LabelNumber and ScaleId match the passed object, puts that row's ID
    ''' into Label.Id and hands the object to GetLabel. OK is True only if a row was found and
    ''' GetLabel did not throw.
    ''' </summary>
    Public Function FindLabelFromNumber(ByVal Label As cLabel) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "FindLabelFromNumber", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            ' OK is cleared first, so a search with no match leaves it False while the method
            ' still returns 0.
            Label.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            ' A new DataSet is created for each search, so the filled table is always at index 0
            ' even though it is named "Label".
            EpCom_DataSet = New DataSet
            ' LabelNumber and ScaleId are both written as unquoted numeric literals, so a label
            ' number is only unique within its scale.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Labels WHERE LabelNumber = " & Label.Number & " AND ScaleId = " & Label.ScaleId.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The data adapter is shared by the class; its SelectCommand is replaced by this
            ' search command before Fill runs.
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Label")
            ' With zero rows, Label.Id is left unchanged and GetLabel is not called.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                ' If several rows match, only the first one, in the order the provider returns
                ' them, is used.
                Dim xRow As DataRow = EpCom_DataSet.Tables(0).Rows(0)
                ' Only the ID is taken from this row; the rest of the label is left for GetLabel,
                ' which receives the object with Id already set.
                Label.Id = xRow.Item("ID")
                GetLabel(Label, Nothing)
                Label.OK = True
            End If
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "FindLabelFromNumber", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' An exception from the query or from GetLabel ends here with -1.
            Return -1
        Finally
            If FindLabelFromNumber <> -1 Then FindLabelFromNumber = 0
        End Try

    End Function

    ''' <summary>
    ''' Copies a label's Text1 to Text10, trimmed and with single quotes doubled, into TEXT01 to
    ''' TEXT10 of the Scales row identified by Label.ScaleId.
    ''' </summary>
    Public Function UpdateScaleFreeTexts(ByVal Label As cLabel) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateScaleFreeTexts", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            ' When this runs from UpdateLabel, it clears and then resets the same Label.OK flag
            ' that UpdateLabel sets afterwards.
            Label.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' The WHERE clause uses Label.ScaleId, not Label.Id, so the target is the scale that
            ' owns the label.
            EpCom_OleDBCommand.CommandText = "UPDATE Scales SET " & _
                                        "TEXT01 = '" & Replace(Trim(Label.Text1), "'", "''") & "', " & _
                                        "TEXT02 = '" & Replace(Trim(Label.Text2), "'", "''") & "', " & _
                                        "TEXT03 = '" & Replace(Trim(Label.Text3), "'", "''") & "', " & _
                                        "TEXT04 = '" & Replace(Trim(Label.Text4), "'", "''") & "', " & _
                                        "TEXT05 = '" & Replace(Trim(Label.Text5), "'", "''") & "', " & _
                                        "TEXT06 = '" & Replace(Trim(Label.Text6), "'", "''") & "', " & _
                                        "TEXT07 = '" & Replace(Trim(Label.Text7), "'", "''") & "', " & _
                                        "TEXT08 = '" & Replace(Trim(Label.Text8), "'", "''") & "', " & _
                                        "TEXT09 = '" & Replace(Trim(Label.Text9), "'", "''") & "', " & _
                                        "TEXT10 = '" & Replace(Trim(Label.Text10), "'", "''") & "' " & _
                                        " WHERE ID = " & Label.ScaleId.ToString
            ' The scale row is changed even if the caller's own label update was never saved,
            ' because this method does not check it.
            EpCom_OleDBCommand.ExecuteNonQuery()
            Label.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateScaleFreeTexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            ' Returns -1 after logging; UpdateLabel does not read this result.
            Return -1
        Finally
            If UpdateScaleFreeTexts <> -1 Then UpdateScaleFreeTexts = 0
        End Try

    End Function

    ''' <summary>
    ''' Saves every scale setting into the Scales row whose ID is Scale.Id. Three removal options
    ''' are packed into one bit mask, and SetDefaultScale is called when the scale is marked as the
    ''' default.
    ''' </summary>
    Public Function UpdateScale(ByVal Scale As cScale) As Long

        If Me.AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "UpdateScale", "", "", "", Nothing)
        End If
        If Me.IsConnected = False Then
            Return 0
        End If
        Try
            Scale.OK = False
            ' Bit 0 holds RemoveNationalCharacters, bit 1 RemoveOnlyCharacters_Dlzne and bit 2
            ' RemoveOnlyCharacters_Makcene. The mask starts at 0, so only the Or branches ever set
            ' a bit.
            Dim RemoveChar As Byte = 0
            If Scale.RemoveNationalCharacters = True Then
                RemoveChar = RemoveChar Or &H1
            Else
                ' Each Else clears its own bit: &H7 keeps bits 0 to 2 (bit 0 is still 0 here), &HD
                ' (1101) clears bit 1 and &HB (1011) clears bit 2.
                RemoveChar = RemoveChar And &H7
            End If
            If Scale.RemoveOnlyCharacters_Dlzne = True Then
                RemoveChar = RemoveChar Or &H2
            Else
                RemoveChar = RemoveChar And &HD
            End If
            If Scale.RemoveOnlyCharacters_Makcene = True Then
                RemoveChar = RemoveChar Or &H4
            Else
                RemoveChar = RemoveChar And &HB
            End If
            ' Example: national True, Dlzne False, Makcene True gives 1, then 1 And &HD = 1, then
            ' 1 Or 4 = 5. With all three options False the mask is 0, and the column gets SQL
            ' Null.
            Dim RemChars As String = "Null"
            If RemoveChar > 0 Then
                ' The mask, from 1 to 7, is stored as a single character whose code is the mask
                ' value, inside a quoted literal.
                RemChars = "'" & Chr(RemoveChar) & "'"
            End If
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Str adds a leading space to non-negative numbers, which does not change the SQL.
            ' Boolean properties become the unquoted words True or False, so the database dialect
            ' must accept them as literals. Enum properties are cast with CInt or CByte to write
            ' their numbers. Scale.Section must not be Nothing, or the statement throws and the
            ' method returns -1.
            EpCom_OleDBCommand.CommandText = "UPDATE Scales SET ShopID = " & Scale.ShopID & ", " & _
                                        "ScaleType = " & Str(Scale.Type) & ", " & _
                                        "ScaleNumber = " & Scale.Number & ", " & _
                                        "SectionID = " & Scale.Section.Id & ", " & _
                                        "Name = '" & Replace(Scale.Name, "'", "''") & "', " & _
                                        "Adress = '" & Replace(Scale.IpAdress, "'", "''") & "', " & _
                                        "Port = '" & Replace(Scale.Port, "'", "''") & "', " & _
                                        "RsPortName = '" & Replace(Scale.RS232PortName, "'", "''") & "', " & _
                                        "RsPortBaudRate = " & Scale.RS232BaudRate & ", " & _
                                        "RsPortParity = " & Scale.RS232Parity & ", " & _
                                        "RsPortDataBits = " & Scale.RS232DataBits & ", " & _
                                        "RsPortStopBits = " & Scale.RS232StopBits & ", " & _
                                        "AutoTicketReading = " & Scale.AutoTicketReading.ToString & ", " & _
                                        "UseInterval = " & Scale.UseIntervalForTickets.ToString & ", " & _
                                        "UpdateInterval = " & Scale.UpdateInterval.ToString & ", " & _
                                        "StoreTicketsInFile = " & Scale.StoreTicketsInFile.ToString & ", " & _
                                        "FolderPath = '" & Replace(Scale.FolderPath, "'", "''") & "', " & _
                                        "FileNameStructure = '" & Replace(Scale.FileNameStructure, "'", "''") & "', " & _
                                        "TextFileName = '" & Replace(Scale.TextFileName, "'", "''") & "', " & _
                                        "NumberFiles = " & Scale.NumberFiles.ToString & ", " & _
                                        "UseEAN13InsteadOfPLU = " & Scale.UseEAN13InsteadOfPLU.ToString & ", " & _
                                        "UseOnlyCodeNumbers = " & Scale.UseOnlyCodeNumbers.ToString & ", " & _
                                        "CheckItemBeforeSend = " & Scale.CheckItemBeforSend.ToString & ", " & _
                                        "FieldSeparator = '" & Replace(Scale.FieldSeparator, "'", "''") & "', " & _
                                        "TicketType = " & CInt(Scale.TicketType).ToString & ", " & _
                                        "EraseTotals = " & Scale.EraseTotals.ToString & ", " & _
                                        "GlobalDecPWeight = " & Scale.UseGlobalDecPlaceForWeight.ToString & ", " & _
                                        "GlobalDecPPrice = " & Scale.UseGlobalDecPlaceForPrice.ToString & ", " & _
                                        "DecimalPWeight = " & Scale.DecimalPlaceWeight.ToString & ", " & _
                                        "DecimalPPrice = " & Scale.DecimalPlacePrice.ToString & ", " & _
                                        "LastOrderNo = '" & Replace(Scale.LastOrderNumber, "'", "''") & "', " & _
                                        "LastBatchNo = '" & Replace(Scale.LastBatchNumber, "'", "''") & "', " & _
                                        "ApplyCheckDigits = " & Scale.ApplyCheckDigits.ToString & ", " & _
                                        "CheckDigits = '" & Replace(Scale.CheckDigits, "'", "''") & "', " & _
                                        "TextFileType = " & CInt(Scale.TextFileType).ToString & ", " & _
                                        "DefaultScale = " & Scale.DefaultScale.ToString & ", " & _
                                        "RemoveChars = " & RemChars & ", " & _
                                        "MemAllocMode = " & CByte(Scale.MemoryMode).ToString & ", " & _
                                        "ProdCount = " & Scale.ProductsCount.ToString & ", " & _
                                        "IngrCount = " & Scale.IngredientsPerPLUCount.ToString & ", " & _
                                        "CodePage = " & Scale.CodePage.ToString & ", " & _
                                        "DecodeIngredientsToWords = " & Scale.DecodeIngredientsToWords.ToString & ", " & _
                                        "PrinterLineLength = " & Scale.PrinterLineLength.ToString & ", " & _
                                        "ReAssignPluNumbers = " & Scale.ReAssignPluNumbers.ToString & ", " & _
                                        "DontCreateIngredientsSpaces = " & Scale.DontCreateIngredientsSpaces.ToString & " " & _
                                        " WHERE ID = " & Scale.Id.ToString
            ' Nothing below runs if this update throws.
            EpCom_OleDBCommand.ExecuteNonQuery()
            ' SetDefaultScale is reached only after the row was written, and only when this scale
            ' is flagged as the default.
            If Scale.DefaultScale = True Then
                Me.SetDefaultScale(Scale)
            End If
            ' OK is set after SetDefaultScale returns, so an exception from that call leaves it
            ' False.
            Scale.OK = True
        Catch ex As Exception
            Dim exc As Exception = ex
            mOk = False
            iLog.SaveErrLog("cData.vb", "UpdateScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exc = Nothing
            Return -1
        Finally
            ' Any result other than -1 is normalised to 0, matching the other update methods.
            If UpdateScale <> -1 Then UpdateScale = 0
        End Try

    End Function

End Class
