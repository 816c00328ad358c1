''' <summary>
''' Shows a localized status message in its label when the form loads.
''' </summary>
Public Class ClosingStatusForm

    Private Sub ClosingStatusForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = EpCom.MUI.UiText(1509)
    End Sub
End Class
