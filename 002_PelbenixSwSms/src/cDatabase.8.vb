' Connects to an OLE DB database file, creating it when it is absent, and brings its schema up to
' the newest version through a chain of update steps. Connect opens the shared connection, sets
' IsConnected and then calls PerformUpdates, which reads the stored DBVersion and runs every later
' step in ascending order. Each step builds a fresh command on that connection, adds columns or a
' table, and then writes its own version string into the newest Version row. Each step returns at
' once when IsConnected is False, so Connect must set the flag before it calls PerformUpdates.
Imports System.IO
Imports System.Data.OleDb
Imports ADOX


Partial Public Class cDatabase

    ''' <summary>
    ''' Adds DecodeIngredientsToWords and PrinterLineLength to Scales, fills them in for existing
    ''' rows, and stamps the database as 23.160. Returns 0 when the command could be set up, and -1
    ''' when setting it up throws. When not connected it exits before assigning a result, so an
    ''' Int64 function returns its default of 0.
    ''' </summary>
    Public Function UpdateToVersion_23160() As Int64

        ' Writes a call trace only when application logging is switched on. Nothing else in the
        ' step depends on this call.
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_23160", "", "", "", Nothing)

        ' Every step has this guard, so PerformUpdates does nothing useful unless Connect has
        ' already marked the connection as open.
        If Me.IsConnected = False Then
            Exit Function
        End If

        Try

            Try
                ' Each step replaces the shared command field with a new command. The command is
                ' bound to the class connection that Connect opened.
                Me.EpCom_OleDBCommand = New OleDbCommand()
                Me.EpCom_OleDBCommand.CommandType = CommandType.Text
                Me.EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                ' The ALTER and its backfill share one Try. If the column already exists the ALTER
                ' throws and the UPDATE is skipped, so running the step again does not reset
                ' values a user has changed.
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN DecodeIngredientsToWords BIT DEFAULT 0"
                    EpCom_OleDBCommand.ExecuteNonQuery()

                    ' Sets every existing row to 0, which matches the default given to the new
                    ' column.
                    EpCom_OleDBCommand.CommandText = "UPDATE Scales SET DecodeIngredientsToWords = 0"
                    EpCom_OleDBCommand.ExecuteNonQuery()

                Catch ex As Exception

                End Try


                Try
                    ' Same pattern as above. When the column is new, every existing scale gets the
                    ' line length 47 that the DEFAULT gives to rows added later.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN PrinterLineLength LONG DEFAULT 47"
                    EpCom_OleDBCommand.ExecuteNonQuery()

                    EpCom_OleDBCommand.CommandText = "UPDATE Scales SET PrinterLineLength = 47"
                    EpCom_OleDBCommand.ExecuteNonQuery()

                Catch ex As Exception

                End Try


                Try
                    ' Only the Version row with the highest ID is stamped. PerformUpdates compares
                    ' this text to its Case labels exactly, so it must match "23.160" character
                    ' for character.
                    EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '23.160' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed stamp is only printed to debug output. The step still returns 0,
                    ' and the next run of PerformUpdates starts again from the older version.
                    Debug.Print(ex.Message)
                End Try

                ' 0 is returned even when the column statements above failed, because their inner
                ' Catch blocks swallow the error.
                UpdateToVersion_23160 = 0

            Catch ex As Exception
                ' Only a failure while creating or configuring the command reaches this handler.
                ' It clears mOk, logs the error and returns -1.
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_23160", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                UpdateToVersion_23160 = -1
            End Try

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates the ArticleTextBlocks table and stamps 23.170. Later steps such as
    ''' UpdateToVersion_25490 alter this table, so this step has to run before them.
    ''' </summary>
    Public Function UpdateToVersion_23170() As Int64

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_23170", "", "", "", Nothing)

        If Me.IsConnected = False Then
            Exit Function
        End If

        Try

            Try
                Me.EpCom_OleDBCommand = New OleDbCommand()
                Me.EpCom_OleDBCommand.CommandType = CommandType.Text
                Me.EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                Try
                    ' The REFERENCES clauses make Shops, Sections, Scales and Articles
                    ' prerequisites of this table. If the table already exists or a referenced
                    ' table is missing, the CREATE fails silently and the version is stamped
                    ' anyway.
                    EpCom_OleDBCommand.CommandText = "CREATE TABLE ArticleTextBlocks(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),ScaleID Long  REFERENCES Scales(ID),ArticleID Long  REFERENCES Articles(ID),PLU Long,Name TEXT,BlockContent LONGTEXT,OrderIndex Long,PrnLineLength Long,PrnLinesCount Long,FontName TEXT,YposStart Long,Xpos Long,LinesSpacing Long,FonSize Long,Selected BIT,Deleted BIT,Modified BIT)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                End Try


                Try
                    EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '23.170' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

                UpdateToVersion_23170 = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_23170", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                UpdateToVersion_23170 = -1
            End Try

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds ReAssignPluNumbers to Scales and stamps 25.430. Unlike the 23.160 columns, this one has
    ''' no DEFAULT clause and no backfill UPDATE.
    ''' </summary>
    Public Function UpdateToVersion_25430() As Int64

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_25430", "", "", "", Nothing)

        If Me.IsConnected = False Then
            Exit Function
        End If

        Try

            Try
                Me.EpCom_OleDBCommand = New OleDbCommand()
                Me.EpCom_OleDBCommand.CommandType = CommandType.Text
                Me.EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                Try
                    ' If the column already exists this statement throws, and the error is
                    ' swallowed so that the version stamp below still runs.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN ReAssignPluNumbers BIT;"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '25.430' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

                UpdateToVersion_25430 = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_25430", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                UpdateToVersion_25430 = -1
            End Try

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds two columns to ArticleTextBlocks and stamps 25.490. It relies on UpdateToVersion_23170
    ''' having created the table, and PerformUpdates calls the steps in that order.
    ''' </summary>
    Public Function UpdateToVersion_25490() As Int64

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_25490", "", "", "", Nothing)

        If Me.IsConnected = False Then
            Exit Function
        End If

        Try

            Try
                Me.EpCom_OleDBCommand = New OleDbCommand()
                Me.EpCom_OleDBCommand.CommandType = CommandType.Text
                Me.EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                Try
                    ' The two columns each sit in their own Try, so if one ALTER fails the other
                    ' is still attempted.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE ArticleTextBlocks ADD COLUMN RotateTsc90Deg BIT;"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                Try
                    ' Like RotateTsc90Deg above, this column has no default value and no backfill.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE ArticleTextBlocks ADD COLUMN PrinterLabelHeight LONG;"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '25.490' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

                UpdateToVersion_25490 = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_25490", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                UpdateToVersion_25490 = -1
            End Try

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds DontCreateIngredientsSpaces to Scales and stamps 25.491. It is the last call in every
    ''' branch of PerformUpdates and is the only step run for a database at 25.490.
    ''' </summary>
    Public Function UpdateToVersion_25491() As Int64

        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "UpdateToVersion_25491", "", "", "", Nothing)

        If Me.IsConnected = False Then
            Exit Function
        End If

        Try

            Try
                Me.EpCom_OleDBCommand = New OleDbCommand()
                Me.EpCom_OleDBCommand.CommandType = CommandType.Text
                Me.EpCom_OleDBCommand.Connection = Me.EpCom_OleDBConnection

                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN DontCreateIngredientsSpaces BIT;"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                Try
                    ' Once this stamp is written, PerformUpdates finds no Case for "25.491" and
                    ' runs no steps on later connects.
                    EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '25.491' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

                UpdateToVersion_25491 = 0

            Catch ex As Exception
                mOk = False
                iLog.SaveErrLog("cDatabase.vb", "UpdateToVersion_25491", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                UpdateToVersion_25491 = -1
            End Try

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reads the stored version into a cVersion and runs all steps newer than it, in ascending
    ''' order. For example, a database at "23.130" runs 23160, 23170, 25430, 25490 and 25491, and
    ''' ends up stamped '25.491'. The return values of the steps are ignored, so one failing step
    ''' does not stop the steps after it.
    ''' </summary>
    Private Function PerformUpdates() As Int64

        Try

            Try

                Dim Ver As New cVersion
                ' ReadVersion fills Ver in place, and its DBVersion text drives the Select Case
                ' below.
                Call ReadVersion(Ver)
                ' The match is exact string equality. A version with no matching Case, such as
                ' "25.491" or an unknown value, runs no steps. When a step is added, its call has
                ' to go at the end of every list, and the previous newest version needs a new
                ' Case.
                Select Case Ver.DBVersion
                    Case "1.0"
                        UpdateToVersion2()
                        UpdateToVersion3()
                        UpdateToVersion_15440()
                        UpdateToVersion_16040()
                        UpdateToVersion_16390()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "2.0"
                        UpdateToVersion3()
                        UpdateToVersion_15440()
                        UpdateToVersion_16040()
                        UpdateToVersion_16390()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "3.0"
                        UpdateToVersion_15440()
                        UpdateToVersion_16040()
                        UpdateToVersion_16390()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "15.440"
                        UpdateToVersion_16040()
                        UpdateToVersion_16390()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "16.040"
                        UpdateToVersion_16390()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "16.390"
                        ' From 16.390 the chain passes through UpdateToVersion_18290 before it
                        ' reaches 18320. The "18.290" Case starts at 18320.
                        UpdateToVersion_18290()
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "18.290"
                        UpdateToVersion_18320()
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "18.320"
                        UpdateToVersion_19240()
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "19.240"
                        UpdateToVersion_19270()
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "19.270"
                        UpdateToVersion_19490()
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "19.490"
                        UpdateToVersion_20380()
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "20.380"
                        UpdateToVersion_21390()
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "21.390"
                        UpdateToVersion_21440()
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "21.440"
                        UpdateToVersion_22120()
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "22.120"
                        UpdateToVersion_23130()
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "23.130"
                        UpdateToVersion_23160()
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "23.160"
                        UpdateToVersion_23170()
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "23.170"
                        UpdateToVersion_25430()
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "25.430"
                        UpdateToVersion_25490()
                        UpdateToVersion_25491()
                    Case "25.490"
                        ' From 25.490 only the final step remains.
                        UpdateToVersion_25491()
                End Select

            Catch ex As Exception

            End Try

            ' Errors from ReadVersion or from any step are swallowed by the inner Catch, so the
            ' caller gets 0 in those cases as well.
            PerformUpdates = 0

        Catch ex As Exception
            ' This handler is reached only if something outside the inner Try throws. It clears
            ' mOk and returns -1.
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "PerformUpdates", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            PerformUpdates = -1
        End Try

    End Function

    ''' <summary>
    ''' Opens an existing database file and updates it, or creates a new one when the file is
    ''' missing. It raises DBConnected on every path that completes, including the path where
    ''' creation fails, so handlers must check IsConnected. Returns 0 on success and -1 on failure.
    ''' </summary>
    Public Function Connect() As Int64
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "Connect", "", "", "", Nothing)

        Try

            Try

                ' File.Exists returns False for a missing, empty or null path, so any of these
                ' sends control to CreateDatabase.
                If File.Exists(Me.DataSource) Then

                    ' Builds the connection string by joining Provider, DataSource, UserID and
                    ' Password as key=value pairs separated by semicolons.
                    Me.OleDBConnectionString = "Provider=" & Provider & ";Data Source=" & Me.DataSource & ";User Id=" & Me.UserID & ";Password=" & Me.Password & ";"
                    Me.EpCom_OleDBConnection.ConnectionString = Me.OleDBConnectionString
                    Me.EpCom_OleDBConnection.Open()
                    Connect = 0
                    ' IsConnected has to be True before PerformUpdates runs. Each update step
                    ' exits at once when the flag is False.
                    Me.IsConnected = True

                    ' The schema is brought up to date before CheckDataSetID runs and before
                    ' listeners are told about the connection. The result of PerformUpdates is not
                    ' checked.
                    PerformUpdates()
                    CheckDataSetID()

                    RaiseEvent DBConnected()

                Else

                    ' A database created here goes straight to CheckDataSetID, and no update steps
                    ' are run on this path.
                    If CreateDatabase() = 0 Then
                        CheckDataSetID()
                        Connect = 0
                        Me.IsConnected = True
                        RaiseEvent DBConnected()

                    Else
                        Connect = -1
                        Me.IsConnected = False
                        ' The event is raised even though creation failed. Listeners see
                        ' IsConnected set to False.
                        RaiseEvent DBConnected()
                    End If

                End If

                ' Cleared on every path that finishes without throwing, including the path where
                ' creation fails, so the next exception will be logged again.
                ConnectionError = False

            Catch ex As Exception
                IsConnected = False

                ' Only the first failure in a run of consecutive failed attempts is logged. For
                ' example, three failed Connect calls in a row write one error log entry, until an
                ' attempt completes and clears the flag.
                If Not ConnectionError Then
                    ConnectionError = True
                    Dim iKapa As Exception = ex
                    iLog.SaveErrLog("cDatabase.vb", "Connect", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                    iKapa = Nothing
                End If
                ' Any exception leaves the class disconnected and returns -1. DBConnected is not
                ' raised on this path.
                Connect = -1

            End Try

        Finally

        End Try

    End Function

End Class
