' Adds an Expanded bit column to the Families, Scales, Sections and Shops tables, sets it to 0 in
' every row, then stamps the newest Version row as 22.120. All SQL runs through the shared
' EpCom_OleDBCommand on EpCom_OleDBConnection. ColumnExists is called only after a failed ALTER
' and overwrites that command's text, so each step sets CommandText again. The update returns 0
' when not connected or when finished, and -1 after a logged error, which also clears mOk.
Imports System.Data.OleDb
Imports adox

Partial Public Class cDatabase
#Region "variables"
#End Region

    ''' <summary>
    ''' True when a query naming the column runs, that is, when the table has the column.
    ''' </summary>
    Private Function ColumnExists(ByVal tableName As String, ByVal columnName As String) As Boolean
        Try
            ' WHERE ID = 0 keeps the probe from reading rows; any error, whether the column or the
            ' table is missing, gives False.
            EpCom_OleDBCommand.CommandText = "SELECT " & columnName & " FROM " & tableName & " WHERE ID = 0"
            EpCom_OleDBCommand.ExecuteScalar()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function UpdateToVersion_22120() As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_22120", "", "", "", Nothing)

        ' With no connection nothing changes, yet the result is 0, the same value a finished
        ' update returns.
        If IsConnected = False Then
            UpdateToVersion_22120 = 0
            Exit Function
        End If
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' Each step has its own Try, so an ALTER that fails because the column already
            ' exists does not stop the later tables or the version update.
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Families ADD COLUMN Expanded BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' Throw rethrows the ALTER error to the outer Catch, which logs it and returns -1,
                ' so the remaining tables and the version stamp are skipped.
                If Not ColumnExists("Families", "Expanded") Then Throw
            End Try
            Try
                ' This runs whether the column was just added or already existed, so every rerun
                ' resets Expanded to 0 on all rows; its errors are ignored.
                EpCom_OleDBCommand.CommandText = "UPDATE Families SET Expanded = 0 "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN Expanded BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                If Not ColumnExists("Scales", "Expanded") Then Throw
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET Expanded = 0 "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Sections ADD COLUMN Expanded BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                If Not ColumnExists("Sections", "Expanded") Then Throw
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Sections SET Expanded = 0 "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Shops ADD COLUMN Expanded BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                If Not ColumnExists("Shops", "Expanded") Then Throw
            End Try
            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Shops SET Expanded = 0 "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Only the Version row with the highest ID changes; a failure here is only printed
                ' to Debug, and the result stays 0.
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '22.120' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try


            UpdateToVersion_22120 = 0
        Catch ex As Exception
            Dim errex As Exception = ex
            mOk = False
            ' The two "0" arguments are passed as fixed values; ex.Source and ex.Message go into
            ' the error log.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_22120", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            errex = Nothing
            UpdateToVersion_22120 = -1
        Finally
        End Try
    End Function


End Class
