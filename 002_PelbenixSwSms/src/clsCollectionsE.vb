''' <summary>
''' Three keyed containers, for scales, sections and families, each wrap a Visual Basic Collection
''' whose key is the added object's Id as text, and expose lookup, count, removal, clearing and
''' enumeration. The scale and section containers also give every added object one shared event
''' handler owned by the container, and re-raise that handler's ticket events to their own
''' listeners, so a caller can subscribe once on the container instead of once per item. Families
''' get no handler and only announce additions. Id, OK and Version are plain per-container values,
''' with OK starting False.
''' </summary>
Public Class cScales
    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String

    Private mCol As New Collection

    Public Event ScaleAdd(ByVal Scale As Pelbenix.Sw.Sms.cScale)
    Public Event NewTicket(ByVal ScaleID As Long, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)

    Public Sub New()
        mOk = False
        mVersion = "1.0.0.0"
    End Sub

    Default Public ReadOnly Property Item(ByVal indexKey As String) As Pelbenix.Sw.Sms.cScale
        Get
            ' A missing key makes Collection.Item throw; resuming on error leaves the property at
            ' its default, so an unknown key yields Nothing instead of an exception.
            On Error Resume Next
            Item = CType(mCol.Item(indexKey), Pelbenix.Sw.Sms.cScale)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property

    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

    Public Function Add(ByVal Scale As Pelbenix.Sw.Sms.cScale) As Long
        Dim Key As String
        ' The handler is attached before insertion, so a scale rejected for a duplicate key still
        ' keeps this container's handler.
        Scale.EventHandler = mScalesEventHandler
        ' Keys are the Id as text: Id 42 is stored under "42" and fetched with Item("42"), and a
        ' second scale with Id 42 makes Collection.Add throw.
        Key = Scale.Id.ToString
        mCol.Add(Scale, Key)

        ' Listeners hear of the addition only when the scale asks for a navigator refresh; the
        ' scale is stored either way.
        If Scale.RefreshNavigator Then RaiseEvent ScaleAdd(Scale)
    End Function

    Public Function Remove(ByVal indexKey As String) As Long
        ' Removal is by key string and, unlike Item, is not guarded, so an unknown key raises an
        ' error to the caller.
        mCol.Remove(indexKey)
    End Function

    Public Function Clear() As Long
        mCol.Clear()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return mCol.GetEnumerator
    End Function

    ''' <summary>
    ''' The field initializer creates this before the constructor body runs, so it exists before any
    ''' Add hands it to a scale; every scale added here shares this one instance.
    ''' </summary>
    Private WithEvents mScalesEventHandler As New Pelbenix.Sw.Sms.ScalesEventHandler

    Private Sub mScalesEventHandler_NewTicket(ByVal ScaleID As Long, ByVal Tickets As Pelbenix.Sw.Sms.Tickets) Handles mScalesEventHandler.NewTicket
        ' Relays the shared handler's event unchanged, so subscribers tell which scale sent the
        ' tickets by ScaleID.
        RaiseEvent NewTicket(ScaleID, Tickets)
    End Sub

    Private Sub mScalesEventHandler_TicketsReadingFinished(ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) Handles mScalesEventHandler.TicketsReadingFinished
        RaiseEvent TicketsReadingFinished(ScaleID, WithError, ErrorNumber)
    End Sub
End Class

''' <summary>
''' The same keyed container as cScales, for sections, with ticket events that also carry the
''' section's Id.
''' </summary>
Public Class cSections
    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String
    Private mCol As New Collection

    Public Event SectionAdd(ByVal Section As Pelbenix.Sw.Sms.cSection)
    Public Event NewTicket(ByVal SectionID As Long, ByVal ScaleID As Long, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal SectionID As Long, ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)

    Public Sub New()
        mOk = False
        mVersion = "1.0.0.0"
    End Sub

    Default Public ReadOnly Property Item(ByVal indexKey As String) As Pelbenix.Sw.Sms.cSection
        Get
            On Error Resume Next
            Item = CType(mCol.Item(indexKey), Pelbenix.Sw.Sms.cSection)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property

    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

    Public Function Add(ByVal Section As Pelbenix.Sw.Sms.cSection) As Long
        Dim Key As String
        ' As with scales, the handler is assigned before the duplicate-key check in
        ' Collection.Add.
        Section.EventHandler = mSectionsEventHandler
        Key = Section.Id.ToString
        mCol.Add(Section, Key)
        ' Unlike scales, every successfully stored section is announced, with no condition.
        RaiseEvent SectionAdd(Section)
    End Function

    Public Function Remove(ByVal indexKey As String) As Long
        mCol.Remove(indexKey)
    End Function

    Public Function Clear() As Long
        mCol.Clear()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return mCol.GetEnumerator
    End Function

    ''' <summary>
    ''' One instance shared by all sections in this container, created before the constructor body
    ''' runs.
    ''' </summary>
    Private WithEvents mSectionsEventHandler As New Pelbenix.Sw.Sms.SectionsEventHandler

    Private Sub mSectionsEventHandler_NewTicket(ByVal SectionID As Long, ByVal ScaleID As Long, ByVal Tickets As Pelbenix.Sw.Sms.Tickets) Handles mSectionsEventHandler.NewTicket
        ' Passes both Ids through, so a listener can locate the scale inside its section.
        RaiseEvent NewTicket(SectionID, ScaleID, Tickets)
    End Sub

    Private Sub mSectionsEventHandler_TicketsReadingFinished(ByVal SectionID As Long, ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) Handles mSectionsEventHandler.TicketsReadingFinished
        RaiseEvent TicketsReadingFinished(SectionID, ScaleID, WithError, ErrorNumber)
    End Sub

End Class

''' <summary>
''' The same keyed container for families, without a shared event handler or relayed ticket events.
''' </summary>
Public Class cFamilies
    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String
    Private mCol As New Collection

    Public Event FamilyAdd(ByVal Family As Pelbenix.Sw.Sms.cFamily)

    Public Sub New()
        mOk = False
        mVersion = "1.0.0.0"
    End Sub

    Default Public ReadOnly Property Item(ByVal indexKey As String) As Pelbenix.Sw.Sms.cFamily
        Get
            On Error Resume Next
            Item = CType(mCol.Item(indexKey), Pelbenix.Sw.Sms.cFamily)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property

    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

    Public Function Add(ByVal Family As Pelbenix.Sw.Sms.cFamily) As Long
        Dim Key As String
        ' A duplicate Id makes Collection.Add throw before FamilyAdd is raised, so listeners hear
        ' only of families actually stored.
        Key = Family.Id.ToString

        mCol.Add(Family, Key)
        RaiseEvent FamilyAdd(Family)
    End Function

    Public Function Remove(ByVal indexKey As String) As Long
        mCol.Remove(indexKey)
    End Function

    Public Function Clear() As Long
        mCol.Clear()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return mCol.GetEnumerator
    End Function
End Class
