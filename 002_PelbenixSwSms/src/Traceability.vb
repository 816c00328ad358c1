''' <summary>
''' Represents one traceability entry (key, name, numeric code, description lines, linked scale and
''' an on/off flag) and shows modal dialogs to edit it or pick it from a list. Update hands this
''' object to frmTraceability in UPDATE mode. SelectFromList fills frmTraceabilityList through
''' DataStore for the currently selected scale and, when the dialog leaves OK True, reloads this
''' object through DataStore.GetTraceability. OK is the signal between the dialogs and this object,
''' which is why both methods clear it before showing a form. ToString returns Name, so lists that
''' display the object show its name.
''' </summary>
Public Class Traceability
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

#Region "Members"

    Private mKey As String = ""
    Private mName As String = ""
    ''' <summary>
    ''' Kept as text but exposed as Long through Code; only the Code setter writes it, so it always
    ''' holds a number's text that CLng can read back, e.g. setting Code to 42 stores "42" and
    ''' reading Code returns 42.
    ''' </summary>
    Private mCode As String = "0"
    ''' <summary>
    ''' Upper bound 40 gives 41 slots, indexes 0 to 40, all Nothing at first; the Description setter
    ''' replaces the whole array, so its length can change.
    ''' </summary>
    Private mDescription(40) As String
    ''' <summary>
    ''' The linked scale starts as Nothing until the Scale setter is used; SelectFromList does not
    ''' read it.
    ''' </summary>
    Private mScale As cScale
    Private mUseTraceability As Boolean = False

#End Region

#Region "Properties"
    Public Property UseTraceability() As Boolean
        Get
            Return mUseTraceability
        End Get
        Set(ByVal value As Boolean)
            mUseTraceability = value
        End Set
    End Property

    Public Property Scale() As cScale
        Get
            Return mScale
        End Get
        Set(ByVal value As cScale)
            mScale = value
        End Set
    End Property

    Public Property Description() As String()
        Get
            Return mDescription
        End Get
        Set(ByVal value As String())
            mDescription = value
        End Set
    End Property


    Public Property Code() As Long
        Get
            Return CLng(mCode)
        End Get
        Set(ByVal value As Long)
            mCode = CStr(value)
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

    ReadOnly Property Version() As String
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

#Region "Private Methods"

    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Traceability.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Traceability.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

#End Region

#Region "Forms"

    ''' <summary>
    ''' Each form reference is held only for the length of one dialog call and is disposed and set
    ''' to Nothing once ShowDialog returns.
    ''' </summary>
    Private Formular As frmTraceability
    Private FormularList As frmTraceabilityList

#End Region

#Region "Public Methods"

    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy: the clone shares this object's Description array and
    ''' Scale object, so changing a Description element through one changes it for both, while
    ''' setting Name or Code on one does not affect the other.
    ''' </summary>
    Public Function Copy() As Traceability
        Dim temp As Traceability = Nothing
        Try
            temp = MemberwiseClone()
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Traceability.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try
        Return temp
    End Function
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Debug.Print writes to the debug output only in builds that define DEBUG.
    ''' </summary>
    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("Traceability.vb")
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Traceability.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Clears OK and then shows the edit form modally with a reference to this object, so changes
    ''' the form makes land directly on Me without any copying back. Returns 0 once the form closes,
    ''' or -1 after logging if any step throws.
    ''' </summary>
    Public Function Update() As Long
        Try
            OK = False
            Formular = New frmTraceability("UPDATE")
            Formular.Traceability = Me
            Formular.ShowDialog()
            Formular.Dispose()
            Formular = Nothing
            Update = 0

        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

    Public Function SelectFromList() As Long
        Try
            FormularList = New frmTraceabilityList()
            FormularList.Traceability = Me
            ' The list is filled for EpCom.SelectedScale, not for this object's own Scale
            ' property.
            DataStore.ListTraceability(FormularList.lvTraceability, EpCom.SelectedScale.Id)
            mOk = False
            FormularList.ShowDialog()
            ' OK is cleared before this dialog, so afterwards it reflects only what the
            ' dialog set.
            If mOk Then
                DataStore.GetTraceability(Me)
            End If

            FormularList.Dispose()
            FormularList = Nothing

        Catch ex As Exception
            Debug.Print(ex.Message)
            iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

#End Region

#Region "Constructors and Eliminators"

    Public Sub New()
        Initialize()
    End Sub

#End Region
End Class
