' Adds new items to the label body of the print form being edited in this window, and handles
' editing of the form's name, description, label height and the selected item's position. Each add
' button builds a hidden FormularItem with a type code, a sample text and a size scaled by myCoef
' and mZoom, then adds it to mPrintForm.Body. It then calls DisplayPrintFormBodyItems(False) while
' the item's AddingItem flag is still set, and only afterwards shows and selects the item. The
' other handlers share mPrintForm, myTempItem, myCoef and mZoom. Save checks the label height, may
' rebuild the layout through SetEnviroment, and then raises the form's save event.
Imports iFormula.eParameterDataType
Imports iLink
Imports System.Data.SqlClient
Imports System.Text
Imports Pelbenix.Sw.Common

Partial Public Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

#Region "Private Properties"

#End Region

#Region "Public Properties"


#End Region

#Region "Free Texts"

#Region "Label Items"

    ''' <summary>
    ''' Adds an item whose sample text is UI text 1384 passed through ConvertToScaleChars, with type
    ''' code LabelType &amp; "J". Every add handler below follows the same sequence: build the item
    ''' hidden, add it, redisplay, then clear AddingItem, show it and select it.
    ''' </summary>
    Private Sub tsBtnAddPluSDesc9_Click(sender As Object, e As EventArgs) Handles tsBtnAddPluSDesc9.Click
        Dim mItem As New FormularItem
        ' The item stays hidden while it is configured, added and redisplayed, and is shown only
        ' after DisplayPrintFormBodyItems returns.
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1384)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        ' Width is MaxChars × 1.8 units, scaled by myCoef and the zoom. For example, 25 chars give
        ' 45 units, so with myCoef 2 and mZoom 1 the item is 90 wide.
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        ' Height is a fixed 3 units whatever the text length, for example 6 with myCoef 2 and
        ' mZoom 1.
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1384)))
        ' The type code is the label type followed by one character, and that character is what
        ' tells the kinds of body item apart.
        mItem.ItemType = mPrintForm.LabelType & "J"
        mItem.NewItem = True
        ' AddingItem is True during the DisplayPrintFormBodyItems call and is cleared only after
        ' it, so the display pass sees this item as being added.
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a weight item with 6 chars and type code "K". The sample " 0.000" is exactly 6
    ''' characters, matching MaxChars.
    ''' </summary>
    Private Sub tsBtnAddWeight_Click(sender As Object, e As EventArgs) Handles tsBtnAddWeight.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1385)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = " 0.000"
        ' "K" is also the code used by tsBtnAddTotalWeight, so those two buttons produce items of
        ' the same type that differ only in their name.
        mItem.ItemType = mPrintForm.LabelType & "K"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a tare item with the same shape as the weight item but type code "L".
    ''' </summary>
    Private Sub tsBtnAddTare_Click(sender As Object, e As EventArgs) Handles tsBtnAddTare.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1386)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = " 0.000"
        mItem.ItemType = mPrintForm.LabelType & "L"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a packing-date item with type code "Q". Its name joins UI texts 1387 and 1388 with a
    ''' space.
    ''' </summary>
    Private Sub tsBtnAddDatePacking_Click(sender As Object, e As EventArgs) Handles tsBtnAddDatePacking.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 8
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1387) & " " & PublicVariables.EpCom.MUI.uiText(1388)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        ' The sample text is the current date in dd-MM-yy, which is always 8 characters and so
        ' fills MaxChars exactly.
        mItem.ItemText = Now.ToString("dd-MM-yy")
        mItem.ItemType = mPrintForm.LabelType & "Q"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a best-before date item with type code "S". Its sample date is 7 days ahead.
    ''' </summary>
    Private Sub tsBtnAddDateBestBefore_Click(sender As Object, e As EventArgs) Handles tsBtnAddDateBestBefore.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 8
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1387) & " " & PublicVariables.EpCom.MUI.uiText(1389)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        ' DateAdd counts calendar days, so a sample near the end of a month rolls into the next
        ' month and year as needed.
        mItem.ItemText = DateAdd(DateInterval.Day, 7, Now).ToString("dd-MM-yy")
        mItem.ItemType = mPrintForm.LabelType & "S"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds an expiry date item with type code "R". Its sample is 30 days ahead, in the same
    ''' 8-character format.
    ''' </summary>
    Private Sub tsBtnAddDateExpiry_Click(sender As Object, e As EventArgs) Handles tsBtnAddDateExpiry.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 8
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1387) & " " & PublicVariables.EpCom.MUI.uiText(1390)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = DateAdd(DateInterval.Day, 30, Now).ToString("dd-MM-yy")
        mItem.ItemType = mPrintForm.LabelType & "R"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a unit price item with type code "M". The sample "   99.00" is left-padded with spaces
    ''' to the full 8 characters.
    ''' </summary>
    Private Sub tsBtnAddUnitPrice_Click(sender As Object, e As EventArgs) Handles tsBtnAddUnitPrice.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 8
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1391)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = "   99.00"
        mItem.ItemType = mPrintForm.LabelType & "M"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds free text 1 with type code "0". Its text comes from mPrintForm.Text1 when that is
    ''' non-empty.
    ''' </summary>
    Private Sub tsBtnAddFreeText1_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText1.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1397)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        ' Length is used as a Boolean: any non-zero length counts as True, and zero falls back to
        ' the localized name passed through ConvertToScaleChars.
        If mPrintForm.Text1.Length Then
            mItem.ItemText = mPrintForm.Text1
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1397)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "0"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 2 uses mPrintForm.Text2, UI text 1398 and type code "1". Across free texts 1 to 10
    ''' the type code is always one less than the text's number.
    ''' </summary>
    Private Sub tsBtnAddFreeText2_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText2.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1398)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom

        ' A non-empty stored Text2 wins over the localized default.
        If mPrintForm.Text2.Length Then
            mItem.ItemText = mPrintForm.Text2
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1398)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "1"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 3 uses mPrintForm.Text3, UI text 1399 and type code "2".
    ''' </summary>
    Private Sub tsBtnAddFreeText3_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText3.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1399)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom

        If mPrintForm.Text3.Length Then
            mItem.ItemText = mPrintForm.Text3
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1399)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "2"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 4 uses mPrintForm.Text4, UI text 1400 and type code "3".
    ''' </summary>
    Private Sub tsBtnAddFreeText4_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText4.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1400)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text4.Length Then
            mItem.ItemText = mPrintForm.Text4
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1400)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "3"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 5 uses mPrintForm.Text5, UI text 1401 and type code "4".
    ''' </summary>
    Private Sub tsBtnAddFreeText5_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText5.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1401)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text5.Length Then
            mItem.ItemText = mPrintForm.Text5
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1401)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "4"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 6 uses mPrintForm.Text6, UI text 1402 and type code "5".
    ''' </summary>
    Private Sub tsBtnAddFreeText6_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText6.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1402)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text6.Length Then
            mItem.ItemText = mPrintForm.Text6
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1402)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "5"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 7 uses mPrintForm.Text7, UI text 1403 and type code "6".
    ''' </summary>
    Private Sub tsBtnAddFreeText7_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText7.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1403)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text7.Length Then
            mItem.ItemText = mPrintForm.Text7
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1403)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "6"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 8 uses mPrintForm.Text8, UI text 1404 and type code "7".
    ''' </summary>
    Private Sub tsBtnAddFreeText8_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText8.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1404)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text8.Length Then
            mItem.ItemText = mPrintForm.Text8
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1404)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "7"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 9 uses mPrintForm.Text9, UI text 1405 and type code "8".
    ''' </summary>
    Private Sub tsBtnAddFreeText9_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText9.Click
        '// Add a FreeText.
        Dim mitem As New FormularItem
        mitem.Visible = False
        mitem.MaxChars = 25
        mitem.ItemName = PublicVariables.EpCom.MUI.uiText(1405)
        mitem.ItemxPos = 4
        mitem.ItemyPos = FreeXPosition
        mitem.ItemAlignment = FormularItem.eItemAlignment.Left
        mitem.ItemSize = 0
        mitem.Width = myCoef * (mitem.MaxChars * 1.8) * mZoom
        mitem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text9.Length Then
            mitem.ItemText = mPrintForm.Text9
        Else
            mitem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1405)))
        End If

        mitem.ItemType = mPrintForm.LabelType & "8"
        mitem.NewItem = True
        mitem.AddingItem = True
        mPrintForm.Body.Add(mitem)

        Call DisplayPrintFormBodyItems(False)

        mitem.AddingItem = False
        mitem.Visible = True
        mitem.SelectItem()
    End Sub

    ''' <summary>
    ''' Free text 10 uses mPrintForm.Text10, UI text 1406 and type code "9". This is the last
    ''' single-digit code.
    ''' </summary>
    Private Sub tsBtnAddFreeText10_Click(sender As Object, e As EventArgs) Handles tsBtnAddFreeText10.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 25
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1406)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        If mPrintForm.Text10.Length Then
            mItem.ItemText = mPrintForm.Text10
        Else
            mItem.ItemText = PublicVariables.ConvertToScaleChars(Trim(PublicVariables.EpCom.MUI.uiText(1406)))
        End If
        mItem.ItemType = mPrintForm.LabelType & "9"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub
#End Region

    ''' <summary>
    ''' Adds a batch number item with type code "Y". The 6-digit sample matches MaxChars 6.
    ''' </summary>
    Private Sub tsBtnAddBatchNumber_Click(sender As Object, e As EventArgs) Handles tsBtnAddBatchNumber.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1407)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = "123456"
        mItem.ItemType = mPrintForm.LabelType & "Y"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

    ''' <summary>
    ''' Adds a barcode item with type code "P". Its 13-digit sample matches MaxChars 13.
    ''' </summary>
    Private Sub tsBtnAddBarcode_Click(sender As Object, e As EventArgs) Handles tsBtnAddBarcode.Click

        '// Add a Barcode.
        Dim mitem As New FormularItem
        mitem.Visible = False
        mitem.Visible = False
        mitem.MaxChars = 13
        mitem.ItemName = PublicVariables.EpCom.MUI.uiText(1408)

        mitem.ItemxPos = 4
        mitem.ItemyPos = FreeXPosition
        mitem.ItemAlignment = FormularItem.eItemAlignment.Left
        ' ItemSize is 4 here, where the text items use 0. Width and Height are not set here, so
        ' the item keeps whatever size FormularItem gives it by default.
        mitem.ItemSize = 4
        mitem.ItemText = "2800000000000"
        mitem.ItemType = mPrintForm.LabelType & "P"
        mitem.NewItem = True
        mitem.AddingItem = True
        mPrintForm.Body.Add(mitem)

        Call DisplayPrintFormBodyItems(False)

        mitem.AddingItem = False
        mitem.Visible = True
        mitem.SelectItem()
    End Sub

#End Region

#Region "Public Form"

#Region "Form Events"

    ''' <summary>
    ''' Lets only digits (ASCII 48–57) and backspace (8) into the label height box. KeyPress does
    ''' not filter pasted text, so tsBtnSave still checks IsNumeric.
    ''' </summary>
    Private Sub txtLabelHeight_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLabelHeight.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False 'Process only ASCII values 0 to 9 and backspace
        Else
            e.Handled = True 'Ignore
        End If
    End Sub

#End Region

#Region "Textbox Events"

#Region "PrintForm"

    ''' <summary>
    ''' A double-click unlocks the name box; the white-smoke and black colours mark it as editable.
    ''' </summary>
    Private Sub txtPrintFormName_DoubleClick(sender As Object, e As EventArgs) Handles txtPrintFormName.DoubleClick
        txtPrintFormName.ReadOnly = False
        txtPrintFormName.BackColor = Color.WhiteSmoke
        txtPrintFormName.ForeColor = Color.Black
    End Sub

    Private Sub txtPrintFormName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrintFormName.KeyPress
        ' Enter or Esc (27) locks the box again with gray and yellow colours. Esc does not undo
        ' anything, because TextChanged has already copied each edit into mPrintForm.Name.
        If (e.KeyChar = vbCr) Or Asc(e.KeyChar) = 27 Then
            txtPrintFormName.ReadOnly = True
            txtPrintFormName.BackColor = Color.Gray
            txtPrintFormName.ForeColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Each change to the box is written straight through to the print form, so no separate commit
    ''' step exists.
    ''' </summary>
    Private Sub txtPrintFormName_TextChanged(sender As Object, e As EventArgs) Handles txtPrintFormName.TextChanged
        '// Set Name.
        mPrintForm.Name = txtPrintFormName.Text
    End Sub

#End Region

#End Region

#Region "ToolStrip Events"
    ''' <summary>
    ''' Checks the typed label height, applies it if it changed, and then raises the save event with
    ''' the current name and description.
    ''' </summary>
    Private Sub tsBtnSave_Click(sender As Object, e As EventArgs) Handles tsBtnSave.Click
        '// New LabelHeight reset found myCoef;
        If IsNumeric(txtLabelHeight.Text) Then
            ' The accepted range is 20 to 99 inclusive. For example, "19" or "100" shows message
            ' 1447 and returns before anything is saved.
            If CLng(txtLabelHeight.Text) > 99 Or CLng(txtLabelHeight.Text) < 20 Then
                MsgBox(PublicVariables.EpCom.MUI.uiText(1447))
                Return
            End If
            ' The layout is rebuilt only when the height really changed. The panel is hidden while
            ' SetEnviroment runs and is shown again afterwards.
            If mPrintForm.ItemHeight <> CLng(txtLabelHeight.Text) Then
                mPrintForm.ItemHeight = CLng(txtLabelHeight.Text)
                panelPrintFormItem.Visible = False
                Call SetEnviroment()
                panelPrintFormItem.Visible = True
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor is shown only while the save event is raised.
        Call mPrintForm.RaiseSaveLabelEvent(Me.txtPrintFormName.Text, Me.txtPrintFormDescription.Text)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the current item, which is myTempItem. The item is removed from Body by the string
    ''' form of its Id, so that key has to match the one used when the item was stored.
    ''' </summary>
    Private Sub tsBtnDelete_Click(sender As Object, e As EventArgs) Handles tsBtnDelete.Click
        '// Remove item from body collection.
        mPrintForm.Body.Remove(myTempItem.Id.ToString)

        myTempItem.Visible = False

        ' RemoveItem is set before ReleaseItem, and the body is then fully redisplayed with True.
        myTempItem.RemoveItem = True
        myTempItem.ReleaseItem()

        Call DisplayPrintFormBodyItems(True)
    End Sub

#Region "Textboxes Events"

    ''' <summary>
    ''' Uses the same digit filter as the label height box. The Enter check below still runs,
    ''' because Handled only stops the character from reaching the text box.
    ''' </summary>
    Private Sub txtItemxPos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemxPos.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False 'Process only ASCII values 0 to 9 and backspace
        Else
            e.Handled = True 'Ignore
        End If
        If e.KeyChar = vbCr Then
            ' Only left-aligned items move; for any other alignment, Enter leaves the position
            ' unchanged.
            Select Case myTempItem.ItemAlignment
                Case Is <> FormularItem.eItemAlignment.Left
                    '// Do nothing unless left alignment
                Case Else
                    If Not IsNumeric(txtItemxPos.Text) Then Exit Select
                    ' The typed unit value is converted to pixels and truncated, then converted
                    ' back so that ItemxPos matches the pixel Left. For example, 10 with myCoef 2
                    ' and mZoom 1.5 gives Left 30, and 30 / 2 / 1.5 rounds back to 10.
                    myTempItem.Left = Int(CInt(txtItemxPos.Text) * myCoef * mZoom)
                    myTempItem.ItemxPos = Math.Round(myTempItem.Left / myCoef / mZoom, 0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same filter and Enter handling as the x box, but with no alignment check, so any item can be
    ''' moved vertically.
    ''' </summary>
    Private Sub txtItemyPos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemyPos.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False 'Process only ASCII values 0 to 9 and backspace
        Else
            e.Handled = True 'Ignore
        End If
        If e.KeyChar = vbCr AndAlso IsNumeric(txtItemyPos.Text) Then
            ' Top is truncated to whole pixels and ItemyPos is recomputed from it, so the stored
            ' value follows the pixel position that was actually applied.
            myTempItem.Top = Int(CInt(txtItemyPos.Text) * myCoef * mZoom)
            myTempItem.ItemyPos = Math.Round(myTempItem.Top / myCoef / mZoom, 0)

        End If
    End Sub

    Private Sub tsBtnSend_Click(sender As Object, e As EventArgs) Handles tsBtnSend.Click
    End Sub

    ''' <summary>
    ''' A double-click unlocks the description box, using the same colour scheme as the name box.
    ''' </summary>
    Private Sub txtPrintFormDescription_DoubleClick(sender As Object, e As EventArgs) Handles txtPrintFormDescription.DoubleClick
        txtPrintFormDescription.ReadOnly = False
        txtPrintFormDescription.BackColor = Color.WhiteSmoke
        txtPrintFormDescription.ForeColor = Color.Black
    End Sub

    Private Sub txtPrintFormDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrintFormDescription.KeyPress
        ' Enter or Esc locks the description box again. The text already typed stays in
        ' mPrintForm.Description.
        If (e.KeyChar = vbCr) Or Asc(e.KeyChar) = 27 Then
            txtPrintFormDescription.ReadOnly = True
            txtPrintFormDescription.BackColor = Color.Gray
            txtPrintFormDescription.ForeColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Every edit to the description is written through to the print form at once.
    ''' </summary>
    Private Sub txtPrintFormDescription_TextChanged(sender As Object, e As EventArgs) Handles txtPrintFormDescription.TextChanged
        '// Set Description.
        mPrintForm.Description = txtPrintFormDescription.Text
    End Sub

#End Region

#Region "Publish events"

    ''' <summary>
    ''' When the print form raises ShowArticle, all body items are redisplayed with True while the
    ''' panel is hidden, and the panel is then shown again.
    ''' </summary>
    Private Sub mPrintForm_ShowArticle() Handles mPrintForm.ShowArticle
        panelPrintFormItem.Visible = False
        Call DisplayPrintFormBodyItems(True)
        panelPrintFormItem.Visible = True
    End Sub

    Private Sub cboLabelNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLabelNumber.SelectedIndexChanged
        ' LabelNumber is one-based, so index 0 stores 1. No selection (index -1) stores 0.
        mPrintForm.LabelNumber = cboLabelNumber.SelectedIndex + 1
    End Sub

#End Region

    ''' <summary>
    ''' Adds a total weight item named from UI texts 1392 and 1393. It has the same size, sample and
    ''' "K" type code as the weight item.
    ''' </summary>
    Private Sub tsBtnAddTotalWeight_Click(sender As Object, e As EventArgs) Handles tsBtnAddTotalWeight.Click
        Dim mItem As New FormularItem
        mItem.Visible = False
        mItem.MaxChars = 6
        mItem.ItemName = PublicVariables.EpCom.MUI.uiText(1392) & " " & PublicVariables.EpCom.MUI.uiText(1393)
        mItem.ItemxPos = 4
        mItem.ItemyPos = FreeXPosition
        mItem.ItemAlignment = FormularItem.eItemAlignment.Left
        mItem.ItemSize = 0
        mItem.Width = myCoef * (mItem.MaxChars * 1.8) * mZoom
        mItem.Height = myCoef * 3 * mZoom
        mItem.ItemText = " 0.000"
        mItem.ItemType = mPrintForm.LabelType & "K"
        mItem.NewItem = True
        mItem.AddingItem = True
        mPrintForm.Body.Add(mItem)
        Call DisplayPrintFormBodyItems(False)
        mItem.AddingItem = False
        mItem.Visible = True
        mItem.SelectItem()
    End Sub

#End Region

#End Region

End Class
