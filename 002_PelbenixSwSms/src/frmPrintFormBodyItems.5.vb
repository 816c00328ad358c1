' Renders print-form body items as bitmaps for the designer canvas and handles the editor controls
' that change those items. DrawItemText picks a glyph strip for the item's font size and sets the
' item's Width and Height from myCoef and mZoom. It then places each character's glyph from
' GetBitmap side by side, scales the row to the item height and stores it in item.Image. The event
' handlers update myTempItem or mPrintForm and then call DisplayPrintFormBodyItems to redraw. The
' AddingItem, EditingItem and ReleasingObject flags keep handlers from reacting while items are
' being created or changed in code.
Imports Pelbenix.Sw.Sms.EpCom
Imports System.Data.OleDb

Partial Public Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    'Draw item text to the ucCanvas
    '***************************************************************************
    Private Function DrawItemText(ByVal item As FormularItem) As Long
        ' Returns 0 on success and -1 when an exception is logged, with mOk cleared. The glyph
        ' strip in bmp_lines is used only for its height, or for its width in the barcode case,
        ' and is disposed in Finally.
        Dim i As Integer
        Dim c As Char
        Dim bmp As Bitmap
        Dim bmp_lines As Bitmap
        Dim bmp_text As Bitmap
        Dim btxt As String = ""
        Dim gbitmap As Bitmap
        Dim graphicFromTextImage As Graphics
        Dim xLenTotal As Integer = 0
        Dim xLen As Integer
        Dim ScaleFactor As Double
        Dim ResizeWidth As Integer
        Dim ResizeHeight As Integer
        Dim LastChar As String
        Try
            '
            'get last character of item type
            LastChar = Strings.Right(item.ItemType, 1)
            '
            Select Case item.ItemSize
                Case FormularItem.eFontSize._12x16                                  'Size=0
                    ' xLen is the horizontal step in pixels between glyphs in the composed bitmap.
                    ' xLenTotal adds 10% slack. Example: "ABC" gives 3 * 45 * 1.1 = 148.5, stored
                    ' as 148 in the Integer, while the glyphs occupy only 0 to 135.
                    xLen = 45
                    bmp_lines = New Bitmap(My.Resources.char_A_N)
                    btxt = item.ItemText
                    xLenTotal = btxt.Length() * xLen * 1.1
                    '
                    If LastChar = "0" Or
                        LastChar = "1" Or
                        LastChar = "2" Or
                        LastChar = "3" Or
                        LastChar = "4" Or
                        LastChar = "5" Or
                        LastChar = "6" Or
                        LastChar = "7" Or
                        LastChar = "8" Or
                        LastChar = "9" Then
                        ' Free-text items are sized to their actual text, and other items to their
                        ' MaxChars capacity. Example with MaxChars 25: Width = myCoef * 46 *
                        ' mZoom, whatever text is shown.
                        item.Width = (myCoef * (item.ItemText.Length() * 1.84) * mZoom)
                    Else
                        item.Width = (myCoef * (item.MaxChars * 1.84) * mZoom)
                    End If
                    ' Heights are in design units of 3 for the 16-pixel-high sizes and 5.5 for the
                    ' 24-pixel-high sizes, scaled by myCoef and mZoom like the widths.
                    item.Height = (myCoef * 3 * mZoom)
                    '
                Case FormularItem.eFontSize._48x16                                  'Size=2
                    ' For double-width sizes the drawn text is capped at its first 12 characters.
                    ' A string of exactly 12 characters passes unchanged because only lengths
                    ' above 11 are cut to 12.
                    xLen = 100                  'it was 103.182, but to be easier to see on screeen, increasing it 4 times
                    If item.ItemText.Length > 11 Then
                        'We are using the [11] for the position so if the text is longer than 11, take it off
                        btxt = Strings.Left(item.ItemText, 12)
                    Else
                        btxt = item.ItemText
                    End If
                    bmp_lines = New Bitmap(My.Resources.char_A_DW)
                    xLenTotal = btxt.Length() * xLen * 1.1
                    '
                    If LastChar = "0" Or
                        LastChar = "1" Or
                        LastChar = "2" Or
                        LastChar = "3" Or
                        LastChar = "4" Or
                        LastChar = "5" Or
                        LastChar = "6" Or
                        LastChar = "7" Or
                        LastChar = "8" Or
                        LastChar = "9" Then
                        ' We are using the [11] for the position so if the text is longer than 11, take it off
                        If item.ItemText.Length > 11 Then item.ItemText = Strings.Left(item.ItemText, 12)
                        ' For double-width free text, ItemText itself is shortened to 12
                        ' characters, so the stored item loses the extra characters, not just the
                        ' picture. Non-free-text items always get the full 12-character width of
                        ' 49.8 units.
                        item.Width = (myCoef * (item.ItemText.Length() * 4.15) * mZoom)
                    Else
                        item.Width = (myCoef * (12 * 4.15) * mZoom)
                    End If
                    item.Height = (myCoef * 3 * mZoom)
                    '
                Case FormularItem.eFontSize._16x24                                  'Size=1
                    xLen = 42
                    bmp_lines = New Bitmap(My.Resources.char_A_DH)
                    btxt = item.ItemText()
                    xLenTotal = btxt.Length() * xLen * 1.1
                    '
                    If LastChar = "0" Or
                        LastChar = "1" Or
                        LastChar = "2" Or
                        LastChar = "3" Or
                        LastChar = "4" Or
                        LastChar = "5" Or
                        LastChar = "6" Or
                        LastChar = "7" Or
                        LastChar = "8" Or
                        LastChar = "9" Then
                        item.Width = (myCoef * (item.ItemText.Length() * 1.84) * mZoom)
                    Else
                        item.Width = (myCoef * (item.MaxChars * 1.84) * mZoom)
                    End If
                    ' The 16x24 size shares the 1.84 per-character width factor of 12x16 and
                    ' differs only in the taller 5.5-unit height.
                    item.Height = (myCoef * 5.5 * mZoom)
                    '
                Case FormularItem.eFontSize._48x24                                  'Size=3
                    xLen = 110
                    If item.ItemText.Length > 11 Then
                        'We are using the [11] for the position so if the text is longer than 11, take it off
                        btxt = Strings.Left(item.ItemText, 12)
                    Else
                        btxt = item.ItemText
                    End If
                    bmp_lines = New Bitmap(My.Resources.char_A_DWH)
                    xLenTotal = btxt.Length() * xLen * 1.1
                    '
                    If LastChar = "0" Or
                        LastChar = "1" Or
                        LastChar = "2" Or
                        LastChar = "3" Or
                        LastChar = "4" Or
                        LastChar = "5" Or
                        LastChar = "6" Or
                        LastChar = "7" Or
                        LastChar = "8" Or
                        LastChar = "9" Then
                        ' We are using the [11] for the position so if the text is longer than 11, take it off
                        If item.ItemText.Length > 11 Then item.ItemText = Strings.Left(item.ItemText, 12)
                        ' Same shortening and width rules as the 48x16 case, with a 110-pixel
                        ' glyph step and the taller height.
                        item.Width = (myCoef * (item.ItemText.Length() * 4.15) * mZoom)
                    Else
                        item.Width = (myCoef * (12 * 4.15) * mZoom)
                    End If
                    item.Height = (myCoef * 5.5 * mZoom)
                    '
                Case FormularItem.eFontSize._Barcode
                    ' A barcode is drawn as one fixed image. Its item size is always 25 by 11
                    ' design units, and the composed bitmap is exactly as wide as the barcode
                    ' resource.
                    bmp_lines = New Bitmap(My.Resources.Barcode)
                    btxt = item.ItemText
                    item.Width = (myCoef * 25 * mZoom)
                    item.Height = (myCoef * 11 * mZoom)
                    xLenTotal = bmp_lines.Width
                ' Any other size leaves xLenTotal at 0 and bmp_lines at Nothing, so nothing is
                ' drawn and item.Image is left as it was.
                Case Else
            End Select

            ' A zero total width means empty text for character sizes. Skipping this block avoids
            ' creating a zero-width Bitmap, which would throw.
            If xLenTotal <> 0 Then
                'cP is the x index used in the gbitmap, to draw each character one after another
                Dim cP As Integer = 0
                gbitmap = New Bitmap(xLenTotal, bmp_lines.Height)
                graphicFromTextImage = Graphics.FromImage(gbitmap)
                '
                For Each c In btxt
                    ' Each glyph is copied from x = 0 with width xLen, so any part of a glyph
                    ' bitmap beyond xLen is clipped off.
                    bmp = GetBitmap(c, item.ItemSize)
                    If item.ItemSize <> FormularItem.eFontSize._Barcode Then
                        Dim rr As New Rectangle(0, 0, xLen, bmp.Height)
                        ' ScaleFactor is recomputed for every character but uses the item height
                        ' over the glyph height. Example: Height 30 against a 60-pixel glyph gives
                        ' 0.5, halving the whole row while keeping its aspect ratio.
                        graphicFromTextImage.DrawImage(bmp, cP, 0, rr, GraphicsUnit.Pixel)
                        'fill next shift
                        cP = cP + xLen
                        '
                        ScaleFactor = item.Height() / bmp.Height
                    Else
                        ' For a barcode only the first character's bitmap is drawn, and then the
                        ' loop ends. The scale comes from the composed bitmap's height because
                        ' that is the barcode resource height.
                        Dim rr As New Rectangle(0, 0, bmp.Width, bmp.Height)
                        graphicFromTextImage.DrawImage(bmp, cP, 0, rr, GraphicsUnit.Pixel)
                        ScaleFactor = item.Height() / gbitmap.Height
                        Exit For
                    End If
                Next
                ' Multiplying both sides by the same factor keeps the aspect ratio. The width
                ' follows from the height instead of item.Width.
                ResizeWidth = gbitmap.Width() * ScaleFactor
                ResizeHeight = gbitmap.Height() * ScaleFactor
                bmp_text = New Bitmap(ResizeWidth, ResizeHeight)
                ' The Graphics for the unscaled bitmap must be released before a new one is
                ' created for the scaled target.
                graphicFromTextImage.Dispose()
                graphicFromTextImage = Graphics.FromImage(bmp_text)
                ' The destination rectangle is one pixel larger than bmp_text in each direction,
                ' so the scaled image reaches past the right and bottom edges.
                graphicFromTextImage.DrawImage(gbitmap, 0, 0, bmp_text.Width + 1, bmp_text.Height + 1)
                graphicFromTextImage.Dispose()
                gbitmap.Dispose()
                'save image to the item
                item.Image = bmp_text
            End If
        Catch ex As Exception
            Dim myException As Exception = ex
            With myException
                mOk = False
                ' The error is logged with the machine name, the current user, and the exception's
                ' source and message.
                iLog.SaveErrLog("FileName.vb", "DrawItemText", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message, Nothing)
            End With
            Return -1
        Finally
            ' Finally runs on both paths. It sets the result to 0 unless it already holds -1, and
            ' frees the glyph strip.
            If DrawItemText <> -1 Then DrawItemText = 0
            If bmp_lines IsNot Nothing Then bmp_lines.Dispose()
        End Try
    End Function
    '
    Private Sub cboItemType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboItemType.SelectedIndexChanged
        ' The label type "V" or "T" becomes the prefix of every new item's ItemType in the add
        ' handlers below. The toolbar buttons for fields that don't belong to that label kind are
        ' disabled.
        Select Case cboItemType.SelectedIndex
            Case FormularItem.eItemType.Single
                mPrintForm.LabelType = "V"
                tsBtnAddTotalWeight.Enabled = False
                tsBtnAddTotalOperations.Enabled = False
                tsBtnAddTotalPrice.Enabled = True
                tsBtnAddTotalText.Enabled = False
                tsBtnAddWeight.Enabled = True
                tsBtnAddTare.Enabled = True
            Case FormularItem.eItemType.Total
                mPrintForm.LabelType = "T"
                tsBtnAddTotalWeight.Enabled = True
                tsBtnAddTotalOperations.Enabled = True
                tsBtnAddTotalPrice.Enabled = False
                tsBtnAddTotalText.Enabled = True
                tsBtnAddWeight.Enabled = False
                tsBtnAddTare.Enabled = False
        End Select
        '
        tsBtnAddPluSName.Enabled = True
        tsBtnAddPluSDesc1.Enabled = True
        tsBtnAddPluSDesc2.Enabled = True
        tsBtnAddPluSDesc3.Enabled = True
        tsBtnAddPluSDesc4.Enabled = True
        tsBtnAddPluSDesc5.Enabled = True
        tsBtnAddPluSDesc6.Enabled = True
        tsBtnAddPluSDesc7.Enabled = True
        tsBtnAddPluSDesc8.Enabled = True
        tsBtnAddPluSDesc9.Enabled = True
        tsBtnAddUnitPrice.Enabled = True
        tsBtnAddBarcode.Enabled = True
        tsBtnAddDatePacking.Enabled = True
        tsBtnAddDateExpiry.Enabled = True
        tsBtnAddDateBestBefore.Enabled = True
        tsBtnAddBatchNumber.Enabled = True
        tsBtnAddFreeText1.Enabled = True
        tsBtnAddFreeText2.Enabled = True
        tsBtnAddFreeText3.Enabled = True
        tsBtnAddFreeText4.Enabled = True
        tsBtnAddFreeText5.Enabled = True
        tsBtnAddFreeText6.Enabled = True
        tsBtnAddFreeText7.Enabled = True
        tsBtnAddFreeText8.Enabled = True
        tsBtnAddFreeText9.Enabled = True
        tsBtnAddFreeText10.Enabled = True
        '
        panelPrintFormItem.Visible = False
        DisplayPrintFormBodyItems(True)
        panelPrintFormItem.Visible = True
    End Sub
    '
    Private Sub nudItemSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudItemSize.ValueChanged
        ' Only an existing, selected item reacts. While an item is being added, its programmatic
        ' setup must not trigger a redraw.
        If myTempItem.Selected And Not myTempItem.AddingItem Then
            myTempItem.ItemSize = nudItemSize.Value
            DisplayPrintFormBodyItems(False)
        End If
    End Sub
    '
    '
    '
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        mPrintForm.Body.SaveItems(mPrintForm.Id)
    End Sub
    '
    '
    '
    Private Sub cboItemAlignment_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboItemAlignment.SelectedIndexChanged
        ' Same guard as the size control: the alignment index is written to the item only for a
        ' selected item that isn't mid-creation.
        If myTempItem.Selected And Not myTempItem.AddingItem Then
            myTempItem.ItemAlignment = cboItemAlignment.SelectedIndex()
            DisplayPrintFormBodyItems(False)
        End If
    End Sub
    '
    '
    '
    Private Sub cboItems_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboItems.SelectedIndexChanged
        ' The first two characters of the combo text are the key into mPrintForm.Body. On Error
        ' Resume Next silently ignores a failed lookup, such as a key that doesn't exist.
        On Error Resume Next
        If myTempItem.AddingItem Then
            Exit Sub
        End If
        mPrintForm.Body.Item(Strings.Left(cboItems.Text, 2)).SelectItem()
    End Sub
    '
    '
    '
    Private Sub btnRemovePrintFormItem_Click(sender As System.Object, e As System.EventArgs) Handles btnRemovePrintFormItem.Click
    End Sub
    '
    'process the text change, means that there is a change in the Body
    '
    Private Sub txtItemText_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemText.TextChanged
        ' ReleasingObject and AddingItem suppress this handler when the text box is filled in
        ' code. EditingItem is raised for the whole update and lowered at the end.
        If Not ReleasingObject And Not myTempItem.AddingItem Then
            myTempItem.EditingItem = True
            'Update global text
            Select Case Strings.Right(myTempItem.ItemType, 1)
                ' The type's last digit chooses which of the ten shared free-text values on
                ' mPrintForm gets the new text. Example: type "V3" updates Text4.
                Case "0"
                    mPrintForm.Text1 = txtItemText.Text
                Case "1"
                    mPrintForm.Text2 = txtItemText.Text
                Case "2"
                    mPrintForm.Text3 = txtItemText.Text
                Case "3"
                    mPrintForm.Text4 = txtItemText.Text
                Case "4"
                    mPrintForm.Text5 = txtItemText.Text
                Case "5"
                    mPrintForm.Text6 = txtItemText.Text
                Case "6"
                    mPrintForm.Text7 = txtItemText.Text
                Case "7"
                    mPrintForm.Text8 = txtItemText.Text
                Case "8"
                    mPrintForm.Text9 = txtItemText.Text
                Case "9"
                    mPrintForm.Text10 = txtItemText.Text
            End Select
            myTempItem.ItemText = txtItemText.Text
            DisplayPrintFormBodyItems(False)
            ' The text boxes show sizes in design units by dividing out myCoef and mZoom, and Int
            ' truncates. Example: Width = myCoef * 46 * mZoom shows 46.
            txtItemWidth.Text = Int(myTempItem.Width() / myCoef / mZoom)
            txtItemHeight.Text = Int(myTempItem.Height() / myCoef / mZoom)
            myTempItem.EditingItem = False
            '
            'update the menustrip menuitems text
            Call UpdateMenuTexts()
        End If
    End Sub
    '
    '
    '
    Private Sub txtItemName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtItemName.TextChanged
        'Skip if we are releasing the object
        If Not ReleasingObject And Not myTempItem.AddingItem Then
            'Object name
            myTempItem.ItemName = txtItemName.Text
            ' Renaming redraws the body, so the new name appears wherever the display uses it.
            DisplayPrintFormBodyItems(False)
        End If
    End Sub
    '
    Private Sub txtItemWidth_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemWidth.KeyUp
    End Sub
    '
    Private Sub txtItemHeight_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtItemHeight.KeyUp
    End Sub
    '
    '
    '
    Private Sub btnZoomOut_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomOut.Click
        ' Every width and height formula multiplies by mZoom, so changing it by 0.1 and redrawing
        ' rescales all items. This handler increases it.
        mZoom = mZoom + 0.1
        DisplayPrintFormBodyItems(False)
    End Sub
    '
    '
    '
    Private Sub btnZoomIn_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomIn.Click
        ' This handler lowers mZoom by 0.1 and redraws.
        mZoom = mZoom - 0.1
        DisplayPrintFormBodyItems(False)
    End Sub
    '
    '
    '
    Private Sub cboFontSize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFontSize.SelectedIndexChanged
        'Size
        If myTempItem.Selected And Not myTempItem.AddingItem Then
            ' Index 0 in the combo is not a size. Entries 1 to 4 map to ItemSize 0 to 3 by
            ' subtracting one.
            If cboFontSize.SelectedIndex = 0 Then
                Exit Sub
            End If
            myTempItem.EditingItem = True
            myTempItem.ItemSize = cboFontSize.SelectedIndex - 1
            Select Case cboFontSize.SelectedIndex - 1
                Case 0
                    ' These widths use 1.8 per character and a fixed 11 characters for double
                    ' width. The factors in DrawItemText differ: 1.84, and 12 characters at 4.15.
                    myTempItem.Width = (myCoef * (myTempItem.MaxChars * 1.8) * mZoom)
                    myTempItem.Height = (myCoef * 3 * mZoom)
                Case 1
                    myTempItem.Width = (myCoef * (11 * 4.1) * mZoom)
                    myTempItem.Height = (myCoef * 3 * mZoom)
                Case 2
                    myTempItem.Width = (myCoef * (myTempItem.MaxChars * 1.8) * mZoom)
                    myTempItem.Height = (myCoef * 5.5 * mZoom)
                ' Size 3 sets no dimensions here, so the item keeps its previous Width and Height.
                Case 3
            End Select
            DisplayPrintFormBodyItems(False)
            myTempItem.EditingItem = False
        End If
    End Sub

    Private Sub tsBtnAddPluSName_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSName.Click
        ' The new item starts hidden with AddingItem set, so the change handlers ignore it during
        ' setup. It is shown and selected only after it is in Body and has been drawn.
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        aItem.ItemName = EpCom.MUI.UiText(1375)
        aItem.ItemxPos = 4
        ' The vertical position comes from FreeXPosition, converted to Long.
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        ' With MaxChars 25 at size 0 the start width is myCoef * 45 * mZoom and the height is
        ' myCoef * 3 * mZoom.
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        ' The sample text is the trimmed UI caption passed through ConvertToScaleChars. It is the
        ' same caption used for ItemName.
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1375)))
        ' Suffix "A" marks the PLU name field. With LabelType "V" the item type becomes "VA".
        aItem.ItemType = mPrintForm.LabelType & "A"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        ' Clearing AddingItem before SelectItem lets the editor controls react normally to the
        ' newly selected item.
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc1_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc1.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 1 uses caption 1376 and suffix "B"; the rest of the setup matches the PLU
        ' name button.
        aItem.ItemName = EpCom.MUI.UiText(1376)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1376)))
        ' A letter suffix means DrawItemText sizes this item by MaxChars rather than by its text
        ' length.
        aItem.ItemType = mPrintForm.LabelType & "B"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw  
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc2_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc2.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 2 uses caption 1377 and suffix "C".
        aItem.ItemName = EpCom.MUI.UiText(1377)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1377)))
        aItem.ItemType = mPrintForm.LabelType & "C"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc3_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc3.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 3 uses caption 1378 and suffix "D".
        aItem.ItemName = EpCom.MUI.UiText(1378)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1378)))
        aItem.ItemType = mPrintForm.LabelType & "D"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc4_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc4.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 4 uses caption 1379 and suffix "E".
        aItem.ItemName = EpCom.MUI.UiText(1379)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1379)))
        aItem.ItemType = mPrintForm.LabelType & "E"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc5_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc5.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 5 uses caption 1380 and suffix "F".
        aItem.ItemName = EpCom.MUI.UiText(1380)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1380)))
        aItem.ItemType = mPrintForm.LabelType & "F"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc6_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc6.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 6 uses caption 1381 and suffix "G".
        aItem.ItemName = EpCom.MUI.UiText(1381)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1381)))
        aItem.ItemType = mPrintForm.LabelType & "G"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc7_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc7.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 7 uses caption 1382 and suffix "H".
        aItem.ItemName = EpCom.MUI.UiText(1382)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1382)))
        aItem.ItemType = mPrintForm.LabelType & "H"
        aItem.NewItem = True
        aItem.AddingItem = True
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub

    Private Sub tsBtnAddPluSDesc8_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc8.Click
        Dim aItem = New FormularItem
        aItem.Visible = False
        aItem.MaxChars = 25
        ' Description 8 uses caption 1383 and suffix "I". Like the others, it starts at x position
        ' 4, left-aligned, with 25 characters.
        aItem.ItemName = EpCom.MUI.UiText(1383)
        aItem.ItemxPos = 4
        aItem.ItemyPos = CLng(FreeXPosition)
        aItem.ItemAlignment = FormularItem.eItemAlignment.Left
        aItem.ItemSize = 0
        aItem.Width = (myCoef * (aItem.MaxChars * 1.8) * mZoom)
        aItem.Height = (myCoef * 3 * mZoom)
        aItem.ItemText = ConvertToScaleChars(Trim(EpCom.MUI.UiText(1383)))
        aItem.ItemType = mPrintForm.LabelType & "I"
        aItem.NewItem = True
        aItem.AddingItem = True
        ' Adding to Body before the redraw is needed so DisplayPrintFormBodyItems includes the new
        ' item while it is still hidden and flagged as new.
        mPrintForm.Body.Add(aItem)
        'draw 
        DisplayPrintFormBodyItems(False)
        aItem.AddingItem = False
        aItem.Visible = True
        aItem.SelectItem()
    End Sub
End Class
