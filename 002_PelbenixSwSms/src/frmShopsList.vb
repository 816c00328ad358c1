''' <summary>
''' Dialog for picking a shop from lvShops that works like the section picker. The caller sets Shop
''' first. OK then stores the selected item's Tag as that shop's Id and sets its OK to True, while
''' Cancel sets its OK to False. Closing the window any other way leaves OK as it was.
''' </summary>
Public Class frmShopsList

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
	Private mShop As cShop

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
	Public Property Shop As cShop
		Get
			Return mShop
		End Get
		Set(value As cShop)
			mShop = value
		End Set
	End Property

#End Region

    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1239)
            btnCancel.Text = EpCom.MUI.UiText(1240)
            btnOk.Text = EpCom.MUI.UiText(1241)
            ' Returns 0 when all three texts are applied. Returns -1 when any UiText call or
            ' assignment throws, after the exception is logged.
            ApplyMUITexts = 0
        Catch xcp As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", xcp.Source, xcp.Message, Nothing)
            ApplyMUITexts = -1
            Exit Function
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		mShop.OK = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lvShops.SelectedItems.Count > 0 Then
			' Only the first selected item counts, and its Tag must convert with CLng.
			mShop.Id = CLng(lvShops.SelectedItems(0).Tag)
			mShop.OK = True
            Me.Close()
        Else
			' The form stays open and the shop object is not touched until a row is chosen.
			MsgBox("Select Shop first !""")
        End If
    End Sub

    Private Sub frmShopsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
