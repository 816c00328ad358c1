' Stand-in for System.Data.OleDb with the Jet 4.0 provider, which Mono does not implement: the
' program's database is an SQLite file, reached through Mono.Data.Sqlite. Compiled into 002 as
' source, so these types take the place of System.Data's. Only the members that 002 calls. The Jet
' SQL that 002 sends and SQLite does not take as written is translated in OleDbCommand.ToSqlite.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

#Region " Variables "

        Private mConnectionString As String = ""
        Private mSqlite As SqliteConnection

#End Region

#Region " Properties "

        ''' <summary>Provider=...;Data Source=...;User Id=...;Password=... as 002 builds it; only Data Source is used.</summary>
        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                mConnectionString = value
            End Set
        End Property

        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                If mSqlite Is Nothing OrElse mSqlite.State <> ConnectionState.Open Then
                    Throw New InvalidOperationException("The connection is not open.")
                End If
                Return mSqlite
            End Get
        End Property

#End Region

#Region " Public "

        ''' <summary>Opens the file that Data Source names. As with Jet, the file must exist (ADOX.CatalogClass.Create makes it) and the connection must not be open already.</summary>
        Public Sub Open()
            If mSqlite IsNot Nothing AndAlso mSqlite.State = ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is already open.")
            End If
            mSqlite = New SqliteConnection("Data Source=" & DataSourcePath(mConnectionString) & ";FailIfMissing=True")
            mSqlite.Open()
            ' Jet reads the file as it opens it, SQLite only at the first statement: a file that is
            ' no database fails here, as with Jet.
            Using Command As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master", mSqlite)
                Command.ExecuteScalar()
            End Using
        End Sub

        Public Sub Close()
            If mSqlite IsNot Nothing Then mSqlite.Close()
        End Sub

        ''' <summary>The Data Source of a connection string, with the program's "\" made "/": native SQLite does not see MONO_IOMAP.</summary>
        Friend Shared Function DataSourcePath(ByVal ConnectionString As String) As String
            For Each Part As String In ConnectionString.Split(";"c)
                Dim KeyValue() As String = Part.Split(New Char() {"="c}, 2)
                If KeyValue.Length = 2 AndAlso String.Equals(KeyValue(0).Trim, "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return KeyValue(1).Trim.Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

#End Region

    End Class

    Public Class OleDbCommand

#Region " Variables "

        Private mCommandText As String = ""
        Private mCommandType As CommandType = CommandType.Text
        Private mConnection As OleDbConnection
        Private ReadOnly mParameters As New OleDbParameterCollection

        ''' <summary>
        ''' The Jet SQL that 002 sends and SQLite does not take as written, as pattern and SQLite form,
        ''' applied outside quoted literals: autonumber keys; Yes/No columns, which Jet never leaves Null;
        ''' NOW() as a default (Jet's local time; SQLite takes it on a table that is still empty, as
        ''' Scales is when the update that adds it runs); ISNULL(x); Len; Int (floor, as Jet's); "/",
        ''' which Jet always divides in floating point.
        ''' </summary>
        Private Shared ReadOnly JetForms(,) As String = {
            {"\bCOUNTER NOT NULL PRIMARY KEY\b", "INTEGER PRIMARY KEY AUTOINCREMENT"},
            {"\bBIT\b(?!\s+DEFAULT)", "BIT DEFAULT 0"},
            {"\bDEFAULT NOW\(\)", "DEFAULT (datetime('now','localtime'))"},
            {"\bISNULL\(\s*([\w.]+)\s*\)", "$1 IS NULL"},
            {"\bLen\(", "length("},
            {"\bInt\(", "floor("},
            {"/", "*1.0/"}}

#End Region

#Region " Properties "

        Public Property CommandText() As String
            Get
                Return mCommandText
            End Get
            Set(ByVal value As String)
                mCommandText = value
            End Set
        End Property

        Public Property CommandType() As CommandType
            Get
                Return mCommandType
            End Get
            Set(ByVal value As CommandType)
                mCommandType = value
            End Set
        End Property

        Public Property Connection() As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As OleDbConnection)
                mConnection = value
            End Set
        End Property

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

#End Region

#Region " Public "

        Public Function ExecuteNonQuery() As Integer
            Dim Sql As String = ToSqlite(mCommandText)
            If Sql Is Nothing Then Return 0
            Using Command As SqliteCommand = NewSqliteCommand(Sql)
                Return Command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row; Nothing when there is no row.</summary>
        Public Function ExecuteScalar() As Object
            Using Command As SqliteCommand = NewSqliteCommand(ToSqlite(mCommandText)), Reader As SqliteDataReader = Command.ExecuteReader()
                If Not Reader.Read() Then Return Nothing
                Return ReadValue(Reader, 0)
            End Using
        End Function

        ''' <summary>Adds the rows of the query to Table (and the columns it lacks); returns the number of rows.</summary>
        Friend Function Fill(ByVal Table As DataTable) As Integer
            Using Command As SqliteCommand = NewSqliteCommand(ToSqlite(mCommandText)), Reader As SqliteDataReader = Command.ExecuteReader()
                For i As Integer = 0 To Reader.FieldCount - 1
                    If Not Table.Columns.Contains(Reader.GetName(i)) Then Table.Columns.Add(Reader.GetName(i), Reader.GetFieldType(i))
                Next
                Dim Count As Integer = 0
                Do While Reader.Read()
                    Dim Row As DataRow = Table.NewRow()
                    For i As Integer = 0 To Reader.FieldCount - 1
                        Row(Reader.GetName(i)) = ReadValue(Reader, i)
                    Next
                    Table.Rows.Add(Row)
                    Count += 1
                Loop
                Return Count
            End Using
        End Function

#End Region

#Region " Private "

        ''' <summary>The SQLite form of Jet SQL; Nothing for an ALTER COLUMN, which SQLite cannot do: every one that 002 sends widens a TEXT column, and SQLite keeps text of any length.</summary>
        Private Shared Function ToSqlite(ByVal Jet As String) As String
            If Regex.IsMatch(Jet, "^\s*ALTER\s+TABLE\s+\w+\s+ALTER\s+COLUMN\s", RegexOptions.IgnoreCase) Then Return Nothing
            ' Even parts lie outside the quoted literals, odd parts are the literals.
            Dim Parts() As String = Regex.Split(Jet, "('(?:[^']|'')*')")
            For i As Integer = 0 To Parts.Length - 1 Step 2
                For j As Integer = 0 To JetForms.GetUpperBound(0)
                    Parts(i) = Regex.Replace(Parts(i), JetForms(j, 0), JetForms(j, 1), RegexOptions.IgnoreCase)
                Next
            Next
            Return String.Concat(Parts)
        End Function

        ''' <summary>The parameters bind to the ? markers by position, as OLE DB binds them.</summary>
        Private Function NewSqliteCommand(ByVal Sql As String) As SqliteCommand
            Dim Command As New SqliteCommand(Sql, mConnection.Sqlite)
            For Each Value As Object In mParameters.Values
                Dim Parameter As New SqliteParameter
                Parameter.Value = Value
                Command.Parameters.Add(Parameter)
            Next
            Return Command
        End Function

        ''' <summary>
        ''' A DATE column may hold a date as the culture writes it: 002 puts some dates into its SQL as
        ''' text, which Jet turned into a date on the way in. Such text is read here as Jet read it.
        ''' </summary>
        Private Shared Function ReadValue(ByVal Reader As SqliteDataReader, ByVal i As Integer) As Object
            Try
                Return Reader.GetValue(i)
            Catch ex As FormatException
                Return Date.Parse(Reader.GetString(i))
            End Try
        End Function

#End Region

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly mValues As New List(Of Object)

        Friend ReadOnly Property Values() As List(Of Object)
            Get
                Return mValues
            End Get
        End Property

        ''' <summary>OLE DB binds by position, so the name is not kept.</summary>
        Public Sub AddWithValue(ByVal ParameterName As String, ByVal Value As Object)
            mValues.Add(Value)
        End Sub

        Public Sub Clear()
            mValues.Clear()
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Private mSelectCommand As OleDbCommand

        Public Property SelectCommand() As OleDbCommand
            Get
                Return mSelectCommand
            End Get
            Set(ByVal value As OleDbCommand)
                mSelectCommand = value
            End Set
        End Property

        ''' <summary>Fills the table SrcTable of DataSet (made when it is not there) from SelectCommand; returns the number of rows.</summary>
        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            If Not DataSet.Tables.Contains(SrcTable) Then DataSet.Tables.Add(SrcTable)
            Return mSelectCommand.Fill(DataSet.Tables(SrcTable))
        End Function

    End Class

    ''' <summary>002 declares a field of this type and never reads through it.</summary>
    Public NotInheritable Class OleDbDataReader
    End Class

End Namespace
