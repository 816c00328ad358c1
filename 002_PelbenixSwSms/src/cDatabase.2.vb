' Looks up the family linked to a PLU through the FamiliesPLU table and copies its name and number
' into a caller-supplied object, using the class's shared command, dataset, adapter and connection
' fields.
Partial Public Class cDatabase


#Region "       -------------------------- Semplici procedure e funzioni -----------------------------"

#Region "  --------------------------------------------- Parity code ---------------------------------------"
    ''' <summary>
    ''' Loads the name and number of the family related to the PLU into Family
    ''' </summary>
    ''' <returns>Returns 0 if successful, -1 if error</returns>

    Public Function GetPluFamily(ByVal Family As cFamily, ByVal PluID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetPluFamily", "", "", "", Nothing)
        ' Without a connection the function returns -1 and leaves Family unchanged.
        If Not IsConnected Then Return -1

        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet

            ' The subquery can match several families; only the first row returned is read below.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Families WHERE ID IN (SELECT FamilyID FROM FamiliesPLU WHERE ArticleID = " & PluID.ToString & ")"
            EpCom_OleDBCommand.CommandType = CommandType.Text

            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Families")

            ' When no family matches, Family keeps its previous values and the function still
            ' returns 0.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

                Dim objRow As DataRow = EpCom_DataSet.Tables(0).Rows(0)
                Family.Name = Trim(objRow("Name"))
                Family.Number = CStr(objRow("FamilyNumber"))

            End If

        Catch ex As Exception
            ' Any exception clears mOk and returns -1, and Family may already hold the new Name if
            ' the number conversion failed.
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
        Return 0
    End Function
#End Region


#End Region

End Class
