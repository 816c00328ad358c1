''' <summary>
''' Dialog for picking a section from lvSections. The caller must assign a cSection through Section
''' before the buttons are used. OK writes the selected item's Tag into that object's Id and sets
''' its OK to True, and Cancel sets its OK to False. The caller then reads the choice from the same
''' object after the form closes.
''' </summary>
Public Class frmSectionsList

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
	Private mSection As cSection

#Region "Properties"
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
	Public Property Section As cSection
		Get
			Return mSection
		End Get
		Set(value As cSection)
			mSection = value
		End Set
	End Property

#End Region

    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1232)
            btnCancel.Text = EpCom.MUI.UiText(1233)
            btnOk.Text = EpCom.MUI.UiText(1234)
        Catch xcp As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", xcp.Source, xcp.Message, Nothing)
            ApplyMUITexts = -1
            Exit Function
        Finally
            ' Exit Function in Catch still runs Finally. On success the result is still its
            ' default 0 and is set to 0. After a failure it stays -1.
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lvSections.SelectedItems.Count > 0 Then
			' The Tag must convert with CLng, and only the first selected item is used.
			mSection.Id = CLng(lvSections.SelectedItems(0).Tag)
			mSection.OK = True
            Me.Close()
        Else
			' With nothing selected, the form stays open and the section object is left unchanged.
			MsgBox("Select Section first !""")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		mSection.OK = False
        Me.Close()
    End Sub

    Private Sub frmSectionsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
