' Language picker dialog: on load it sets its captions from the shared text table, and on OK it
' copies the selected list entry's Tag and Text into the caller's cMUI object and marks it
' accepted before closing. The caller must assign MUI before either button is clicked, because
' both button handlers write to it.
Imports System
Imports System.Data.OleDb
Imports ADOX
Imports iLog
Imports ICAE
Imports ISDO
Imports ISMUI
Imports IMID
Imports System.ComponentModel

Public Class frmLanguageList
    Private mId As Long
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Private mOk As Boolean = False
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Private mVersion As String = "1.0.0.0"
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Caller-owned object that receives the choice; this form only writes SelectedLanguage,
    ''' LocaleLanguageName and OK into it.
    ''' </summary>
    Private mMUI As cMUI
    Public Property MUI As cMUI
        Get
            Return mMUI
        End Get
        Set(value As cMUI)
            mMUI = value
        End Set
    End Property

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        mMUI.OK = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' With nothing selected the click does nothing and the dialog stays open; otherwise only the
    ''' first selected item is used.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        If (lvLanguages.SelectedItems.Count > 0) Then
            mMUI.SelectedLanguage = lvLanguages.SelectedItems.Item(0).Tag
            mMUI.LocaleLanguageName = lvLanguages.SelectedItems.Item(0).Text
            mMUI.OK = True
            Me.Close()
        Else
        End If
    End Sub

#Region "MultiLanguageSupport"
    ''' <summary>
    ''' Returns 0 when all three captions are set, or -1 after logging an exception; a failure
    ''' midway leaves the earlier captions already replaced.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1296)
            btnCancel.Text = EpCom.MUI.UiText(1173)
            btnOk.Text = EpCom.MUI.UiText(1174)
            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return (-1)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The return code is ignored, so a caption failure is only logged and the form still opens.
    ''' </summary>
    Private Sub frmLanguageList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
