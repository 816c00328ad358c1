''' <summary>
''' A device type entry holding an Id, Key, Name and integer Value; ToString returns Name, so lists
''' display the name while code matches on Value. The shared IndexOf scans from the front and
''' returns the first match, so with duplicate Values the earliest wins. A Nothing list, or an item
''' that is not a ScaleType, throws inside its Try, is logged through iLog.SaveErrLog and yields -1,
''' the same as a miss. Copy returns a MemberwiseClone, and every field is a value type or an
''' immutable String, so the copy shares nothing changeable. The constructor runs Initialize, which
''' calls PerformLocalization; a failure is logged and clears mOk, and nothing in the class sets it
''' True.
''' </summary>
Public Class ScaleType
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mValue As Integer = 0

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

    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal value As Integer)
            mValue = value
        End Set
    End Property

    Private Function Initialize() As Long
        Try
            Call PerformLocalization()
            Return 0

        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("ScaleType.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return -1
        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try

            Return 0
        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("ScaleType.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return -1
        Finally
        End Try
    End Function

    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' The position in a device type list of the item with this Value, or -1 if the list does
    ''' not hold it. The lists drop the types whose licence option is off, so a type's position
    ''' varies with the options.
    ''' </summary>
    Public Shared Function IndexOf(ByVal Items As IList, ByVal Value As Integer) As Integer
        Try
            For i As Integer = 0 To Items.Count - 1
                If CType(Items(i), ScaleType).Value = Value Then Return i
            Next
            Return -1
        Catch ex As Exception
            Call iLog.SaveErrLog("ScaleType.vb", "IndexOf", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Copy() As ScaleType
        Try
            Return CType(Me.MemberwiseClone(), ScaleType)
        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("ScaleType.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return Nothing
        End Try
    End Function


    Private Function PerformDebugReport() As Long
        Try

            Call Debug.Print("ScaleType.vb")
            Return 0
        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("ScaleType.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return -1
        Finally

        End Try
    End Function


    Public Sub New()
        Call Initialize()
    End Sub
End Class
