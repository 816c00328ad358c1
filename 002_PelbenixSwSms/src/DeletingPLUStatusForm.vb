''' <summary>
''' Status window shown while every PLU of a scale is erased. The caller shows it, erases, and
''' closes it, all without returning to the message loop.
''' </summary>
Public Class DeletingPLUStatusForm

    Private Sub DeletingPLUStatusForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the designer text with the localized erasing message.
        Me.Label1.Text = EpCom.MUI.UiText(1542)
    End Sub

    Private Sub DeletingPLUStatusForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The erase that follows Show blocks the message loop, so the window is painted here.
        If Me.Visible Then Me.Refresh()
    End Sub
End Class
