''' <summary>
''' Windows form that exposes a cRole, a numeric id and an OK flag for callers to set and read, and
''' keeps the action text its constructor receives.
''' </summary>
Public Class frmRole
    Private mId As Long
    ''' <summary>
    ''' Starts False, so OK reads False until a caller sets it.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mRole As cRole
    Private FormularAction As String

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

    Public Property Role() As cRole
        Get
            Return mRole
        End Get
        Set(ByVal Value As cRole)
            mRole = Value
        End Set
    End Property

    ''' <summary>
    ''' The action text is kept in FormularAction after InitializeComponent has built the form.
    ''' </summary>
    Public Sub New(ByVal Action As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub


End Class
