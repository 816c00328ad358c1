''' <summary>
''' Holds one role's data (name, lock and expiry settings, description, selection and deletion
''' flags) and opens modal forms to edit or pick it. Add and Update open frmRole in "ADD" or
''' "UPDATE" mode, and Choose opens frmRoleList. Each passes this instance to the form through its
''' Role property, so the form works on these same fields, and then maps the dialog result onto the
''' OK flag. The methods return 0 when the dialog ran and -1 after logging an exception, so callers
''' must check OK to learn whether the user confirmed.
''' </summary>
Public Class cRole
    Private mId As Long
    ''' <summary>
    ''' Records whether the last dialog was confirmed; it starts False, so a fresh instance reads as
    ''' unconfirmed.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    Private mName As String
    Private mLocked As Boolean
    Private mExpiresNever As Boolean
    Private mExpiresOn As Date
    Private mDescription As String
    Private mSelected As Boolean
    Private mDeleted As Boolean

    ''' <summary>
    ''' These hold a form only during Add, Update or Choose and are set back to Nothing after
    ''' disposal.
    ''' </summary>
    Private Formular As frmRole
    Private List As frmRoleList

    Public Sub New()

    End Sub

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    'Data Changes Status
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the version of this software entity.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal value As Boolean)
            mLocked = value
        End Set
    End Property

    Public Property ExpiresNever() As Boolean
        Get
            Return mExpiresNever
        End Get
        Set(ByVal value As Boolean)
            mExpiresNever = value
        End Set
    End Property

    ''' <summary>
    ''' Until it is set, this holds the Date default (DateTime.MinValue); nothing here ties it to
    ''' ExpiresNever.
    ''' </summary>
    Public Property ExpiresOn() As Date
        Get
            Return mExpiresOn
        End Get
        Set(ByVal value As Date)
            mExpiresOn = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal value As String)
            mDescription = value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
        End Set
    End Property

    Public Property Deleted() As Boolean
        Get
            Return mDeleted
        End Get
        Set(ByVal value As Boolean)
            mDeleted = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Function Add() As Long
        Try
            'Instantiate the windows form relative to this operation, assign the object instance and
            'pass the control to this form.
            Formular = New frmRole("ADD")
            Formular.Role = Me
            ' ShowDialog blocks until the form closes, so the DialogResult read below is final and
            ' any edits made through Role are already on this instance.
            Formular.ShowDialog()

            ' Only OK and Cancel change mOk; any other result leaves the previous value, so a
            ' stale True from an earlier call could remain.
            Select Case Formular.DialogResult
                Case Windows.Forms.DialogResult.OK
                    mOk = True
                Case Windows.Forms.DialogResult.Cancel
                    mOk = False
            End Select

            ' DialogResult is read before disposal because the form is unusable afterwards.
            Formular.Dispose()
            Formular = Nothing
            ' 0 means only that the dialog ran, not that the user confirmed; check OK for that.
            Add = 0

        Catch ex As Exception
            ' Logs the machine and current AppUser name and returns -1, leaving mOk as it was
            ' before the call.
            iLog.SaveErrLog("cRole.vb", "Add", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Delete() As Long
        Try

        Catch ex As Exception
            iLog.SaveErrLog("cRole.vb", "Delete", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Delete = 0
        End Try
    End Function

    Public Function Update() As Long
        Try
            ' Same flow as Add, but the form opens in update mode on the existing field values.
            Formular = New frmRole("UPDATE")
            Formular.Role = Me
            Formular.ShowDialog()

            Select Case Formular.DialogResult
                Case Windows.Forms.DialogResult.OK
                    mOk = True
                Case Windows.Forms.DialogResult.Cancel
                    mOk = False
            End Select

            Formular.Dispose()
            Formular = Nothing
            Update = 0

        Catch ex As Exception
            iLog.SaveErrLog("cRole.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Read() As Long
        Try

        Catch ex As Exception
            iLog.SaveErrLog("cRole.vb", "Read", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Read = 0
        End Try
    End Function

    Public Function Choose() As Long
        Try
            ' The list form receives this instance so it can write the chosen role into these
            ' fields.
            List = New frmRoleList
            List.Role = Me
            List.ShowDialog()

            Select Case List.DialogResult
                Case Windows.Forms.DialogResult.OK
                    mOk = True
                Case Windows.Forms.DialogResult.Cancel
                    mOk = False
            End Select
            List.Dispose()
            List = Nothing
            Choose = 0

        Catch ex As Exception
            ' Choose, unlike Add and Update, clears mOk on error, so a failed pick never reads as
            ' confirmed.
            mOk = False
            iLog.SaveErrLog("cCategory.vb", "Choose", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
End Class
