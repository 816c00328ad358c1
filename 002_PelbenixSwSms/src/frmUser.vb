Public Class frmUser

    ''' <summary>
    ''' Ulozi Id zaznamu ktory sa edituje
    ''' </summary>
    Private mId As Long

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Slúzi ako návratová hodnota z dialógu. Pokiaľ je TRUE užívateľ stlačil tlačidlo OK. 
    ''' </summary>
    Private mOk As Boolean = False

    ''' <summary>
    ''' Starts False, so callers reading it after the dialog closes see it as not confirmed unless
    ''' it was set.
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
    ''' Slúzi na sledovanie verzie formulára
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Private mVersion As String = "1.0.0.0"

    Private mUser As User

    Public Property User() As User
        Get
            Return mUser
        End Get
        Set(ByVal value As User)
            mUser = value
        End Set
    End Property

    Private FormularAction As String

    Public Sub New(ByVal Action As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        FormularAction = Action

    End Sub

    Private Sub btnUserGetRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserGetRole.Click
        ' User must be assigned before this button is clicked, because mUser starts as Nothing and
        ' the role is chosen through it.
        Me.User.Role.Choose()
    End Sub
End Class
