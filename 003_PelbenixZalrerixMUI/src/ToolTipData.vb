''' <summary>
''' Holds one tooltip's title, description, icon name and display name, plus an Id and an OK flag,
''' as get/set properties over private fields. The constructor runs Initialize, which calls
''' PerformLocalization; that method only returns 0. ToString returns Name, and Copy gives an
''' independent duplicate. Methods that catch an exception clear the OK flag and log through the
''' shared iLog object, then return -1 or Nothing.
''' </summary>
Public Class ToolTipData
    Private mId As Long
    ''' <summary>
    ''' Starts False. It changes only through the OK setter, or goes back to False when a method
    ''' here catches an exception.
    ''' </summary>
    Private mOk As Boolean = False

    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""

    Private mTitle As String = ""
    Private mDescription As String = ""
    Private mIcon As String = ""

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal Value As String)
            mDescription = Value
        End Set
    End Property

    Public Property Icon() As String
        Get
            Return mIcon
        End Get
        Set(ByVal Value As String)
            mIcon = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Private Function Initialize() As Long
        Try
            PerformLocalization()
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ToolTipData.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ToolTipData.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Controls that display items through ToString, such as list and combo boxes, show the
    ''' tooltip's Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' Every field is a Long, Boolean or String, so the member-wise clone shares nothing the
    ''' original could change later; on failure it logs and returns Nothing.
    ''' </summary>
    Public Function Copy() As ToolTipData
        Try
            ' A Protected method that creates a shallow copy
            Return DirectCast(Me.MemberwiseClone(), ToolTipData)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ToolTipData.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try
    End Function

    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("ToolTipData.vb")
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ToolTipData.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Initialize's return code is discarded, so construction completes even when it reports -1.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub
End Class
