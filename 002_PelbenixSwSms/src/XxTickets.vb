''' <summary>
''' Two keyed collections with the same shape: TicketItems holds a ticket's lines and Tickets holds
''' tickets, each wrapping a Visual Basic Collection. Add stamps each object with a new string key
''' from a running counter and with an Id equal to the count before insertion. The indexers read by
''' key or by 1-based position. Lookups and Count use On Error Resume Next, so a missing key or bad
''' index gives Nothing instead of an error, while Add and Remove let Collection errors reach the
''' caller. GetEnumerator lets For Each walk the objects in insertion order.
''' </summary>
Public Class TicketItems
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mCol As New Collection
    ''' <summary>
    ''' LastKey only grows; Clear and Remove leave it alone, so a key is never reused within one
    ''' instance.
    ''' </summary>
    Private LastKey As Long = 0

    ''' <summary>
    ''' A String argument is looked up as a key, e.g. Item("3") finds the object added third if it
    ''' is still present; a missing key is swallowed and Nothing comes back.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As TicketItem
        Get
            On Error Resume Next
            Item = mCol.Item(Key)
        End Get
    End Property

    ''' <summary>
    ''' An Integer argument is a 1-based position, so Item(1) is the first remaining object; 0 or a
    ''' value above Count is swallowed and returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As TicketItem
        Get
            On Error Resume Next
            Item = mCol.Item(Index)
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

    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("XX.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("xxx.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Trace: adding to an empty collection gives Key 1 and Id 0, and the next add gives Key 2 and
    ''' Id 1; after removing key "1" and adding again, the new object gets Key 3 and Id 1, so Id is
    ''' the count at insert time, not a lasting position.
    ''' </summary>
    Public Function Add(ByVal TicketItem As TicketItem) As Long
        LastKey += 1
        TicketItem.Key = LastKey
        TicketItem.Id = mCol.Count
        mCol.Add(TicketItem, TicketItem.Key.ToString)
    End Function

    ''' <summary>
    ''' Because the parameter is a String, Collection treats it as a key, not a position; an unknown
    ''' key raises an error to the caller.
    ''' </summary>
    Public Function Remove(ByVal indexKey As String) As Long
        mCol.Remove(indexKey)
    End Function

    ''' <summary>
    ''' Empties the collection but keeps LastKey, so numbering continues from where it was.
    ''' </summary>
    Public Function Clear() As Long
        mCol.Clear()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return mCol.GetEnumerator
    End Function

End Class

''' <summary>
''' Repeats TicketItems for Ticket objects with the same key and Id numbering; unlike TicketItems,
''' it has a constructor that runs Initialize.
''' </summary>
Public Class Tickets
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mCol As New Collection
    Private LastKey As Long = 0

    Default Public ReadOnly Property Item(ByVal Key As String) As Ticket

        Get
            On Error Resume Next
            Item = mCol.Item(Key)

        End Get

    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Ticket

        Get
            On Error Resume Next
            Item = mCol.Item(Index)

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


    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Tickests.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Tickests.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the ticket's Key and Id just as TicketItems.Add does for lines; the ticket's own
    ''' Items collection keeps a separate counter.
    ''' </summary>
    Public Function Add(ByVal Ticket As Ticket) As Long
        LastKey += 1
        Ticket.Key = LastKey
        Ticket.Id = mCol.Count
        mCol.Add(Ticket, Ticket.Key.ToString)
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
    ''' Construction ends normally even when Initialize fails, because Initialize catches and logs
    ''' its own exceptions.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub
End Class
