''' <summary>
''' Dialog for picking a family of the selected scale. The choice is written to the cFamily given
''' through Family, so Family must be set before either button is clicked.
''' </summary>
Public Class frmFamiliesList

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mFamily As cFamily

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
    Public Property Family As cFamily
        Get
            Return mFamily
        End Get
        Set(value As cFamily)
            mFamily = value
        End Set
    End Property

#End Region

    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1162)
            btnCancel.Text = EpCom.MUI.UiText(1163)
            btnOk.Text = EpCom.MUI.UiText(1164)
        Catch xcp As Exception
            mOk = False
            iLog.SaveErrLog("frmFamiliesList.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", xcp.Source, xcp.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lvFamilies.SelectedItems.Count > 0 Then
            ' ListFamilies puts the family Id into each item's Tag; setting Id loads the family.
            mFamily.Id = CLng(lvFamilies.SelectedItems(0).Tag)
            mFamily.OK = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' With nothing selected the dialog stays open.
            MsgBox("Select Family first !")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing by the title bar skips this and leaves Family.OK as it was.
        mFamily.OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmFamiliesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
