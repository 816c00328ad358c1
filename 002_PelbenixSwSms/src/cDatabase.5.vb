Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports Name = Pelbenix.Sw.Sms.PublicVariables

Partial Public Class cDatabase

#Region "Variables"

#End Region

#Region "Public Functions"

	''' <summary>
	''' Adds three Scales columns, then stamps version 19.240. Returns 0 after the steps have run,
	''' or -1 when the outer block fails.
	''' </summary>
	Public Function UpdateToVersion_19240() As Long
        ' Catch ex without As reuses this local, so every handler below writes to the same
        ' variable.
        Dim ex As Exception
        
        ' The same module string is used in every upgrade function here, so in the error log only
        ' sFunction shows which upgrade step failed.
        Dim sModule As String = "cDatabase.vb"
        Dim sFunction As String = "UpdateToVersion_19240"

		' The entry is logged before the connection check, so a call that leaves early because
		' IsConnected is False is still logged when logging is on.
		If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        ' Exit Function before any assignment returns 0, the same value the caller receives on
        ' success.
        If Not IsConnected Then Exit Function
        
        Try
            ' A new command replaces whatever EpCom_OleDBCommand held before. Every statement in
            ' this function then runs on that one object, with only CommandText changed between
            ' steps. No transaction is set on the command, so nothing here rolls back a column
            ' that was already added when a later step fails.
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            Try
                ' Each schema change has its own Try with an empty Catch. A column that already
                ' exists, or any other error, is ignored and the next step still runs.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TextFileType Long"
                ' In Jet SQL, Long is a 32-bit integer column. Nothing fills it afterwards, so
                ' existing Scales rows hold Null in TextFileType.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
            End Try

            Try
                ' Text(255) stores at most 255 characters per value. As with TextFileType,
                ' existing rows are not given a value.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN TextFileName Text(255)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
            End Try

            Try
                ' Bit is the Jet Yes/No type. Unlike the Articles columns in 19.490, none of the
                ' three Scales columns is filled after it is added.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD COLUMN DefaultScale Bit "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
            End Try

            Try
                ' Stamps only the Version row with the highest ID. It runs even when the ALTERs
                ' above failed, because their errors are swallowed, so the stored version does not
                ' prove that every column exists.
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '19.240' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' Worked case: if Version holds rows with ID 1, 2 and 5, the subquery gives 5 and
                ' only that row becomes '19.240'. If Version is empty, MAX(ID) is Null, no row
                ' matches, and ExecuteNonQuery affects 0 rows without raising, so the function
                ' still goes on to return 0. The affected-row count is never checked.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
            End Try

            ' 0 means the step ran to the end. The -1 below is returned only when something
            ' outside the inner Try blocks throws, such as setting up the command.
            UpdateToVersion_19240 = 0
        Catch ex
            ' mOk is cleared only on this outer failure path. Nothing in this function sets it
            ' back to True, so a successful run leaves mOk with whatever value it already had.
            mOk = False
            ' Only the outer exception is logged, with the machine name and the user name from
            ' Name.AppUser. The empty inner Catch blocks log nothing, so a failed ALTER leaves no
            ' trace in either log.
            Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            UpdateToVersion_19240 = -1
        Finally
        End Try
    End Function


	''' <summary>
	''' Adds Version.DataSetID and Scales.EntryDate, then stamps 19.270.
	''' </summary>
	Public Function UpdateToVersion_19270() As Long
        Dim ex As Exception
        
        Dim sModule As String = "cDatabase.vb"
		Dim sFunction As String = "UpdateToVersion_19270"

		If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        If Not IsConnected Then Exit Function
        
		Try
            ' The command is rebuilt here as well, so a command left behind by an earlier upgrade
            ' function, with its old CommandText, is never reused.
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

			Try
				' DataSetID is left Null in every existing Version row; this function writes no
				' value into it. Its failure does not affect the stamp step, which uses only ID
				' and DBVersion.
				EpCom_OleDBCommand.CommandText = "ALTER TABLE Version ADD COLUMN DataSetID TEXT(255)"
				EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
			End Try

			Try
				' This ADD leaves out the optional COLUMN keyword and gives the column a default
				' of NOW(). Rows inserted later without an EntryDate therefore get the date and
				' time at which they were inserted.
				EpCom_OleDBCommand.CommandText = "ALTER TABLE Scales ADD EntryDate DATE DEFAULT NOW()"
				EpCom_OleDBCommand.ExecuteNonQuery()
			Catch ex
			End Try

			Try
				' The stamp runs whether or not either column was added, so a stored '19.270' does
				' not prove that DataSetID or EntryDate exists.
				EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '19.270' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
				EpCom_OleDBCommand.ExecuteNonQuery()
			Catch ex
			End Try

			UpdateToVersion_19270 = 0
		Catch ex
			mOk = False
			Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
			' -1 here means the command setup, or something else outside the inner blocks, threw.
			' The two ALTERs and the stamp are never the cause, because their errors are
			' swallowed.
			UpdateToVersion_19270 = -1
        Finally
        End Try
    End Function

	''' <summary>
	''' Adds Articles.Description21 to Description40, the Traceability table with its Sections and
	''' Scales link tables, and Articles.TraceabilityId, then stamps 19.490.
	''' </summary>
	Public Function UpdateToVersion_19490() As Long
        Dim ex As Exception
        
        Dim sModule As String = "cDatabase.vb"
        Dim sFunction As String = "UpdateToVersion_19490"

        If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        If Not IsConnected Then Exit Function
        
        Try
            ' The command is recreated for this upgrade, as in the others, before the Description
            ' steps reuse it twenty times.
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' Each of the twenty ALTERs has its own Try, so a column that already exists, such
            ' as Description21 on a rerun, does not stop the remaining columns from being added.
            ' Each new column is filled with '' in every existing row, so old rows start with
            ' empty text rather than Null.
            Try
                Try
                    ' Worked case: on a first run the column is added and every row is then set to
                    ' ''. On a rerun, where Description21 already exists, the ALTER throws, the
                    ' UPDATE after it is skipped, and the stored Description21 values stay as they
                    ' were. Text(25) caps each value at 25 characters.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description21 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    ' The UPDATE has no WHERE clause, so it touches every Articles row. If
                    ' Articles is empty, it simply affects 0 rows.
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description21 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description22 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description22 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description23 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description23 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description24 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description24 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try

                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description25 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description25 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description26 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description26 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description27 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description27 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description28 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description28 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description29 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description29 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description30 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description30 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description31 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description31 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description32 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description32 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description33 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description33 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description34 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description34 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description35 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description35 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description36 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description36 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description37 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description37 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description38 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description38 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description39 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description39 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
                Try
                    ' Description40 is the last of the twenty. With it, Articles carries
                    ' Description21 to Description40, which matches the upper half of the forty
                    ' description columns that Traceability is created with below.
                    EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN Description40 Text(25)"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                    EpCom_OleDBCommand.CommandText = "UPDATE Articles SET Description40 = ''"
                    EpCom_OleDBCommand.ExecuteNonQuery()
                Catch ex
                End Try
            Catch ex
                ' A failure here goes to the debug output, not to the error log.
                Debug.Print(ex.Message)
            End Try


            ' Traceability must exist before the two link tables and Articles.TraceabilityId
            ' below, because they all reference Traceability(ID). If it already exists, the error
            ' is only printed and those steps still proceed. If it is still missing, the error
            ' is passed to the outer handler and the version is not stamped.
            Try
                ' ID is a COUNTER (AutoNumber) primary key, and it is this column, not
                ' TraceabilityID, that every REFERENCES clause below points at. The table also
                ' carries a name, forty Text(25) description columns and a Selected Yes/No flag.
                EpCom_OleDBCommand.CommandText = _
                    "CREATE TABLE Traceability(" _
                    & "ID COUNTER NOT NULL PRIMARY KEY," _
                    & "TraceabilityID Long," _
                    & "TraceabilityName Text(25)," _
                    & "Description01 Text(25)," _
                    & "Description02 Text(25)," _
                    & "Description03 Text(25)," _
                    & "Description04 Text(25)," _
                    & "Description05 Text(25)," _
                    & "Description06 Text(25)," _
                    & "Description07 Text(25)," _
                    & "Description08 Text(25)," _
                    & "Description09 Text(25)," _
                    & "Description10 Text(25)," _
                    & "Description11 Text(25)," _
                    & "Description12 Text(25)," _
                    & "Description13 Text(25)," _
                    & "Description14 Text(25)," _
                    & "Description15 Text(25)," _
                    & "Description16 Text(25)," _
                    & "Description17 Text(25)," _
                    & "Description18 Text(25)," _
                    & "Description19 Text(25)," _
                    & "Description20 Text(25), " _
                    & "Description21 Text(25)," _
                    & "Description22 Text(25)," _
                    & "Description23 Text(25)," _
                    & "Description24 Text(25)," _
                    & "Description25 Text(25)," _
                    & "Description26 Text(25)," _
                    & "Description27 Text(25)," _
                    & "Description28 Text(25)," _
                    & "Description29 Text(25)," _
                    & "Description30 Text(25), " _
                    & "Description31 Text(25)," _
                    & "Description32 Text(25)," _
                    & "Description33 Text(25)," _
                    & "Description34 Text(25)," _
                    & "Description35 Text(25)," _
                    & "Description36 Text(25)," _
                    & "Description37 Text(25)," _
                    & "Description38 Text(25)," _
                    & "Description39 Text(25)," _
                    & "Description40 Text(25), " _
                    & "Selected BIT )"

                ' On a first run the table is created empty; nothing in this function inserts any
                ' Traceability rows.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
                ' The count returned here is discarded. The query matters only because it throws
                ' when Traceability is absent, for example when the CREATE failed for a reason
                ' other than the table already existing.
                EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Traceability"
                EpCom_OleDBCommand.ExecuteScalar()
            End Try

            Try
                ' Also needs a Sections table with an ID key. If this CREATE fails, the error goes
                ' only to the debug output.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsTraceability(ID COUNTER NOT NULL PRIMARY KEY,SectionID Long  REFERENCES Sections(ID),TraceabilityId Long REFERENCES Traceability(ID))"
                ' Each row pairs one Sections ID with one Traceability ID. Only ID is unique, so
                ' the same pair can be stored more than once. With no ON DELETE clause, the engine
                ' refuses to delete a Sections or Traceability row that a link row still
                ' references.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            Try
                ' Also needs a Scales table with an ID key.
                EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesTraceability(ID COUNTER NOT NULL PRIMARY KEY,ScaleID Long  REFERENCES Scales(ID),TraceabilityId Long REFERENCES Traceability(ID))"
                ' This link table has the same shape and rules as SectionsTraceability, joining
                ' Scales rows to Traceability rows. Duplicate pairs are likewise not prevented.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            Try
                ' Existing articles get Null in TraceabilityId, which the foreign key accepts, so
                ' the rows already in Articles cannot make this step fail. Unlike the CREATE steps
                ' above, a failure here is not even printed to the debug output.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN TraceabilityId Long REFERENCES Traceability(ID)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
            End Try

            Try
                ' A failed stamp is printed to the debug output here, while in 19.240 and 19.270
                ' it was silent. Either way the function still returns 0.
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '19.490' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            ' 0 is returned even when the link tables or TraceabilityId could not be created, as
            ' long as Traceability itself is present.
            UpdateToVersion_19490 = 0
        Catch ex
            mOk = False
            ' This entry is written only after the outer handler catches an error, which includes
            ' the SELECT COUNT failure when Traceability is missing.
            Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            UpdateToVersion_19490 = -1
        Finally
        End Try
    End Function

	''' <summary>
	''' Adds Articles.UseTraceability, then stamps 20.380.
	''' </summary>
	Public Function UpdateToVersion_20380() As Long
        Dim ex As Exception
        
        Dim sModule As String = "cDatabase.vb"
        Dim sFunction As String = "UpdateToVersion_20380"

        If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        If Not IsConnected Then Exit Function
        
        Try
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            Try
                ' UseTraceability is a Yes/No flag on Articles. This function does not check that
                ' the 19.490 tables exist, and it adds the column the same way either way.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN UseTraceability BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try


            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '20.380' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' As in 19.490, the version is stamped whatever happened to the ALTER above.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            ' A return of 0 does not confirm that UseTraceability exists, because its ALTER error
            ' is discarded without even debug output.
            UpdateToVersion_20380 = 0
        Catch ex
            mOk = False
            Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            UpdateToVersion_20380 = -1
        Finally
        End Try
    End Function

	''' <summary>
	''' Adds ContinuousText and UseContText to Articles, resets them for all rows, then stamps
	''' 21.390.
	''' </summary>
	Public Function UpdateToVersion_21390() As Long
        Dim ex As Exception
        
        Dim sModule As String = "cDatabase.vb"
        Dim sFunction As String = "UpdateToVersion_21390"

        If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        If Not IsConnected Then Exit Function
        
        Try
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            Try
                ' LONGTEXT is the Jet Memo type, so ContinuousText is not held to the
                ' 255-character limit of the Text(n) columns.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN ContinuousText LONGTEXT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                ' UseContText is a Yes/No flag that is added separately from ContinuousText, so
                ' either column can exist without the other.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN UseContText BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                ' Unlike the grouped Description step in 19.490, this runs even when both columns
                ' already existed, so rerunning this upgrade clears every article's ContinuousText
                ' and UseContText.
                EpCom_OleDBCommand.CommandText = "UPDATE Articles SET ContinuousText = '', UseContText = 0 "
                ' Setting UseContText to 0 stores False, and ContinuousText is set to an empty
                ' string. If either column is missing, the whole UPDATE fails and neither column
                ' is reset; the empty Catch hides that.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '21.390' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' The stamp runs even when all three steps above failed.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            ' 0 here cannot tell the caller whether the two columns were added or reset.
            UpdateToVersion_21390 = 0
        Catch ex
            mOk = False
            Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ' This is reached only when something outside the inner blocks throws; none of the
            ' schema steps can cause it.
            UpdateToVersion_21390 = -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Changes Articles.Name to TEXT(250) and adds three long-text columns, then stamps 21.440.
    ''' </summary>
    Public Function UpdateToVersion_21440() As Long
        Dim ex As Exception

        Dim sModule As String = "cDatabase.vb"
        Dim sFunction As String = "UpdateToVersion_21440"

        If AppLogEnabled Then
            Name.iLog.SaveAppLog(sModule, sFunction, "", "", "", Nothing)
        End If

        If Not IsConnected Then Exit Function

        Try
            ' A new command is created here as well, so the statements below do not inherit the
            ' CommandText of an earlier upgrade.
            EpCom_OleDBCommand = New System.Data.OleDb.OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            Try
                ' Sets Articles.Name to TEXT(250). If the change fails, the old definition stays
                ' and the remaining columns are still added.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ALTER COLUMN Name TEXT(250) "
                ' Unlike the ADD steps, this changes the definition of an existing column. Stored
                ' names that already fit stay as they are, and names up to 250 characters can be
                ' stored once this has run.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                ' UseNameAsTexts is a Yes/No flag. Like NameAsTextCount and LongTextsStartAt,
                ' nothing fills it for existing articles, unlike ContinuousText in 21.390.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN UseNameAsTexts BIT "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                ' NameAsTextCount is a Long integer. Existing rows hold Null in it, because no
                ' UPDATE follows.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN NameAsTextCount LONG "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                ' LongTextsStartAt is another Long with no fill step, so existing rows also hold
                ' Null here.
                EpCom_OleDBCommand.CommandText = "ALTER TABLE Articles ADD COLUMN LongTextsStartAt LONG "
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex

            End Try

            Try
                EpCom_OleDBCommand.CommandText = "UPDATE Version SET DBVersion = '21.440' WHERE ID = (SELECT MAX(ID) FROM VERSION)"
                ' The same highest-ID rule as in the other upgrades applies. If Version is empty,
                ' no row is stamped and no error is raised.
                EpCom_OleDBCommand.ExecuteNonQuery()
            Catch ex
                Debug.Print(ex.Message)
            End Try

            ' 0 is returned even if the Name change or any of the three ADDs failed, since each of
            ' those errors is swallowed without output.
            UpdateToVersion_21440 = 0
        Catch ex
            mOk = False
            ' As in the other upgrades, only errors from outside the inner blocks reach this log
            ' entry.
            Name.iLog.SaveErrLog(sModule, sFunction, My.Computer.Name, Name.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            UpdateToVersion_21440 = -1
        Finally
        End Try
    End Function

#End Region

End Class
