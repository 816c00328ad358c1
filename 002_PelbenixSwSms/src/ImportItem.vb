''' <summary>
''' The mapping of one CSV column: its header, the fields it may be mapped to, the field chosen for
''' it and whether the first line holds headers. ImportUiItem shows and edits it.
''' </summary>
Public Class ImportItem

#Region "Declaration"

    Private mCsvColumnName As String = ""
    Private mColumnsAvailable As New List(Of ImportColumn)
    Private mDontImport1stLine As Boolean = False
    Private mSelectedType As ImportColumn

    Public Property CsvColumnName() As String
        Get
            Return mCsvColumnName
        End Get
        Set(ByVal value As String)
            mCsvColumnName = value
        End Set
    End Property

    Public Property ColumnsAvailable() As List(Of ImportColumn)
        Get
            Return mColumnsAvailable
        End Get
        Set(ByVal value As List(Of ImportColumn))
            mColumnsAvailable = value
        End Set
    End Property

    Public Property DontImport1stLine() As Boolean
        Get
            Return mDontImport1stLine
        End Get
        Set(ByVal value As Boolean)
            mDontImport1stLine = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until a field is chosen in the drop-down.
    ''' </summary>
    Public Property SelectedType() As ImportColumn
        Get
            Return mSelectedType
        End Get
        Set(ByVal value As ImportColumn)
            mSelectedType = value
        End Set
    End Property

#End Region

End Class
