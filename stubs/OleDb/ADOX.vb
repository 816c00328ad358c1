' Stand-in for ADOX (Microsoft ADO Extensions, a COM library), with which 002 makes its new database
' file: CatalogClass.Create makes the empty SQLite file that the connection string's Data Source
' names, which OleDb.vb's OleDbConnection then opens. Compiled into 002 as source.
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Interface Catalog
        Sub Create(ByVal ConnectionString As String)
        ReadOnly Property ActiveConnection() As Object
    End Interface

    Public Class CatalogClass
        Implements Catalog

        Private mActiveConnection As SqliteConnection

        ''' <summary>The connection that Create leaves open on the new file, as ADOX does.</summary>
        Public ReadOnly Property ActiveConnection() As Object Implements Catalog.ActiveConnection
            Get
                Return mActiveConnection
            End Get
        End Property

        ''' <summary>Makes the empty database file; as ADOX does, it refuses a file that is already there.</summary>
        Public Sub Create(ByVal ConnectionString As String) Implements Catalog.Create
            Dim FilePath As String = System.Data.OleDb.OleDbConnection.DataSourcePath(ConnectionString)
            If IO.File.Exists(FilePath) Then Throw New IO.IOException("The database already exists: " & FilePath)
            SqliteConnection.CreateFile(FilePath)
            mActiveConnection = New SqliteConnection("Data Source=" & FilePath)
            mActiveConnection.Open()
        End Sub

    End Class

End Namespace
