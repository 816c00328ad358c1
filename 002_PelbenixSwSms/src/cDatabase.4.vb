' Brings the database schema forward one version at a time through OleDb, using Jet-style DDL
' (COUNTER keys, BIT and TEXT(n) columns). Each UpdateToVersion function adds tables or Scales
' columns and then stamps its version number on the newest row of the Version table. Every
' function builds a fresh shared EpCom_OleDBCommand on the open EpCom_OleDBConnection and reuses
' it for all its statements, changing only CommandText. Most statements sit in their own Try with
' an empty Catch, so a failing step, such as adding a column that already exists, is skipped and
' the later steps still run. Failures outside those blocks reach the outer handler, which clears
' mOk, writes the error log and returns -1. The functions never read the current version, so the
' order in which they run is decided outside them, and tables they reference, such as Shops,
' Sections and Scales, must already exist.
Imports System.Data.OleDb

Partial Public Class cDatabase


    ''' <summary>
    ''' Adds the Customers table and its links to sections and scales, widens
    ''' Labels.LabelDescription and stamps version 3.0. It returns 0 when the body runs to the end
    ''' and -1 from the outer handler; with no connection, Exit Function leaves the return value
    ''' unset, so the Long default of 0 comes back.
    ''' </summary>
    Public Function UpdateToVersion3() As Long

        ' The call is logged before the connection check, so the entry is written even when no
        ' upgrade statement runs.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion3")

        ' With no open connection nothing is executed and the function returns the Long default,
        ' 0.
        If Not IsConnected Then Exit Function

        Try
            ' Assigning through the function name sets the result now; there is no Return at the
            ' end of the success path, so this 0 is what the caller gets when the body completes.
            UpdateToVersion3 = 0

            ' A new command object replaces whatever the shared field held before, and every
            ' statement below reuses it, changing only CommandText.
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            ' No transaction is started here, so every statement that succeeds stays applied even
            ' when a later one fails.
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            '////////////////////////////////////////////////////////////////////////////////////////
            'tabla customers
            Try
                ' Customers has to be created first because SectionsCustomers and ScalesCustomers
                ' below reference Customers(ID); its ShopID column also needs the Shops table to
                ' exist already.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE Customers(ID COUNTER NOT NULL PRIMARY KEY," + _
                                                 "ShopID Long REFERENCES Shops(ID)," + _
                                                 "ClientNumber Long," + _
                                                 "Name Text(25)," + _
                                                 "Data01 Text(25)," + _
                                                 "Data02 Text(25)," + _
                                                 "Data03 Text(25)," + _
                                                 "Data04 Text(25)," + _
                                                 "Selected BIT," + _
                                                 "Deleted BIT," + _
                                                 "Modified BIT)"
                ' If Customers already exists, as on a repeated run, the error lands in the empty
                ' Catch and the link tables are still attempted.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            '               '////////////////////////////////////////////////////////////////
            '               'tabla sectionsCustomers,
            Try
                ' Link table pairing one SectionID with one CustomersId inside a shop, so a
                ' customer can appear in several sections; it cannot be created if Sections or
                ' Customers is missing, and that failure is skipped.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsCustomers(ID COUNTER NOT NULL PRIMARY KEY," + _
                                                 "ShopID Long REFERENCES Shops(ID)," + _
                                                 "SectionID Long  REFERENCES Sections(ID)," + _
                                                 "CustomersId Long REFERENCES Customers(ID))"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            '               '////////////////////////////////////////////////////////////////
            '               'tabla ScalesCustomers,
            Try
                ' Same shape as SectionsCustomers but pairs customers with scales through ScaleID,
                ' which requires the Scales table.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesCustomers(ID COUNTER NOT NULL PRIMARY KEY," + _
                                                 "ShopID Long REFERENCES Shops(ID)," + _
                                                 "ScaleID Long  REFERENCES Scales(ID)," + _
                                                 "CustomersId Long REFERENCES Customers(ID))"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            '               '////////////////////////////////////////////////////////////////
            '               'tabla Labels, ampliar description
            Try
                ' ALTER COLUMN changes the type of the existing LabelDescription column to
                ' 250-character text instead of adding a new column, so existing label rows are
                ' kept.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Labels ALTER COLUMN LabelDescription TEXT(250);"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            '/////////////////////////////////////////////////////////////////////////////////////////////////////
            ' actualiza la version 
            Try
                ' actualiza la version 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '3.0' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Only the row with the highest ID is stamped, so older Version rows keep their
                ' values; on an empty Version table MAX(ID) is NULL, no row matches and nothing is
                ' changed.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try
            '/////////////////////////////////////////////////////////////////////////////////////////////////////

        Catch ex As Exception
            Dim e As Exception = ex
            ' Reached only when creating or wiring the command fails, because every statement
            ' above catches its own errors.
            mOk = False
            ' The log entry carries the computer name, the current user name and the exception's
            ' source and message.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion3", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates the ticket tables, adds sixteen columns to Scales, fills them with defaults for
    ''' every scale and stamps version 15.440. It returns 0 after the last step, -1 from the outer
    ''' handler, and the Long default of 0 when there is no connection.
    ''' </summary>
    Public Function UpdateToVersion_15440() As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_15440")

        ' Without a connection nothing runs and the default 0 is returned.
        If Not IsConnected Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' Each CREATE TABLE statement has its own catch. If one fails, for example because
            ' Tickets already exists on a repeated run, it is skipped and the Scales columns, the
            ' defaults and the version update still run.
            Try
            ' Tickets must exist before TicketItems and ScalesTickets, which both reference
            ' Tickets(ID).
            EpCom_OleDBCommand.CommandText = "CREATE TABLE Tickets(ID COUNTER NOT NULL PRIMARY KEY," + _
                                             "TicketType Long, " + _
                                             "TicketNumber Long ," + _
                                             "TicketNumberCustom Text(25) ," + _
                                             "TicketFileName Text(255) ," + _
                                             "ScaleSection Long ," + _
                                             "ScaleNumber Long ," + _
                                             "OperatorNumber Long ," + _
                                             "ClientNumber Long ," + _
                                             "TicketDate Date ," + _
                                             "TicketTime Date ," + _
                                             "TicketLines Long ," + _
                                             "Canceled Bit ," + _
                                             "Positive Bit ," + _
                                             "Amount Double ," + _
                                             "GrossAmount Double ," + _
                                             "Discount Double ," + _
                                             "OrderNumber Text(25) ," + _
                                             "BatchNumber Text(25) ," + _
                                             "Selected Bit," + _
                                             "Deleted Bit," + _
                                             "Modified Bit)"

            EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            '////////////////////////////////////////////////////////////////
            Try
            ' Each ticket line points back to its ticket through TicketId; if Tickets could not be
            ' created, this statement fails as well and is skipped.
            EpCom_OleDBCommand.CommandText = "CREATE TABLE TicketItems(ID COUNTER NOT NULL PRIMARY KEY," + _
                                 "TicketId Long REFERENCES Tickets(ID), " + _
                                 "ItemNumber Long," + _
                                 "Positive BIT ," + _
                                 "Canceled BIT ," + _
                                 "ProductCode Long," + _
                                 "ProductCodeCustom Text(25) ," + _
                                 "ProductUnitPrice DOUBLE ," + _
                                 "Weighed BIT ," + _
                                 "Weight DOUBLE ," + _
                                 "TotalPrice DOUBLE ," + _
                                 "Bovine Long ," + _
                                 "OrderNumber Text(25) ," + _
                                 "BatchNumber Text(25) ," + _
                                 "Selected BIT," + _
                                 "Deleted BIT," + _
                                 "Modified BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            '////////////////////////////////////////////////////////////////
            Try
            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesTickets(ID COUNTER NOT NULL PRIMARY KEY," + _
                                             "ShopID Long REFERENCES Shops(ID)," + _
                                             "ScaleID Long  REFERENCES Scales(ID)," + _
                                             "TicketId Long REFERENCES Tickets(ID))"

            ' Needs Shops, Scales and Tickets to exist. A failure here is skipped and the rest of
            ' this step still runs.
            EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            '////////////////////////////////////////////////////////////////

            ' nuevos elementos en la tabla Scales

            'AutoTicketReading,UseInterval bit
            'UpdateInterval long
            'StoreTicketsInFile bit
            'FolderPath TEXT(255)
            'FileNameStructure TEXT(255)
            'NumberFiles BIT
            'FieldSeparator TEXT(25)
            'TicketType Long
            'EraseTotals Bit
            'GlobalDecPWeight Bit
            'GlobalDecPPrice Bit
            'DecimalPWeight Long
            'DecimalPPrice long
            'LastOrderNo text(250)
            ' Campos extras: LastBatchNo
            Try
                ' Each new Scales column is added in its own Try, so a column that already exists
                ' only skips itself and the remaining columns are still added, which lets this
                ' step run again on a partly upgraded table.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN AutoTicketReading BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN UseInterval Bit"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                ' UpdateInterval is a Long column; it receives its starting value of 60 from the
                ' default UPDATE further down.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN UpdateInterval Long"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN StoreTicketsInFile BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                ' FolderPath and FileNameStructure allow 255 characters and start as empty strings
                ' once the default UPDATE below has run.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN FolderPath TEXT(255)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN FileNameStructure TEXT(255)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN NumberFiles BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN FieldSeparator TEXT(25)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                ' This Scales column shares the name TicketType with the column in the Tickets
                ' table created above; the default UPDATE below sets it to 2 for every scale.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TicketType Long"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN EraseTotals BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN GlobalDecPWeight BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN GlobalDecPPrice BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN DecimalPWeight LONG"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN DecimalPPrice LONG"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                ' LastOrderNo and LastBatchNo hold up to 250 characters and start empty after the
                ' default UPDATE.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN LastOrderNo text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN LastBatchNo text(250)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            '////////////////////////////////////////////////////////////////
            ' Insertamos valores por defecto
            Try
                ' Inicamos las opciones nuevas de todas las balanzas con valores por defecto
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET AutoTicketReading = false, UseInterval = 0, UpdateInterval = 60, StoreTicketsInFile = false, FolderPath = '', FileNameStructure = '', NumberFiles = True, FieldSeparator = ';', TicketType = 2, EraseTotals = false, GlobalDecPWeight = true, GlobalDecPPrice = true, DecimalPWeight = 3, DecimalPPrice = 2, LastOrderNo = '', LastBatchNo = '' "
                ' There is no WHERE clause, so every scale is reset, including scales that already
                ' had values from an earlier run. All sixteen new columns are named in one
                ' statement, so if any of them is missing the whole UPDATE fails and no scale gets
                ' any default. After it succeeds each scale reads, for example, UpdateInterval 60,
                ' TicketType 2, DecimalPWeight 3, DecimalPPrice 2, FieldSeparator ';' and empty
                ' FolderPath.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try
            '/////////////////////////////////////////////////////////////////////////////////////////////////////
            Try
                ' actualiza la version 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '15.440' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Version 15.440 is stamped even when tables or columns above were skipped, since
                ' every earlier failure was swallowed.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try
            '/////////////////////////////////////////////////////////////////////////////////////////////////////
            Return 0
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            ' Reached only when building the command fails; the steps above handle their own
            ' errors.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_15440", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds CheckDigits and ApplyCheckDigits to Scales, initializes both for every scale and stamps
    ''' version 16.040.
    ''' </summary>
    Public Function UpdateToVersion_16040() As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_16040")

        If Not IsConnected Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            '//////////////////Insertamos nuevos campos
            Try
                ' CheckDigits is a 12-character text column, not a number, which is why the
                ' initial value below is written as the string '0'.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN CheckDigits TEXT(12)"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN ApplyCheckDigits Bit"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            ' inicialización de los valores de los nuevos campos

            Try
                ' Both new columns are set in a single statement, so if either column is missing
                ' the statement fails and neither is initialized; otherwise every scale gets
                ' ApplyCheckDigits false and CheckDigits '0'.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET ApplyCheckDigits = false, CheckDigits = '0'"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                ' actualiza la version 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '16.040' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Stamps 16.040 on the newest Version row whether or not the column steps above
                ' succeeded.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            ' Returned after all steps, even when some of them failed into their empty catches.
            Return 0

        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            ' Only failures while creating the command reach this log call.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_16040", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds three BIT flags to Scales, clears each of them for every scale and stamps version
    ''' 16.390.
    ''' </summary>
    Public Function UpdateToVersion_16390() As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_16390")

        If Not IsConnected Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            '//////////////////Insertamos nuevos campos
            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN UseEAN13InsteadOfPLU BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN UseOnlyCodeNumbers BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN CheckItemBeforeSend BIT"
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            ' inicialización de los valores de los nuevos campos

            Try
                ' Each flag is cleared by its own UPDATE, unlike the combined update in
                ' UpdateToVersion_16040, so a missing column only skips its own update and the
                ' other flags are still cleared.
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET UseEAN13InsteadOfPLU = false "
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET UseOnlyCodeNumbers = false "
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Scales SET CheckItemBeforeSend = false "
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Try
                ' actualiza la version 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '16.390' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' The version stamp runs last and does not depend on whether the three flags were
                ' added or cleared.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            ' 0 is returned even if every ALTER and UPDATE above failed, since each failure was
            ' caught locally.
            Return 0

        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_16390", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates the FreeTexts table and its links to sections and scales, then stamps version
    ''' 18.290.
    ''' </summary>
    Public Function UpdateToVersion_18290() As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_18290")

        ' As in the other steps, with no connection the function returns 0 and changes nothing.
        If Not IsConnected Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            '////////////////////////////////////////////////////////////////
            EpCom_OleDBCommand.CommandText = "CREATE TABLE FreeTexts(ID COUNTER NOT NULL PRIMARY KEY," + _
                                             "ShopID Long REFERENCES Shops(ID)," + _
                                             "Freetext01 Text(25)," + _
                                             "Freetext02 Text(25)," + _
                                             "Freetext03 Text(25)," + _
                                             "Freetext04 Text(25)," + _
                                             "Freetext05 Text(25)," + _
                                             "Freetext06 Text(25)," + _
                                             "Freetext07 Text(25)," + _
                                             "Freetext08 Text(25)," + _
                                             "Freetext09 Text(25)," + _
                                             "Freetext10 Text(25), " + _
                                             "Selected BIT )"
            ' Unlike the other steps in this file, these three CREATE TABLE statements have no Try
            ' of their own. If one fails, for example because FreeTexts already exists on a
            ' repeated run, control jumps to the outer Catch, the remaining tables are not
            ' created, the version is left unchanged and the function returns -1.
            EpCom_OleDBCommand.ExecuteNonQuery()
            '////////////////////////////////////////////////////////////////
            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsFreetexts(ID COUNTER NOT NULL PRIMARY KEY," + _
                                             "ShopID Long REFERENCES Shops(ID)," + _
                                             "SectionID Long  REFERENCES Sections(ID)," + _
                                             "FreetextsId Long REFERENCES Freetexts(ID))"
            ' Runs only when FreeTexts was created just above, since a failure there skips
            ' straight to the outer Catch.
            EpCom_OleDBCommand.ExecuteNonQuery()
            '////////////////////////////////////////////////////////////////
            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesFreetexts(ID COUNTER NOT NULL PRIMARY KEY," + _
                                             "ShopID Long REFERENCES Shops(ID)," + _
                                             "ScaleID Long  REFERENCES Scales(ID)," + _
                                             "FreetextsId Long REFERENCES Freetexts(ID))"
            ' Runs only when both tables above were created in this same call.
            EpCom_OleDBCommand.ExecuteNonQuery()
            '////////////////////////////////////////////////////////////////

            Try
                ' actualiza la versión 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '18.290' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Reached only when all three tables were created; the version stamp itself still
                ' has its own catch, so a failure here does not change the 0 result.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try

            Return 0

        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            ' Besides a failure building the command, any failed CREATE TABLE above also ends up
            ' logged here.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_18290", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds the one-character RemoveChars column to Scales and stamps version 18.320; no UPDATE
    ''' writes a starting value for the new column in this step.
    ''' </summary>
    Public Function UpdateToVersion_18320() As Long
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_18320")

        If Not IsConnected Then Exit Function

        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            '/////////////////////////////////////////////////////////////////////
            Try
                ' On a repeated run the column already exists, the error is ignored and the
                ' version stamp below still runs.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN RemoveChars Text(1)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            '/////////////////////////////////////////////////////////////////////////////////////////////////////
            Try
                ' actualiza la versión 
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '18.320' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Stamps 18.320 on the newest Version row; a failure here is swallowed and the
                ' function still returns 0.
                EpCom_OleDBCommand.ExecuteNonQuery()
                '////////////////////////////////////////////////////////////////
            Catch ex As Exception

            End Try
            '/////////////////////////////////////////////////////////////////////////////////////////////////////

            Return 0
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            ' Only failures while creating or wiring the command reach this error log.
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_18320", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1

        Finally

        End Try

    End Function

End Class 'CLS
