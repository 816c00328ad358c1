''' <summary>
''' Prototype Class for Euro Scale Object
''' </summary>
Public Class cEuroScale
    ''' <summary>
    ''' Unique Record Id ('Primary Key')
    ''' </summary>
    Private mId As Int64
    ''' <summary>
    ''' Pass back for Confirm OK 
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Version Number
    ''' </summary>
    Private mVersion As String = "1.0.0.0"

    ''' <summary>
    ''' Holds only an Id, an OK flag and a fixed version string, changed only through their
    ''' accessors. A new instance has Id 0 and OK False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Unique Primary Key Record Id 
    ''' </summary>
    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal value As Int64)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Class Confirm Flag
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Class Version Number
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
End Class
