''' <summary>
''' One target field that a CSV column can be mapped to. Id -1 means the column is not imported;
''' the other ids are the fields of the import (for tares 0 name, 1 number, 2 value). The drop-down
''' of ImportUiItem shows it by its Name.
''' </summary>
Public Class ImportColumn

#Region "Declaration"

    Private mId As Long = -1
    Private mName As String = ""

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

#End Region

#Region "Initialization"

    Sub New(ByVal Id As Long, ByVal Name As String)
        mId = Id
        mName = Name
    End Sub

#End Region

#Region "Util"

    Public Overrides Function ToString() As String
        Return Me.mName
    End Function

    ''' <summary>
    ''' Each drop-down gets its own copy, so choosing a field in one column leaves the shared list
    ''' untouched.
    ''' </summary>
    Public Function Copy() As ImportColumn
        Try
            Return MyBase.MemberwiseClone
        Catch ex As Exception
            iLog.SaveErrLog("ImportColumn.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return Nothing
        End Try
    End Function

#End Region

End Class
