' Edits the body items of a print form label: it localizes its controls, fits the label into a
' workspace panel, and keeps the property fields in step with items the user selects and drags. On
' load, SetEnviroment applies the UI texts, derives the pixel scale myCoef from the label's
' orientation, fills the name, description, height and label number, draws the items and enables
' editing by permission. Item events raised by mPrintForm convert between panel pixels and label
' units through myCoef and mZoom: selecting fills the fields, moving updates them live, mouse-up
' snaps the item to the typed coordinates, and release clears them. The functions return 0 on
' success, or -1 after clearing mOk and writing an error log entry.
Partial Public Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every caption and combo list from the MUI text table by fixed id. Both combos are
    ''' cleared before filling, so calling this again does not duplicate their entries.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            tsBtnAdd.Text = EpCom.MUI.UiText(1373)
            tsBtnAddPluS.Text = EpCom.MUI.UiText(1374)
            tsBtnAddPluSName.Text = EpCom.MUI.UiText(1375)
            tsBtnAddPluSDesc1.Text = EpCom.MUI.UiText(1376)
            tsBtnAddPluSDesc2.Text = EpCom.MUI.UiText(1377)
            tsBtnAddPluSDesc3.Text = EpCom.MUI.UiText(1378)
            tsBtnAddPluSDesc4.Text = EpCom.MUI.UiText(1379)
            tsBtnAddPluSDesc5.Text = EpCom.MUI.UiText(1380)
            tsBtnAddPluSDesc6.Text = EpCom.MUI.UiText(1381)
            tsBtnAddPluSDesc7.Text = EpCom.MUI.UiText(1382)
            tsBtnAddPluSDesc8.Text = EpCom.MUI.UiText(1383)
            tsBtnAddPluSDesc9.Text = EpCom.MUI.UiText(1384)
            tsBtnAddWeight.Text = EpCom.MUI.UiText(1385)
            tsBtnAddTare.Text = EpCom.MUI.UiText(1386)
            tsBtnAddDate.Text = EpCom.MUI.UiText(1387)
            tsBtnAddDatePacking.Text = EpCom.MUI.UiText(1388)
            tsBtnAddDateBestBefore.Text = EpCom.MUI.UiText(1389)
            tsBtnAddDateExpiry.Text = EpCom.MUI.UiText(1390)
            tsBtnAddUnitPrice.Text = EpCom.MUI.UiText(1391)
            tsBtnAddTotal.Text = EpCom.MUI.UiText(1392)
            tsBtnAddTotalWeight.Text = EpCom.MUI.UiText(1393)
            tsBtnAddTotalOperations.Text = EpCom.MUI.UiText(1394)
            tsBtnAddTotalPrice.Text = EpCom.MUI.UiText(1395)
            tsBtnAddFreeText.Text = EpCom.MUI.UiText(1396)
            tsBtnAddFreeText1.Text = EpCom.MUI.UiText(1397)
            tsBtnAddFreeText2.Text = EpCom.MUI.UiText(1398)
            tsBtnAddFreeText3.Text = EpCom.MUI.UiText(1399)
            tsBtnAddFreeText4.Text = EpCom.MUI.UiText(1400)
            tsBtnAddFreeText5.Text = EpCom.MUI.UiText(1401)
            tsBtnAddFreeText6.Text = EpCom.MUI.UiText(1402)
            tsBtnAddFreeText7.Text = EpCom.MUI.UiText(1403)
            tsBtnAddFreeText8.Text = EpCom.MUI.UiText(1404)
            tsBtnAddFreeText9.Text = EpCom.MUI.UiText(1405)
            tsBtnAddFreeText10.Text = EpCom.MUI.UiText(1406)
            tsBtnAddBatchNumber.Text = EpCom.MUI.UiText(1407)
            tsBtnAddBarcode.Text = EpCom.MUI.UiText(1408)
            tsBtnDelete.Text = EpCom.MUI.UiText(1409)
            tsBtnSave.Text = EpCom.MUI.UiText(1410)
            tsBtnSend.Text = EpCom.MUI.UiText(1411)
            lblLabelNumber.Text = EpCom.MUI.UiText(1412)
            lblLabelType.Text = EpCom.MUI.UiText(1413)
            lblLabelItem.Text = EpCom.MUI.UiText(1414)
            lblItemDescription.Text = EpCom.MUI.UiText(1415)
            lblCoorX.Text = EpCom.MUI.UiText(1416)
            lblCoorY.Text = EpCom.MUI.UiText(1417)
            lblItemFont.Text = EpCom.MUI.UiText(1418)
            lblItemWidth.Text = EpCom.MUI.UiText(1419)
            lblItemHeight.Text = EpCom.MUI.UiText(1420)
            lblItemAlignment.Text = EpCom.MUI.UiText(1421)
            lblItemText.Text = EpCom.MUI.UiText(1422)
            btnCancel.Text = EpCom.MUI.UiText(1423)
            cboItemType.Items.Clear()
            cboItemType.Items.Add(EpCom.MUI.UiText(1424))
            cboItemType.Items.Add(EpCom.MUI.UiText(1425))
            cboFontSize.Items.Clear()
            ' The blank first entry sits at index 0, which ReleaseItem selects to mean no size.
            ' Real sizes therefore sit one index higher, which is why BodyItemSelected uses
            ' ItemSize + 1.
            cboFontSize.Items.Add(" ")
            cboFontSize.Items.Add(EpCom.MUI.UiText(1426))
            cboFontSize.Items.Add(EpCom.MUI.UiText(1427))
            cboFontSize.Items.Add(EpCom.MUI.UiText(1428))
            cboFontSize.Items.Add(EpCom.MUI.UiText(1429))
            lblLabelHeight.Text = EpCom.MUI.UiText(1448)
            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmPrintBodyItems.vb", "ApplyMUITexts",
                            My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Closes the form without storing the edited values.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs from Load and must finish before any item event handler, since those divide by myCoef.
    ''' </summary>
    Private Function SetEnviroment() As Long
        Try
            ApplyMUITexts()
            With mPrintForm
                ' Compares the label's two sides to choose which panel dimension the scale is
                ' fitted to.
                If .ItemHeight > .ItemWidth Then
                    itemOrientation = eOrientation.orientationPortrait
                ElseIf .ItemWidth > .ItemHeight Then
                    itemOrientation = eOrientation.orientationLandscape
                ElseIf .ItemWidth = .ItemHeight Then
                    itemOrientation = eOrientation.orientationEqual
                End If


                txtPrintFormName.Text = .Name
                txtPrintFormDescription.Text = .Description
                txtLabelHeight.Text = .ItemHeight.ToString
            End With

            ' myCoef is pixels per label unit, fitting the governing side into the panel minus a
            ' 100 pixel margin. Example: a portrait label 60 high in a 700 pixel panel gives (700
            ' - 100) / 60 = 10. A square label uses the smaller panel side so it fits both ways.
            Select Case itemOrientation
                Case eOrientation.orientationPortrait
                    myCoef = ((panelWorkSpace.Height) - 100) / mPrintForm.ItemHeight
                Case eOrientation.orientationLandscape
                    myCoef = ((panelWorkSpace.Width) - 100) / mPrintForm.ItemWidth
                Case eOrientation.orientationEqual
                    If panelWorkSpace.Width > panelWorkSpace.Height Then
                        myCoef = ((panelWorkSpace.Height) - 100) / mPrintForm.ItemHeight
                    Else
                        myCoef = ((panelWorkSpace.Width) - 100) / mPrintForm.ItemWidth
                    End If
            End Select
            ' The zoomed label may not fit. If it overflows, myCoef shrinks so the zoomed side
            ' equals the panel size minus 100. Example: myCoef 10, ItemWidth 80 and mZoom 1.5 give
            ' 1200 pixels; with a 900 pixel panel the factor is 800 / 1200, so myCoef becomes
            ' about 6.67. The height check uses the height after any width adjustment.
            Dim myWidth As Long = CLng(myCoef * mPrintForm.ItemWidth * mZoom)
            Dim myHeight As Long = CLng(myCoef * mPrintForm.ItemHeight * mZoom)
            If myWidth > panelWorkSpace.Width Then
                Dim myPanelWidth As Long = panelWorkSpace.Width - 100
                Dim myFactor As Double = (myPanelWidth) / myWidth
                myCoef *= myFactor
            End If
            myHeight = CLng(myCoef * mPrintForm.ItemHeight * mZoom)
            If myHeight > panelWorkSpace.Height Then
                Dim myPanelHeight As Long = panelWorkSpace.Height - 100
                Dim myFactor As Double = (myPanelHeight) / myHeight
                myCoef *= myFactor
            End If

            ' Picks the combo's entry for LabelNumber; a number the list lacks is only shown.
            cboLabelNumber.Text = mPrintForm.LabelNumber.ToString
            ' Items are displayed only after the scale has been fitted above.
            DisplayPrintFormBodyItems(True)

            ' Editing is open when the print form allows deletion or the role name is exactly
            ' "administrator". Otherwise the item menu and property box are hidden and the item
            ' panel is disabled.
            If mPrintForm.AllowDelete Or AppUser.Role.Name = "administrator" Then
                panelPrintFormItem.Enabled = True
                PanelPrintFormItemsMenu.Visible = True
                gbPrintFormItemProperties.Visible = True
            Else
                panelPrintFormItem.Enabled = False
                PanelPrintFormItemsMenu.Visible = False
                gbPrintFormItemProperties.Visible = False
            End If
            ' Runs after ApplyMUITexts because it overwrites the free text captions set there.
            UpdateMenuTexts()
            SetEnviroment = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("FileName.vb", "SetEnviroment",
                My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Shows each stored free text in its button caption, so Text3 holding "Lot" gives "Text 3
    ''' [Lot]". An empty text gives "Text 3 []".
    ''' </summary>
    Function UpdateMenuTexts() As Long
        Try
            tsBtnAddFreeText1.Text = "Text 1 [" & mPrintForm.Text1 & "]"
            tsBtnAddFreeText2.Text = "Text 2 [" & mPrintForm.Text2 & "]"
            tsBtnAddFreeText3.Text = "Text 3 [" & mPrintForm.Text3 & "]"
            tsBtnAddFreeText4.Text = "Text 4 [" & mPrintForm.Text4 & "]"
            tsBtnAddFreeText5.Text = "Text 5 [" & mPrintForm.Text5 & "]"
            tsBtnAddFreeText6.Text = "Text 6 [" & mPrintForm.Text6 & "]"
            tsBtnAddFreeText7.Text = "Text 7 [" & mPrintForm.Text7 & "]"
            tsBtnAddFreeText8.Text = "Text 8 [" & mPrintForm.Text8 & "]"
            tsBtnAddFreeText9.Text = "Text 9 [" & mPrintForm.Text9 & "]"
            tsBtnAddFreeText10.Text = "Text 10 [" & mPrintForm.Text10 & "]"
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("FileName.vb", "UpdateMenuTexts",
                            My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ' Sets 0 when the Catch did not already give -1.
            If UpdateMenuTexts <> -1 Then UpdateMenuTexts = 0
        End Try
    End Function

    Private Sub frmPrintFormItems_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SetEnviroment()
    End Sub

    ''' <summary>
    ''' On mouse-up the item snaps to the coordinates in the text boxes, dropping any sub-unit
    ''' offset left by dragging. The x value is the anchor point: left edge, centre or right edge by
    ''' alignment, so Left is moved back by half or all of the width. Example: x 20, myCoef 10,
    ''' mZoom 1, width 50, Middle: Left = Int(200 - 25) = 175, and ItemxPos = Round((175 + 25) / 10)
    ''' = 20.
    ''' </summary>
    Private Sub mPrintForm_BodyItemMouseUp(Item As FormularItem) Handles mPrintForm.BodyItemMouseUp
        Select Case Item.ItemAlignment
            Case FormularItem.eItemAlignment.Middle
                Item.Left = Int(CInt(txtItemxPos.Text) * myCoef * mZoom - Item.Width / 2)
                Item.ItemxPos = Math.Round((Item.Left + Item.Width / 2) / myCoef / mZoom)
            Case FormularItem.eItemAlignment.Right
                Item.Left = Int(CInt(txtItemxPos.Text) * myCoef * mZoom - Item.Width)
                Item.ItemxPos = Math.Round((Item.Left + Item.Width) / myCoef / mZoom)
            Case Else
                Item.Left = Int(CInt(txtItemxPos.Text) * myCoef * mZoom)
                Item.ItemxPos = Math.Round((Item.Left / myCoef / mZoom))
        End Select
        ' The y value is the top edge for every alignment.
        Item.Top = Int(CInt(txtItemyPos.Text) * myCoef * mZoom)
        Item.ItemyPos = Math.Round((Item.Top / myCoef / mZoom))
    End Sub

    ''' <summary>
    ''' While dragging, the pixel position is turned back into label units and shown live. Left
    ''' rounds but Middle and Right truncate with Int. Example: Left 175, width 50, myCoef 10, mZoom
    ''' 1, Middle gives Int(17.5 + 2.5) = 20. An alignment outside these three leaves the x values
    ''' unchanged.
    ''' </summary>
    Private Sub mPrintForm_BodyItemMoving(Item As FormularItem) Handles mPrintForm.BodyItemMoving
        Select Case Item.ItemAlignment
            Case FormularItem.eItemAlignment.Left
                Item.ItemxPos = Math.Round((Item.Left / myCoef / mZoom))
                txtItemxPos.Text = Math.Round(Item.Left / myCoef / mZoom).ToString
            Case FormularItem.eItemAlignment.Middle
                Item.ItemxPos = Int((Item.Left / myCoef / mZoom) + (Item.Width / 2 / myCoef / mZoom))
                txtItemxPos.Text = Int((Item.Left / myCoef / mZoom) + (Item.Width / 2 / myCoef / mZoom)).ToString
            Case FormularItem.eItemAlignment.Right
                Item.ItemxPos = Int((Item.Left / myCoef / mZoom) + (Item.Width / myCoef / mZoom))
                txtItemxPos.Text = Int((Item.Left / myCoef / mZoom) + (Item.Width / myCoef / mZoom)).ToString
        End Select

        ' y uses Math.Round for every alignment, matching the conversion in BodyItemSelected.
        txtItemyPos.Text = Math.Round(Item.Top / myCoef / mZoom).ToString
        Item.ItemyPos = Math.Round((Item.Top / myCoef / mZoom))
    End Sub

    ''' <summary>
    ''' Clears the property fields and drops myTempItem. ReleasingObject is True only while the
    ''' fields are being reset. Index 0 must exist in cboItems and cboFontSize; for cboFontSize it
    ''' is the blank entry added by ApplyMUITexts.
    ''' </summary>
    Private Function ReleaseItem() As Long
        Try
            tsBtnDelete.Enabled = False
            ReleasingObject = True
            With myTempItem
                txtItemName.Text = ""
                txtItemxPos.Text = ""
                txtItemyPos.Text = ""
                nudItemSize.Value = 0
                txtItemWidth.Text = ""
                txtItemHeight.Text = ""
                txtItemText.Text = ""
                cboItems.SelectedIndex = 0
                cboFontSize.SelectedIndex = 0
            End With
            myTempItem = Nothing
            ReleasingObject = False
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("FileName.vb", "ReleaseItem",
                            My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If ReleaseItem <> -1 Then ReleaseItem = 0
        End Try
    End Function

    Private Sub mPrintForm_BodyItemReleased(Item As FormularItem) Handles mPrintForm.BodyItemReleased
        ' Keeps the released item only until ReleaseItem sets myTempItem to Nothing.
        myTempItem = Item
        ReleaseItem()
        ' Coordinates stay read-only until the next selection, so mouse-up has no typed values
        ' from a released item.
        txtItemxPos.ReadOnly = True
        txtItemyPos.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Fills the fields from the selected item, turning pixels into label units with the same rules
    ''' as BodyItemMoving. Width and height are truncated, so 95 pixels at myCoef 10 show as 9.
    ''' </summary>
    Private Sub mPrintForm_BodyItemSelected(Item As FormularItem) Handles mPrintForm.BodyItemSelected
        myTempItem = Item
        With myTempItem

            txtItemName.Text = .ItemName
            Select Case Item.ItemAlignment
                Case FormularItem.eItemAlignment.Left
                    txtItemxPos.Text = Math.Round(Item.Left / myCoef / mZoom).ToString
                Case FormularItem.eItemAlignment.Middle
                    txtItemxPos.Text = Int(Item.Left / myCoef / mZoom + (Item.Width / 2 / myCoef / mZoom)).ToString
                Case FormularItem.eItemAlignment.Right
                    txtItemxPos.Text = Int(Item.Left / myCoef / mZoom + (Item.Width / myCoef / mZoom)).ToString
            End Select

            txtItemyPos.Text = Math.Round(.Top / myCoef / mZoom).ToString
            nudItemSize.Value = .ItemSize
            txtItemWidth.Text = Int(.Width / myCoef / mZoom)
            txtItemHeight.Text = Int(.Height / myCoef / mZoom)
            ' The alignment combo index is the enum value itself, and the item combo index comes
            ' from the item's Tag.
            cboItemAlignment.SelectedIndex = .ItemAlignment
            txtItemText.Text = .ItemText
            cboItems.SelectedIndex = .Tag()
            ' A size of 4 leaves the font combo as it was. Other sizes select size + 1 because of
            ' the blank entry at index 0, so size 2 selects index 3.
            If .ItemSize <> 4 Then
                cboFontSize.SelectedIndex = .ItemSize + 1
            End If
        End With
        ' Selection enables deletion and typing coordinates, which mouse-up then applies to the
        ' item.
        tsBtnDelete.Enabled = True
        txtItemxPos.ReadOnly = False
        txtItemyPos.ReadOnly = False
    End Sub

    Private Sub txtItemWidth_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemWidth.KeyPress
        ' Accepts only the digits 0 to 9 (codes 48 to 57) and backspace (code 8). Setting Handled
        ' to True drops any other key typed.
        If (Asc(e.KeyChar()) >= 48 And Asc(e.KeyChar()) <= 57) Or Asc(e.KeyChar()) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtItemHeight_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemHeight.KeyPress
        ' Same digit and backspace filter as the width box.
        If (Asc(e.KeyChar()) >= 48 And Asc(e.KeyChar()) <= 57) Or Asc(e.KeyChar()) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

End Class
