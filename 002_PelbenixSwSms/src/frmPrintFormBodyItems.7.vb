' Handles events in the label body editor. Two toolbar buttons append preset total fields to the
' print form's body, the width and coefficient track bars store temporary values and redraw the
' item being edited, and two menu entries raise the print form's export and send events. A new
' field is built hidden, added to mPrintForm.Body, and the body list is redisplayed before the
' field is shown and selected. Both coefficient track bars compute the same whole-plus-hundredths
' value, so moving either one gives the same result.
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports IsdoEp
Imports System.Drawing.Text

Partial Public Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

    Private Sub tsBtnAddTotalOperations_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnAddTotalOperations.Click
        Dim mItem As New FormularItem

        ' The field stays hidden and flagged as being added while it is appended and the body list
        ' is redisplayed. The flag is cleared, and the field is shown and selected, only after
        ' that redisplay.
        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = EpCom.MUI.UiText(1392) + " " + EpCom.MUI.UiText(1394)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        ' Size follows the current scale and zoom. With myCoef and mZoom both 1, the width is 6 ×
        ' 1.8 = 10.8 and the height is 3.
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * (3) * mZoom
        mItem.ItemText = "99"
        ' The field type is the label type plus a suffix. M here and N in the price button tell
        ' the two total fields apart.
        mItem.ItemType = mPrintForm.LabelType + "M"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()

    End Sub
    Private Sub tsBtnAddTotalPrice_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnAddTotalPrice.Click
        Dim mItem As New FormularItem

        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = EpCom.MUI.UiText(1392) + " " + EpCom.MUI.UiText(1395)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * (3) * mZoom
        mItem.ItemText = " 9999.00"
        ' Same build sequence as the operations total; only the name text, sample text and the N
        ' suffix differ.
        mItem.ItemType = mPrintForm.LabelType + "N"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub
    Private Sub tsBtnAddTotalText_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnAddTotalText.Click

    End Sub
    Private Sub frmPrintFormBodyItems_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub tbWidth_Scroll(sender As Object, e As EventArgs) Handles tbWidth.Scroll
        lblWidth.Text = tbWidth.Value
        ' tmpWidth keeps the slider value for DrawItemText to use. The label receives the integer
        ' converted implicitly to text.
        tmpWidth = tbWidth.Value
        DrawItemText(myTempItem)
    End Sub

    Private Sub tbCoef_Scroll(sender As Object, e As EventArgs) Handles tbCoef.Scroll
        ' In VB, / is floating-point division, so a whole part of 2 and a hundredths slider at 35
        ' give 2 + 0.35 = 2.35, not a truncated integer.
        lblCoef.Text = (tbCoefWhole.Value + (tbCoef.Value / 100)).ToString()
        tmpCoef = tbCoefWhole.Value + (tbCoef.Value / 100)
        DrawItemText(myTempItem)
    End Sub

    Private Sub tsmiExport_Click(sender As Object, e As EventArgs) Handles tsmiExport.Click
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor shows while RaiseExportLabelEvent runs.
        mPrintForm.RaiseExportLabelEvent()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmiSend_Click(sender As Object, e As EventArgs) Handles tsmiSend.Click
        Me.Cursor = Cursors.WaitCursor
        ' Unlike export, the send event is given the current label type.
        mPrintForm.RaiseSendLabelEvent(mPrintForm.LabelType)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbCoefWhole_Scroll(sender As Object, e As EventArgs) Handles tbCoefWhole.Scroll
        ' Uses the same formula as tbCoef_Scroll, so either slider sets tmpCoef and the label
        ' identically.
        lblCoef.Text = (tbCoefWhole.Value + (tbCoef.Value / 100)).ToString()
        tmpCoef = tbCoefWhole.Value + (tbCoef.Value / 100)
        DrawItemText(myTempItem)
    End Sub
End Class
