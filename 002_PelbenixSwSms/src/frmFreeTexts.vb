' Shows a dialog for editing ten free-text entries held by a cFreetexts object, which the caller
' must assign through FreeTexts before the form loads. On load each entry is trimmed into its text
' box, and the captions are filled from the MUI text table. OK trims the boxes back into entries 1
' to 10 and sets the object's OK flag to True. Cancel sets that flag to False, so the caller reads
' the outcome from the cFreetexts object after the form closes.
Imports isdo.MultiLanguage.ci
Imports Pelbenix.SD
Imports Pelbenix.Sw.Utility

Public Class frmFreeTexts
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Shared with the caller: it is read on load, then overwritten and flagged on OK or flagged on
    ''' Cancel. The form never creates it, so it must be set before the form is shown.
    ''' </summary>
    Private mFreeTexts As cFreetexts
    Dim FormularAction As String

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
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

    Public Property FreeTexts() As cFreetexts
        Get
            Return mFreeTexts
        End Get
        Set(ByVal Value As cFreetexts)
            mFreeTexts = Value
        End Set
    End Property

#Region "MUI"

    ''' <summary>
    ''' Returns 0 when every caption was set, or -1 after logging an exception; the Load handler
    ''' ignores this result.
    ''' </summary>
    Private Function ApplyMUITexts() As Long

        Try

            '-- form title
            Me.Text = EpCom.MUI.UiText(1165)

            '-- form captions
            Me.Label4.Text = EpCom.MUI.UiText(1543)

            ' All ten row labels share text 1544 with the row number appended, so the third label
            ' reads that text followed by " 3".
            Me.Label6.Text = EpCom.MUI.UiText(1544) & " 1"
            Me.Label18.Text = EpCom.MUI.UiText(1544) & " 2"
            Me.Label20.Text = EpCom.MUI.UiText(1544) & " 3"
            Me.Label22.Text = EpCom.MUI.UiText(1544) & " 4"
            Me.Label24.Text = EpCom.MUI.UiText(1544) & " 5"
            Me.Label26.Text = EpCom.MUI.UiText(1544) & " 6"
            Me.Label28.Text = EpCom.MUI.UiText(1544) & " 7"
            Me.Label30.Text = EpCom.MUI.UiText(1544) & " 8"
            Me.Label32.Text = EpCom.MUI.UiText(1544) & " 9"
            Me.Label34.Text = EpCom.MUI.UiText(1544) & " 10"

            '-- the buttons
            Me.btnCancel.Text = EpCom.MUI.UiText(1168)
            Me.btnOk.Text = EpCom.MUI.UiText(1169)

            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, _
                                        "0", "0", ex.Source, ex.Message)
            Return -1
        End Try

    End Function


#End Region

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Entries are indexed 1 to 10, matching txtFreetext01 to txtFreeText10, and leading and
        ' trailing spaces are removed before storing.
        Me.mFreeTexts(1) = Trim(Me.txtFreetext01.Text)
        Me.mFreeTexts(2) = Trim(Me.txtFreeText02.Text)
        Me.mFreeTexts(3) = Trim(Me.txtFreeText03.Text)
        Me.mFreeTexts(4) = Trim(Me.txtFreeText04.Text)
        Me.mFreeTexts(5) = Trim(Me.txtFreeText05.Text)
        Me.mFreeTexts(6) = Trim(Me.txtFreeText06.Text)
        Me.mFreeTexts(7) = Trim(Me.txtFreeText07.Text)
        Me.mFreeTexts(8) = Trim(Me.txtFreeText08.Text)
        Me.mFreeTexts(9) = Trim(Me.txtFreeText09.Text)
        Me.mFreeTexts(10) = Trim(Me.txtFreeText10.Text)
        ' The result is reported on the cFreetexts object rather than through this form's OK
        ' property, which the buttons leave unchanged.
        Me.mFreeTexts.OK = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.mFreeTexts.OK = False
        Me.Close()
    End Sub


    Private Sub frmHeadingLegend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The entries are read before the captions are applied, and this needs FreeTexts to be
        ' assigned, otherwise the indexer call fails.
        txtFreetext01.Text = Trim(Me.mFreeTexts(1))
        txtFreeText02.Text = Trim(Me.mFreeTexts(2))
        txtFreeText03.Text = Trim(Me.mFreeTexts(3))
        txtFreeText04.Text = Trim(Me.mFreeTexts(4))
        txtFreeText05.Text = Trim(Me.mFreeTexts(5))
        txtFreeText06.Text = Trim(Me.mFreeTexts(6))
        txtFreeText07.Text = Trim(Me.mFreeTexts(7))
        txtFreeText08.Text = Trim(Me.mFreeTexts(8))
        txtFreeText09.Text = Trim(Me.mFreeTexts(9))
        txtFreeText10.Text = Trim(Me.mFreeTexts(10))

        Select Case PublicVariables.EpCom.SelectedScale.Type
            Case cScale.ScaleType.EuroScale
        End Select

        Call ApplyMUITexts()
    End Sub

    Public Sub New(ByVal Action As String)
        ' InitializeComponent creates the controls that Load and the click handlers use, so it
        ' must run first.
        Call InitializeComponent()
        FormularAction = Action
    End Sub

End Class
