' Fills a caller-supplied cLabel from the database in two steps. First it reads the Labels row
' whose ID equals Label.Id and copies its columns onto the label. Then it reads the TEXT01 to
' TEXT10 columns of the Scales row named by the label's ScaleId. Both queries run through
' class-level OleDb members that other cDatabase methods also use. A new command and DataSet are
' created for each query, and the shared adapter and connection are reused. The result comes back
' as a Long status: 0 or -1.
Imports System.Data.OleDb

Partial Public Class cDatabase

    ''' <summary>
    ''' Label is changed in place and is both input and output: only its Id is read before the first
    ''' query. The return value is 0 when the method finishes without an exception, including when
    ''' no Labels row matches, and -1 when an exception is caught. The optional Labels argument is
    ''' not read or written in this method.
    ''' </summary>
    Public Function GetLabel(ByVal Label As cLabel, Optional ByRef Labels As cLabels = Nothing) As Long
        Dim fr As DataRow
        Const cFunctionName As String = "GetLabel"

        ' When the class is not connected, the function exits before the Try block. It returns the
        ' Long default of 0 and does not touch Label, so this return value matches that of a
        ' successful call.
        If AppLogEnabled Then Call iLog.SaveAppLog("cDatabase.vb", cFunctionName, "", "", "", Nothing)
        If Not IsConnected Then Exit Function
        Try

            ' EpCom_OleDBCommand and EpCom_DataSet are replaced rather than cleared, so the table
            ' filled below is the only one in the DataSet. That is why Tables(0) reliably refers
            ' to it. The adapter keeps whatever SelectCommand was last assigned to it.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            ' Label.Id is concatenated straight into the SQL text. Its string form is therefore
            ' the exact value matched against ID.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Labels WHERE ID = " & Label.Id
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
            ' If no Labels row has this ID, nothing is copied and the Scales query is skipped. The
            ' function then falls through to Finally and returns 0.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                fr = EpCom_DataSet.Tables(0).Rows(0)
                With Label
                    ' Only ScaleId, Name and Number are read without an IsDBNull check. A DBNull
                    ' in one of them must convert to the property's type, or the Catch block runs
                    ' and the method returns -1 with the label only partly filled.
                    .ScaleId = fr.Item("ScaleID")
                    .Name = Trim(fr.Item("Name"))
                    .Number = fr.Item("LabelNumber")
                    ' Every remaining column is copied only when it is not DBNull, and its text is
                    ' trimmed first. A null column therefore leaves the label's existing value in
                    ' place, so values set on the object before the call survive. For example, if
                    ' LabelHeight is null in the row, .LabelHeight keeps whatever it held before.
                    If Not IsDBNull(fr.Item("LabelHeight")) Then .LabelHeight = Trim(fr.Item("LabelHeight"))
                    If Not IsDBNull(fr.Item("LabelDescription")) Then .LabelDescription = Trim(fr.Item("LabelDescription"))
                    If Not IsDBNull(fr.Item("PluDescription1")) Then .PluDescription1 = Trim(fr.Item("PluDescription1"))
                    If Not IsDBNull(fr.Item("PluDescription2")) Then .PluDescription2 = Trim(fr.Item("PluDescription2"))
                    If Not IsDBNull(fr.Item("PluDescription3")) Then .PluDescription3 = Trim(fr.Item("PluDescription3"))
                    If Not IsDBNull(fr.Item("PluDescription4")) Then .PluDescription4 = Trim(fr.Item("PluDescription4"))
                    If Not IsDBNull(fr.Item("PluDescription5")) Then .PluDescription5 = Trim(fr.Item("PluDescription5"))
                    If Not IsDBNull(fr.Item("PluDescription6")) Then .PluDescription6 = Trim(fr.Item("PluDescription6"))
                    If Not IsDBNull(fr.Item("PluDescription7")) Then .PluDescription7 = Trim(fr.Item("PluDescription7"))
                    If Not IsDBNull(fr.Item("PluDescription8")) Then .PluDescription8 = Trim(fr.Item("PluDescription8"))
                    If Not IsDBNull(fr.Item("PluDescription9")) Then .PluDescription9 = Trim(fr.Item("PluDescription9"))
                    If Not IsDBNull(fr.Item("PluDescription10")) Then .PluDescription10 = Trim(fr.Item("PluDescription10"))
                    If Not IsDBNull(fr.Item("Weight")) Then .Weight = Trim(fr.Item("Weight"))
                    If Not IsDBNull(fr.Item("Tare")) Then .Tare = Trim(fr.Item("Tare"))
                    If Not IsDBNull(fr.Item("PriceOperations")) Then .PriceOperations = Trim(fr.Item("PriceOperations"))
                    If Not IsDBNull(fr.Item("AmountTotal")) Then .AmountTotal = Trim(fr.Item("AmountTotal"))
                    If Not IsDBNull(fr.Item("Euro")) Then .Euro = Trim(fr.Item("Euro"))
                    If Not IsDBNull(fr.Item("Barcode")) Then .Barcode = Trim(fr.Item("Barcode"))
                    If Not IsDBNull(fr.Item("PackagingDate")) Then .PackagingDate = Trim(fr.Item("PackagingDate"))
                    If Not IsDBNull(fr.Item("Expiry")) Then .Expiry = Trim(fr.Item("Expiry"))
                    If Not IsDBNull(fr.Item("BestBefore")) Then .BestBefore = Trim(fr.Item("BestBefore"))
                    If Not IsDBNull(fr.Item("TotalLabelDescription")) Then .TotalLabelDescription = Trim(fr.Item("TotalLabelDescription"))
                    If Not IsDBNull(fr.Item("PrintText1")) Then .PrintText1 = Trim(fr.Item("PrintText1"))
                    If Not IsDBNull(fr.Item("PrintText2")) Then .PrintText2 = Trim(fr.Item("PrintText2"))
                    If Not IsDBNull(fr.Item("PrintText3")) Then .PrintText3 = Trim(fr.Item("PrintText3"))
                    If Not IsDBNull(fr.Item("PrintText4")) Then .PrintText4 = Trim(fr.Item("PrintText4"))
                    If Not IsDBNull(fr.Item("PrintText5")) Then .PrintText5 = Trim(fr.Item("PrintText5"))
                    If Not IsDBNull(fr.Item("BatchNumber")) Then .BatchNumber = Trim(fr.Item("BatchNumber"))
                    If Not IsDBNull(fr.Item("FreeText1")) Then .FreeText1 = Trim(fr.Item("FreeText1"))
                    If Not IsDBNull(fr.Item("FreeText2")) Then .FreeText2 = Trim(fr.Item("FreeText2"))
                    If Not IsDBNull(fr.Item("FreeText3")) Then .FreeText3 = Trim(fr.Item("FreeText3"))
                    If Not IsDBNull(fr.Item("FreeText4")) Then .FreeText4 = Trim(fr.Item("FreeText4"))
                    If Not IsDBNull(fr.Item("FreeText5")) Then .FreeText5 = Trim(fr.Item("FreeText5"))
                    If Not IsDBNull(fr.Item("FreeText6")) Then .FreeText6 = Trim(fr.Item("FreeText6"))
                    If Not IsDBNull(fr.Item("FreeText7")) Then .FreeText7 = Trim(fr.Item("FreeText7"))
                    If Not IsDBNull(fr.Item("FreeText8")) Then .FreeText8 = Trim(fr.Item("FreeText8"))
                    If Not IsDBNull(fr.Item("FreeText9")) Then .FreeText9 = Trim(fr.Item("FreeText9"))
                    If Not IsDBNull(fr.Item("FreeText10")) Then .FreeText10 = Trim(fr.Item("FreeText10"))
                    ' The column TLabelType is stored in .LabelType, not in a property with a T
                    ' prefix. All the other T columns below map to the property of the same name.
                    If Not IsDBNull(fr.Item("TLabelType")) Then .LabelType = Trim(fr.Item("TLabelType"))
                    If Not IsDBNull(fr.Item("TLabelHeight")) Then .TLabelHeight = Trim(fr.Item("TLabelHeight"))
                    If Not IsDBNull(fr.Item("TLabelDescription")) Then .TLabelDescription = Trim(fr.Item("TLabelDescription"))
                    If Not IsDBNull(fr.Item("TPluDescription1")) Then .TPluDescription1 = Trim(fr.Item("TPluDescription1"))
                    If Not IsDBNull(fr.Item("TPluDescription2")) Then .TPluDescription2 = Trim(fr.Item("TPluDescription2"))
                    If Not IsDBNull(fr.Item("TPluDescription3")) Then .TPluDescription3 = Trim(fr.Item("TPluDescription3"))
                    If Not IsDBNull(fr.Item("TPluDescription4")) Then .TPluDescription4 = Trim(fr.Item("TPluDescription4"))
                    If Not IsDBNull(fr.Item("TPluDescription5")) Then .TPluDescription5 = Trim(fr.Item("TPluDescription5"))
                    If Not IsDBNull(fr.Item("TPluDescription6")) Then .TPluDescription6 = Trim(fr.Item("TPluDescription6"))
                    If Not IsDBNull(fr.Item("TPluDescription7")) Then .TPluDescription7 = Trim(fr.Item("TPluDescription7"))
                    If Not IsDBNull(fr.Item("TPluDescription8")) Then .TPluDescription8 = Trim(fr.Item("TPluDescription8"))
                    If Not IsDBNull(fr.Item("TPluDescription9")) Then .TPluDescription9 = Trim(fr.Item("TPluDescription9"))
                    If Not IsDBNull(fr.Item("TPluDescription10")) Then .TPluDescription10 = Trim(fr.Item("TPluDescription10"))
                    If Not IsDBNull(fr.Item("TWeight")) Then .TWeight = Trim(fr.Item("TWeight"))
                    If Not IsDBNull(fr.Item("TTare")) Then .TTare = Trim(fr.Item("TTare"))
                    If Not IsDBNull(fr.Item("TPriceOperations")) Then .TPriceOperations = Trim(fr.Item("TPriceOperations"))
                    If Not IsDBNull(fr.Item("TAmountTotal")) Then .TAmountTotal = Trim(fr.Item("TAmountTotal"))
                    If Not IsDBNull(fr.Item("TEuro")) Then .TEuro = Trim(fr.Item("TEuro"))
                    If Not IsDBNull(fr.Item("TBarcode")) Then .TBarcode = Trim(fr.Item("TBarcode"))
                    If Not IsDBNull(fr.Item("TPackagingDate")) Then .TPackagingDate = Trim(fr.Item("TPackagingDate"))
                    If Not IsDBNull(fr.Item("TExpiry")) Then .TExpiry = Trim(fr.Item("TExpiry"))
                    If Not IsDBNull(fr.Item("TBestBefore")) Then .TBestBefore = Trim(fr.Item("TBestBefore"))
                    If Not IsDBNull(fr.Item("TBatchNumber")) Then .TBatchNumber = Trim(fr.Item("TBatchNumber"))
                    If Not IsDBNull(fr.Item("TFreeText1")) Then .TFreeText1 = Trim(fr.Item("TFreeText1"))
                    If Not IsDBNull(fr.Item("TFreeText2")) Then .TFreeText2 = Trim(fr.Item("TFreeText2"))
                    If Not IsDBNull(fr.Item("TFreeText3")) Then .TFreeText3 = Trim(fr.Item("TFreeText3"))
                    If Not IsDBNull(fr.Item("TFreeText4")) Then .TFreeText4 = Trim(fr.Item("TFreeText4"))
                    If Not IsDBNull(fr.Item("TFreeText5")) Then .TFreeText5 = Trim(fr.Item("TFreeText5"))
                    If Not IsDBNull(fr.Item("TFreeText6")) Then .TFreeText6 = Trim(fr.Item("TFreeText6"))
                    If Not IsDBNull(fr.Item("TFreeText7")) Then .TFreeText7 = Trim(fr.Item("TFreeText7"))
                    If Not IsDBNull(fr.Item("TFreeText8")) Then .TFreeText8 = Trim(fr.Item("TFreeText8"))
                    If Not IsDBNull(fr.Item("TFreeText9")) Then .TFreeText9 = Trim(fr.Item("TFreeText9"))
                    If Not IsDBNull(fr.Item("TFreeText10")) Then .TFreeText10 = Trim(fr.Item("TFreeText10"))
                End With

                ' This second query depends on .ScaleId, which was assigned from the Labels row
                ' above. Moving it before the first With block would make it look up the ScaleId
                ' the label held on entry.
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand.CommandText = "SELECT TEXT01, TEXT02, TEXT03, TEXT04, TEXT05, TEXT06, TEXT07, TEXT08, TEXT09, TEXT10 " &
                                             "FROM Scales WHERE ID = " & Label.ScaleId.ToString
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
                ' When no Scales row matches, Text1 to Text10 keep their previous values, and the
                ' method still returns 0.
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    fr = EpCom_DataSet.Tables(0).Rows(0)
                    With Label
                        ' The two-digit columns TEXT01 to TEXT10 map to Text1 to Text10. Nulls are
                        ' skipped, as in the first block.
                        If Not IsDBNull(fr.Item("TEXT01")) Then .Text1 = Trim(fr.Item("TEXT01"))
                        If Not IsDBNull(fr.Item("TEXT02")) Then .Text2 = Trim(fr.Item("TEXT02"))
                        If Not IsDBNull(fr.Item("TEXT03")) Then .Text3 = Trim(fr.Item("TEXT03"))
                        If Not IsDBNull(fr.Item("TEXT04")) Then .Text4 = Trim(fr.Item("TEXT04"))
                        If Not IsDBNull(fr.Item("TEXT05")) Then .Text5 = Trim(fr.Item("TEXT05"))
                        If Not IsDBNull(fr.Item("TEXT06")) Then .Text6 = Trim(fr.Item("TEXT06"))
                        If Not IsDBNull(fr.Item("TEXT07")) Then .Text7 = Trim(fr.Item("TEXT07"))
                        If Not IsDBNull(fr.Item("TEXT08")) Then .Text8 = Trim(fr.Item("TEXT08"))
                        If Not IsDBNull(fr.Item("TEXT09")) Then .Text9 = Trim(fr.Item("TEXT09"))
                        If Not IsDBNull(fr.Item("TEXT10")) Then .Text10 = Trim(fr.Item("TEXT10"))
                    End With
                End If
            End If
        Catch ex As Exception
            ' mOk is only cleared here and never set back to True in this method. The error log
            ' records the function name, machine, user, and the exception's source and message.
            mOk = False
            Call iLog.SaveErrLog("cDatabase.vb", cFunctionName, My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            GetLabel = -1
            Exit Function


        Finally
            ' Finally runs even after the Exit Function in Catch. It leaves -1 untouched and
            ' forces any other value to 0. A failed call therefore returns -1, and every path
            ' through the Try that does not throw returns 0.
            If GetLabel <> -1 Then GetLabel = 0
        End Try

    End Function

End Class
