Public Class frmRoleList

    Private mId As Long
    ''' <summary>
    ''' Stays False unless a caller sets OK; the Select button only sets the form's DialogResult.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mRole As cRole

    ''' <summary>
    ''' Kept apart from Role; setting one never updates the other.
    ''' </summary>
    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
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
        Set(value As cRole)
            mRole = value
        End Set
    End Property


End Class
