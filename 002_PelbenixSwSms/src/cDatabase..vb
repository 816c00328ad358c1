' Loads the label definitions stored for one scale from an OLE DB database into a caller-supplied
' cLabels collection. GetLabels reads every Labels row for the scale and copies each non-null
' column into a new cLabel. It then adds the ten TEXT columns of that scale's Scales row to the
' label before appending it. It works through the class's shared EpCom_ connection, command,
' adapter and data set fields, so it replaces the command and data set those fields held before.
' Results come back as a return code: 0 when it finishes or is not connected, -1 after an error it
' has logged.
Option Strict Off
Option Explicit On

Imports ADOX
Imports System.Data
Imports System.Data.OleDb

Partial Public Class cDatabase

    ''' <summary>
    ''' Labels is appended to, never cleared, so labels already in the collection stay ahead of the
    ''' new ones. The return value is a status, not a count: 0 covers success, an empty result and
    ''' no connection alike, so callers must inspect Labels to know whether anything was loaded.
    ''' </summary>
    Public Function GetLabels(ByVal ScaleId As Long, ByRef Labels As Pelbenix.Sw.Sms.cLabels) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetLabel", "", "", "")

        ' Without a connection nothing is queried and the collection is left untouched, yet the
        ' result is 0, the same as a successful load.
        If Not IsConnected() Then
            Return 0
        End If

        Try

            Dim Label As cLabel
            Dim MyRow As DataRow

            ' The shared command and data set fields are replaced here, so whatever they
            ' referenced before this call is no longer reachable through them after it.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            ' ScaleId is a Long, so the concatenation can only insert digits and an optional sign.
            ' For example, ScaleId 7 yields "SELECT * FROM Labels WHERE ScaleID = 7".
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Labels WHERE ScaleID = " & ScaleId.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            ' Fill loads all matching rows into the table "Labels", which is Tables(0) because the
            ' data set was just created empty.
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Labels")

            ' A scale with no label rows skips the loop, adds nothing and still returns 0.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                For Each MyRow In EpCom_DataSet.Tables(0).Rows
                    Dim MyDs As DataSet

                    ' A fresh cLabel per row keeps each label's fields separate. Properties whose
                    ' column is null keep whatever value the cLabel constructor gives them.
                    Label = New cLabel()

                    With Label
                        ' ScaleID, Name and LabelNumber are converted without a null check. A null
                        ' in any of them makes CLng or CStr throw, which ends the whole load in
                        ' the Catch with -1, keeping only the labels added for earlier rows.
                        .ScaleId = CLng(MyRow.Item("ScaleID"))
                        .Name = Trim(CStr(MyRow.Item("Name")))
                        .Number = CLng(MyRow.Item("LabelNumber"))
                        ' Each optional column is copied only when it is not DBNull, converted to
                        ' a string and trimmed of leading and trailing spaces. Option Strict Off
                        ' lets that string be assigned to the property whatever its declared type.
                        If Not IsDBNull(MyRow.Item("LabelHeight")) Then .LabelHeight = Trim(CStr(MyRow.Item("LabelHeight")))
                        If Not IsDBNull(MyRow.Item("LabelDescription")) Then .LabelDescription = Trim(CStr(MyRow.Item("LabelDescription")))
                        If Not IsDBNull(MyRow.Item("PluDescription1")) Then .PluDescription1 = Trim(CStr(MyRow.Item("PluDescription1")))
                        If Not IsDBNull(MyRow.Item("PluDescription2")) Then .PluDescription2 = Trim(CStr(MyRow.Item("PluDescription2")))
                        If Not IsDBNull(MyRow.Item("PluDescription3")) Then .PluDescription3 = Trim(CStr(MyRow.Item("PluDescription3")))
                        If Not IsDBNull(MyRow.Item("PluDescription4")) Then .PluDescription4 = Trim(CStr(MyRow.Item("PluDescription4")))
                        If Not IsDBNull(MyRow.Item("PluDescription5")) Then .PluDescription5 = Trim(CStr(MyRow.Item("PluDescription5")))
                        If Not IsDBNull(MyRow.Item("PluDescription6")) Then .PluDescription6 = Trim(CStr(MyRow.Item("PluDescription6")))
                        If Not IsDBNull(MyRow.Item("PluDescription7")) Then .PluDescription7 = Trim(CStr(MyRow.Item("PluDescription7")))
                        If Not IsDBNull(MyRow.Item("PluDescription8")) Then .PluDescription8 = Trim(CStr(MyRow.Item("PluDescription8")))
                        If Not IsDBNull(MyRow.Item("PluDescription9")) Then .PluDescription9 = Trim(CStr(MyRow.Item("PluDescription9")))
                        If Not IsDBNull(MyRow.Item("PluDescription10")) Then .PluDescription10 = Trim(CStr(MyRow.Item("PluDescription10")))
                        If Not IsDBNull(MyRow.Item("Weight")) Then .Weight = Trim(CStr(MyRow.Item("Weight")))
                        If Not IsDBNull(MyRow.Item("Tare")) Then .Tare = Trim(CStr(MyRow.Item("Tare")))
                        If Not IsDBNull(MyRow.Item("PriceOperations")) Then .PriceOperations = Trim(CStr(MyRow.Item("PriceOperations")))
                        If Not IsDBNull(MyRow.Item("AmountTotal")) Then .AmountTotal = Trim(CStr(MyRow.Item("AmountTotal")))
                        If Not IsDBNull(MyRow.Item("Euro")) Then .Euro = Trim(CStr(MyRow.Item("Euro")))
                        If Not IsDBNull(MyRow.Item("Barcode")) Then .Barcode = Trim(CStr(MyRow.Item("Barcode")))
                        If Not IsDBNull(MyRow.Item("PackagingDate")) Then .PackagingDate = Trim(CStr(MyRow.Item("PackagingDate")))
                        If Not IsDBNull(MyRow.Item("Expiry")) Then .Expiry = Trim(CStr(MyRow.Item("Expiry")))
                        If Not IsDBNull(MyRow.Item("BestBefore")) Then .BestBefore = Trim(CStr(MyRow.Item("BestBefore")))
                        If Not IsDBNull(MyRow.Item("TotalLabelDescription")) Then .TotalLabelDescription = Trim(CStr(MyRow.Item("TotalLabelDescription")))
                        If Not IsDBNull(MyRow.Item("PrintText1")) Then .PrintText1 = Trim(CStr(MyRow.Item("PrintText1")))
                        If Not IsDBNull(MyRow.Item("PrintText2")) Then .PrintText2 = Trim(CStr(MyRow.Item("PrintText2")))
                        If Not IsDBNull(MyRow.Item("PrintText3")) Then .PrintText3 = Trim(CStr(MyRow.Item("PrintText3")))
                        If Not IsDBNull(MyRow.Item("PrintText4")) Then .PrintText4 = Trim(CStr(MyRow.Item("PrintText4")))
                        If Not IsDBNull(MyRow.Item("PrintText5")) Then .PrintText5 = Trim(CStr(MyRow.Item("PrintText5")))
                        If Not IsDBNull(MyRow.Item("BatchNumber")) Then .BatchNumber = Trim(CStr(MyRow.Item("BatchNumber")))
                        If Not IsDBNull(MyRow.Item("FreeText1")) Then .FreeText1 = Trim(CStr(MyRow.Item("FreeText1")))
                        If Not IsDBNull(MyRow.Item("FreeText2")) Then .FreeText2 = Trim(CStr(MyRow.Item("FreeText2")))
                        If Not IsDBNull(MyRow.Item("FreeText3")) Then .FreeText3 = Trim(CStr(MyRow.Item("FreeText3")))
                        If Not IsDBNull(MyRow.Item("FreeText4")) Then .FreeText4 = Trim(CStr(MyRow.Item("FreeText4")))
                        If Not IsDBNull(MyRow.Item("FreeText5")) Then .FreeText5 = Trim(CStr(MyRow.Item("FreeText5")))
                        If Not IsDBNull(MyRow.Item("FreeText6")) Then .FreeText6 = Trim(CStr(MyRow.Item("FreeText6")))
                        If Not IsDBNull(MyRow.Item("FreeText7")) Then .FreeText7 = Trim(CStr(MyRow.Item("FreeText7")))
                        If Not IsDBNull(MyRow.Item("FreeText8")) Then .FreeText8 = Trim(CStr(MyRow.Item("FreeText8")))
                        If Not IsDBNull(MyRow.Item("FreeText9")) Then .FreeText9 = Trim(CStr(MyRow.Item("FreeText9")))
                        If Not IsDBNull(MyRow.Item("FreeText10")) Then .FreeText10 = Trim(CStr(MyRow.Item("FreeText10")))

                        ' The T-prefixed columns fill the matching T-prefixed properties, except
                        ' TLabelType, which is stored in LabelType.
                        If Not IsDBNull(MyRow.Item("TLabelType")) Then .LabelType = Trim(CStr(MyRow.Item("TLabelType")))
                        If Not IsDBNull(MyRow.Item("TLabelHeight")) Then .TLabelHeight = Trim(CStr(MyRow.Item("TLabelHeight")))
                        If Not IsDBNull(MyRow.Item("TLabelDescription")) Then .TLabelDescription = Trim(CStr(MyRow.Item("TLabelDescription")))
                        If Not IsDBNull(MyRow.Item("TPluDescription1")) Then .TPluDescription1 = Trim(CStr(MyRow.Item("TPluDescription1")))
                        If Not IsDBNull(MyRow.Item("TPluDescription2")) Then .TPluDescription2 = Trim(CStr(MyRow.Item("TPluDescription2")))
                        If Not IsDBNull(MyRow.Item("TPluDescription3")) Then .TPluDescription3 = Trim(CStr(MyRow.Item("TPluDescription3")))
                        If Not IsDBNull(MyRow.Item("TPluDescription4")) Then .TPluDescription4 = Trim(CStr(MyRow.Item("TPluDescription4")))
                        If Not IsDBNull(MyRow.Item("TPluDescription5")) Then .TPluDescription5 = Trim(CStr(MyRow.Item("TPluDescription5")))
                        If Not IsDBNull(MyRow.Item("TPluDescription6")) Then .TPluDescription6 = Trim(CStr(MyRow.Item("TPluDescription6")))
                        If Not IsDBNull(MyRow.Item("TPluDescription7")) Then .TPluDescription7 = Trim(CStr(MyRow.Item("TPluDescription7")))
                        If Not IsDBNull(MyRow.Item("TPluDescription8")) Then .TPluDescription8 = Trim(CStr(MyRow.Item("TPluDescription8")))
                        If Not IsDBNull(MyRow.Item("TPluDescription9")) Then .TPluDescription9 = Trim(CStr(MyRow.Item("TPluDescription9")))
                        If Not IsDBNull(MyRow.Item("TPluDescription10")) Then .TPluDescription10 = Trim(CStr(MyRow.Item("TPluDescription10")))
                        If Not IsDBNull(MyRow.Item("TWeight")) Then .TWeight = Trim(CStr(MyRow.Item("TWeight")))
                        If Not IsDBNull(MyRow.Item("TTare")) Then .TTare = Trim(CStr(MyRow.Item("TTare")))
                        If Not IsDBNull(MyRow.Item("TPriceOperations")) Then .TPriceOperations = Trim(CStr(MyRow.Item("TPriceOperations")))
                        If Not IsDBNull(MyRow.Item("TAmountTotal")) Then .TAmountTotal = Trim(CStr(MyRow.Item("TAmountTotal")))
                        If Not IsDBNull(MyRow.Item("TEuro")) Then .TEuro = Trim(CStr(MyRow.Item("TEuro")))
                        If Not IsDBNull(MyRow.Item("TBarcode")) Then .TBarcode = Trim(CStr(MyRow.Item("TBarcode")))
                        If Not IsDBNull(MyRow.Item("TPackagingDate")) Then .TPackagingDate = Trim(CStr(MyRow.Item("TPackagingDate")))
                        If Not IsDBNull(MyRow.Item("TExpiry")) Then .TExpiry = Trim(CStr(MyRow.Item("TExpiry")))
                        If Not IsDBNull(MyRow.Item("TBestBefore")) Then .TBestBefore = Trim(CStr(MyRow.Item("TBestBefore")))
                        If Not IsDBNull(MyRow.Item("TBatchNumber")) Then .TBatchNumber = Trim(CStr(MyRow.Item("TBatchNumber")))
                        If Not IsDBNull(MyRow.Item("TFreeText1")) Then .TFreeText1 = Trim(CStr(MyRow.Item("TFreeText1")))
                        If Not IsDBNull(MyRow.Item("TFreeText2")) Then .TFreeText2 = Trim(CStr(MyRow.Item("TFreeText2")))
                        If Not IsDBNull(MyRow.Item("TFreeText3")) Then .TFreeText3 = Trim(CStr(MyRow.Item("TFreeText3")))
                        If Not IsDBNull(MyRow.Item("TFreeText4")) Then .TFreeText4 = Trim(CStr(MyRow.Item("TFreeText4")))
                        If Not IsDBNull(MyRow.Item("TFreeText5")) Then .TFreeText5 = Trim(CStr(MyRow.Item("TFreeText5")))
                        If Not IsDBNull(MyRow.Item("TFreeText6")) Then .TFreeText6 = Trim(CStr(MyRow.Item("TFreeText6")))
                        If Not IsDBNull(MyRow.Item("TFreeText7")) Then .TFreeText7 = Trim(CStr(MyRow.Item("TFreeText7")))
                        If Not IsDBNull(MyRow.Item("TFreeText8")) Then .TFreeText8 = Trim(CStr(MyRow.Item("TFreeText8")))
                        If Not IsDBNull(MyRow.Item("TFreeText9")) Then .TFreeText9 = Trim(CStr(MyRow.Item("TFreeText9")))
                        If Not IsDBNull(MyRow.Item("TFreeText10")) Then .TFreeText10 = Trim(CStr(MyRow.Item("TFreeText10")))
                    End With

                    ' The outer rows have already been copied into EpCom_DataSet, so reusing the
                    ' shared command and adapter for a second query does not disturb the loop.
                    ' MyDs is a separate data set so the Labels table being iterated stays intact.
                    EpCom_OleDBCommand = New OleDbCommand
                    MyDs = New DataSet
                    ' The scale query depends only on ScaleId, so it runs once per label row and
                    ' returns the same Scales row each time. Every label of the scale therefore
                    ' receives identical Text1 to Text10 values. For example, two label rows for
                    ' scale 7 both get the TEXT columns of the Scales row with ID 7.
                    EpCom_OleDBCommand.CommandText = "SELECT TEXT01, TEXT02, TEXT03, TEXT04, TEXT05, TEXT06, TEXT07, TEXT08, TEXT09, TEXT10 FROM Scales WHERE ID = " & ScaleId.ToString
                    EpCom_OleDBCommand.CommandType = CommandType.Text
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                    EpCom_OleDBDAdapter.Fill(MyDs, "Scales")

                    ' When no Scales row has this ID, the label keeps its constructor values for
                    ' Text1 to Text10 and is still added.
                    If MyDs.Tables(0).Rows.Count > 0 Then
                        ' Only the first row is read, which is the single row expected for an ID
                        ' match.
                        Dim Row As DataRow = MyDs.Tables(0).Rows(0)
                        With Label
                            If Not IsDBNull(Row("TEXT01")) Then .Text1 = Trim(CStr(Row("TEXT01")))
                            If Not IsDBNull(Row("TEXT02")) Then .Text2 = Trim(CStr(Row("TEXT02")))
                            If Not IsDBNull(Row("TEXT03")) Then .Text3 = Trim(CStr(Row("TEXT03")))
                            If Not IsDBNull(Row("TEXT04")) Then .Text4 = Trim(CStr(Row("TEXT04")))
                            If Not IsDBNull(Row("TEXT05")) Then .Text5 = Trim(CStr(Row("TEXT05")))
                            If Not IsDBNull(Row("TEXT06")) Then .Text6 = Trim(CStr(Row("TEXT06")))
                            If Not IsDBNull(Row("TEXT07")) Then .Text7 = Trim(CStr(Row("TEXT07")))
                            If Not IsDBNull(Row("TEXT08")) Then .Text8 = Trim(CStr(Row("TEXT08")))
                            If Not IsDBNull(Row("TEXT09")) Then .Text9 = Trim(CStr(Row("TEXT09")))
                            If Not IsDBNull(Row("TEXT10")) Then .Text10 = Trim(CStr(Row("TEXT10")))
                        End With
                    End If

                    ' The label goes into the collection only after both queries have filled it,
                    ' so a failure in the Scales query leaves this row's label out.
                    Labels.Add(Label)

                Next

            End If
        Catch ex As Exception
            ' mOk is a class-level flag that is set to False here and not reset on success within
            ' this method.
            mOk = False
            ' The error is logged with the machine name, the current user and the exception's
            ' source and message, and is then not rethrown.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetLabels", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)

            ' On an exception, -1 signals failure, but labels added before the error remain in the
            ' collection, so it may be partly filled.
            Return -1
        End Try

        ' This is reached after all rows have been processed, including when the Labels query
        ' returned no rows.
        Return 0

    End Function

End Class
