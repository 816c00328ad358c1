''' <summary>
''' Carries one ticket request: a ticket Id, whether that ticket should be closed, and an OK result
''' flag.
''' </summary>
Public Class Request
    Private mCloseTicket As Boolean = False
    Private mId As Int64
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    Public Property CloseTicket() As Boolean
        Get
            Return mCloseTicket
        End Get
        Set(ByVal Value As Boolean)
            mCloseTicket = Value
        End Set
    End Property

    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal Value As Int64)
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
End Class
