''' <summary>
''' Holds one product entry for a template import: an identifier, key, name and file path, plus a
''' fixed version string and an OK flag. The constructor runs Initialize, which calls
''' PerformLocalization. Each helper returns 0 on success, or -1 after it hands the exception to
''' iLog.SaveErrLog and clears the OK flag. Copy gives a shallow clone, and ToString shows the Name.
''' </summary>
Public Class ImportTemplateProduct

#Region "Declaration"

    Private mId As Long
    ''' <summary>
    ''' Starts False and is raised only through the OK setter; every catch block in the class puts
    ''' it back to False.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mFilePath As String = ""

    Public Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(ByVal value As String)
            mFilePath = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal value As String)
            mKey = value
        End Set
    End Property

#End Region

#Region "Initialization"

    ''' <summary>
    ''' The Long result of Initialize is discarded, so a failure here shows only through OK and the
    ''' error passed to iLog.
    ''' </summary>
    Sub New()
        Me.Initialize()
    End Sub

    Private Function Initialize() As Long

        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ImportTemplateProduct.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

    Private Function PerformLocalization() As Long

        Try

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ImportTemplateProduct.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

#Region "Util"

    Public Overrides Function ToString() As String
        Return Me.mName
    End Function

    ''' <summary>
    ''' MemberwiseClone copies the fields one by one. They are a Long, a Boolean and immutable
    ''' strings, so the clone shares nothing that can change. Nothing is returned if cloning fails.
    ''' </summary>
    Public Function Copy() As ImportTemplateProduct
        Try
            Return MyBase.MemberwiseClone
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ImportTemplateProduct.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return Nothing
        End Try
    End Function

    Private Function PerformDebugReport() As Long

        Try
            Debug.Print("ImportTemplateProduct.vb")

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ImportTemplateProduct.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

End Class
