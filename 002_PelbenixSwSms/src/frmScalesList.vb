''' <summary>
''' Dialog for picking a scale. The choice is written to the cScale given through Balance, so
''' Balance must be set before either button is clicked.
''' </summary>
Public Class frmScalesList

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mBalance As cScale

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
    Public Property Balance As cScale
        Get
            Return mBalance
        End Get
        Set(value As cScale)
            mBalance = value
        End Set
    End Property

#End Region

    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1221)
            btnCancel.Text = EpCom.MUI.UiText(1222)
            btnOk.Text = EpCom.MUI.UiText(1223)
        Catch xcp As Exception
            mOk = False
            iLog.SaveErrLog("frmScalesList.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", xcp.Source, xcp.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The caller reads Balance.OK; closing the window any other way leaves it unchanged.
        mBalance.OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lvShops.SelectedItems.Count > 0 Then
            ' ListScales puts the scale Id into each item's Tag; setting Id loads the scale.
            mBalance.Id = CLng(lvShops.SelectedItems(0).Tag)
            mBalance.OK = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' With nothing selected the dialog stays open.
            MsgBox("Select Scale first !")
        End If
    End Sub

    Private Sub frmScalesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
