''' <summary>
''' Holds one user account's data as plain properties: identity, login name and password, role, lock
''' and expiry flags, and the list flags Selected and Deleted. Update shows a modal frmUser that
''' edits this same instance, then records in OK whether the dialog was confirmed. Add, Delete and
''' Read do no work inside their Try blocks and return 0. Each method sends any caught exception to
''' iLog.SaveErrLog along with the machine name and AppUser.Name.
''' </summary>
Public Class User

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
    ''' OK starts False and is written only by Update. It becomes True when the dialog closes with
    ''' OK and False when it closes with Cancel. Any other dialog result leaves the earlier value in
    ''' place.
    ''' </summary>
    Private mOk As Boolean = False
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Version has no setter, so every instance reports the string assigned here.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Name keeps this placeholder until a caller assigns a real name.
    ''' </summary>
    Private mName As String = "NotLoggedIn"
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Private mLogin As String
    Public Property Login() As String
        Get
            Return mLogin
        End Get
        Set(ByVal value As String)
            mLogin = value
        End Set
    End Property

    Private mPassWord As String
    Public Property PassWord() As String
        Get
            Return mPassWord
        End Get
        Set(ByVal value As String)
            mPassWord = value
        End Set
    End Property

    ''' <summary>
    ''' Role is created along with the instance, so it is not Nothing unless a caller assigns
    ''' Nothing.
    ''' </summary>
    Private mRole As New cRole
    Public Property Role() As cRole
        Get
            Return mRole
        End Get
        Set(ByVal value As cRole)
            mRole = value
        End Set
    End Property

    Private mMustChangePWOnNextLogOn As Boolean
    Public Property MustChangePWOnNextLogOn() As Boolean
        Get
            Return mMustChangePWOnNextLogOn
        End Get
        Set(ByVal value As Boolean)
            mMustChangePWOnNextLogOn = value
        End Set

    End Property

    Private mLocked As Boolean
    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal value As Boolean)
            mLocked = value
        End Set
    End Property

    Private mExpiresNever As Boolean
    Public Property ExpiresNever() As Boolean
        Get
            Return mExpiresNever
        End Get
        Set(ByVal value As Boolean)
            mExpiresNever = value
        End Set
    End Property

    Private mExpiresOn As Date
    Public Property ExpiresOn() As Date
        Get
            Return mExpiresOn
        End Get
        Set(ByVal value As Date)
            mExpiresOn = value
        End Set
    End Property

    Private mDescription As String
    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal value As String)
            mDescription = value
        End Set
    End Property

    Private mSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
        End Set
    End Property

    Private mDeleted As Boolean
    Public Property Deleted() As Boolean
        Get
            Return mDeleted
        End Get
        Set(ByVal value As Boolean)
            mDeleted = value
        End Set
    End Property

    ''' <summary>
    ''' Formular holds a form only while Update runs, and Update clears it again after disposing the
    ''' form.
    ''' </summary>
    Private Formular As frmUser

    ''' <summary>
    ''' Exit Try jumps straight to Finally, which assigns 0 to the function name, so a call returns
    ''' 0.
    ''' </summary>
    Function Add() As Long

        Try
            Exit Try

        Catch ex As Exception
            iLog.SaveErrLog("cUser.vb", "Add", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
            Add = 0

        End Try

    End Function

    ''' <summary>
    ''' Follows the same pattern as Add: Exit Try reaches Finally, and Finally sets the result to 0.
    ''' </summary>
    Function Delete() As Long

        Try
            Exit Try

        Catch ex As Exception
            iLog.SaveErrLog("cUser.vb", "Delete", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
            Delete = 0

        End Try

    End Function

    Function Update() As Long

        Try

            ' The form gets this instance itself rather than a copy, so any edits the form makes
            ' land on these properties.
            Formular = New frmUser("UPDATE")
            Formular.User = Me
            Formular.ShowDialog()
            ' DialogResult is read after ShowDialog returns and before Dispose, while the form
            ' still holds the result.
            Select Case Formular.DialogResult
                Case DialogResult.OK
                    mOk = True
                Case DialogResult.Cancel
                    mOk = False
            End Select

            Formular.Dispose()
            Formular = Nothing
            ' Update returns 0 on success. The Catch logs the error and returns -1, so callers can
            ' tell the two cases apart.
            Update = 0

        Catch ex As Exception
            iLog.SaveErrLog("cUser.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Follows the same pattern as Add, so Read returns 0 from its Finally block.
    ''' </summary>
    Function Read() As Long

        Try
            Exit Try

        Catch ex As Exception
            iLog.SaveErrLog("cUser.vb", "Read", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
            Read = 0

        End Try

    End Function

End Class
