' Holds one named text entry, identified by Id and Key, together with its Text body. ToString
' returns Name, so list controls that display the object show its name. Copy makes a shallow
' MemberwiseClone; because every field is a Long, Boolean or String, the clone shares no mutable
' state with the original. Construction runs Initialize, which calls PerformLocalization, and
' failures in these helpers clear OK and are logged through iLog rather than thrown.
Imports Pelbenix.Zalrerix.Data.Objects

Public Class PluText
    Inherits System.Object


    Private mId As Long
    ''' <summary>
    ''' Internally only the error handlers write this, always to False, so any True value comes from
    ''' a caller through OK.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    Private mKey As String = ""
    Private mName As String = ""
    Private mText As String = ""
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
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

    ''' <summary>
    ''' Returns 0, or -1 after logging if PerformLocalization throws. The constructor discards this
    ''' result, so a failure shows only as OK being False.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            Call PerformLocalization()
            Return 0
        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("PluText.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return -1
        Finally

        End Try
    End Function
    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("PluText.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return -1
        Finally

        End Try
    End Function

    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' If cloning throws, the error is logged, OK on the original is cleared and Nothing is
    ''' returned, so callers should check for Nothing.
    ''' </summary>
    Public Function Copy() As PluText
        Try
            Return CType(Me.MemberwiseClone(), PluText)

        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("PluText.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return Nothing
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Writes only the file name to the debug output. Returns 0, or -1 after logging if that write
    ''' fails.
    ''' </summary>
    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("PluText.vb")
            Return 0
        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("PluText.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return -1
        Finally

        End Try

    End Function
    Public Sub New()
        Call Initialize()
    End Sub
End Class
