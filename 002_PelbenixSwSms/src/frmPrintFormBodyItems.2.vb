' Lays out the body items of a print form on a scaled preview panel and keeps the item picker and
' toolbar in step with them. The properties expose backing fields that DisplayPrintFormBodyItems
' also uses: mPrintForm supplies the label size, label type, free texts and item collection, and
' mOk is cleared when layout fails. A call with NewItem True rebuilds the picker and panel from
' scratch. A call with False only appends items flagged as being added, and repositions those
' being added or edited. Both paths scale item coordinates by myCoef times mZoom and write the
' measured size back in unscaled units.
Imports System.ComponentModel

Partial Public Class frmPrintFormBodyItems
  Inherits System.Windows.Forms.Form

#Region "Declarations"

  Public Property Id() As Long
    Get
      Return mId
    End Get

    Set(ByVal value As Long)
      mId = value
    End Set
  End Property

  ''' <summary>
  ''' Set False by DisplayPrintFormBodyItems when it catches an exception, so callers can check it
  ''' after layout.
  ''' </summary>
  Public Property OK() As Boolean
    Get
      Return mOk
    End Get

    Set(ByVal value As Boolean)
      mOk = value
    End Set
  End Property

  Public ReadOnly Property Version() As String
    Get
      Return mVersion
    End Get
  End Property

  ''' <summary>
  ''' Must be set before DisplayPrintFormBodyItems runs, since the method reads its size, label
  ''' type, free texts and Body.
  ''' </summary>
  Public Property PrintForm() As cPrintForm
    Get
      Return mPrintForm
    End Get

    Set(ByVal value As cPrintForm)
      mPrintForm = value
    End Set
  End Property
#End Region

#Region "Methods"
  ''' <summary>
  ''' Returns 0 on success and -1 when an exception is caught and logged.
  ''' </summary>
  Private Function DisplayPrintFormBodyItems(NewItem As Boolean) As Long
    Dim oFormularItem As FormularItem

    Dim bInit As Boolean = True

    Try

      ' Label size is scaled to screen units, e.g. ItemWidth 50 with myCoef 4 and mZoom 1 gives a
      ' panel 200 wide.
      panelPrintFormItem.Width = myCoef * mPrintForm.ItemWidth * mZoom
      panelPrintFormItem.Height = myCoef * mPrintForm.ItemHeight * mZoom
      ' At zoom 1 the panel is centred horizontally, e.g. a workspace 600 wide gives Left
      ' (600-200)/2 = 200. At other zooms it is pinned 10 from the left, while vertical centring
      ' applies at every zoom.
      If mZoom = 1 Then
        panelPrintFormItem.Left = ((panelWorkSpace.Width) - panelPrintFormItem.Width) / 2
      Else
        panelPrintFormItem.Left = 10
      End If
      panelPrintFormItem.Top = ((panelWorkSpace.Height) - panelPrintFormItem.Height) / 2

      ' Label types other than V or T leave the item-type selection unchanged.
      If mPrintForm.LabelType = "V" Then
        cboItemType.SelectedIndex = 0
      ElseIf mPrintForm.LabelType = "T" Then
        cboItemType.SelectedIndex = 1
      End If
      '
      ' First time in, load the Form Items
      '
      If NewItem Then
        ' The blank first entry lets index 0 mean that no item is chosen, so item Tags line up
        ' with their picker index.
        cboItems.Items.Clear()
        cboItems.Items.Add("")
        panelPrintFormItem.Controls.Clear()
      End If

      Dim AddItem As Boolean = False

      For Each oFormularItem In mPrintForm.Body
        ' Only items whose type starts with the label type, C or H are handled; others stay out of
        ' the picker and the panel.
        If Strings.Left(oFormularItem.ItemType, 1) = mPrintForm.LabelType _
        Or Strings.Left(oFormularItem.ItemType, 1) = "C" _
        Or Strings.Left(oFormularItem.ItemType, 1) = "H" Then
          If NewItem Then
            cboItems.Items.Add(Format(oFormularItem.Id, "00") & "-" & Trim(oFormularItem.ItemName))

            ' The Tag records the item's picker index, read right after its Add, so the first item
            ' gets 1.
            oFormularItem.Tag = cboItems.Items.Count() - 1
            panelPrintFormItem.Controls.Add(oFormularItem)

            oFormularItem.BackColor = Color.Transparent

            AddItem = True
          Else
            ' On a refresh, items already on the panel are not added again. Only adding items are
            ' appended, and editing items are just repositioned.
            AddItem = False
            If oFormularItem.AddingItem Then
              cboItems.Items.Add(Format(oFormularItem.Id, "00") & "-" & Trim(oFormularItem.ItemName))
              panelPrintFormItem.Controls.Add(oFormularItem)
              oFormularItem.BackColor = Color.Transparent
              AddItem = True
            End If
            If oFormularItem.EditingItem Then
              AddItem = True
            End If
          End If

          If AddItem Then
            ' The last letter of the item type picks the toolbar button to disable, so each field
            ' can be placed only once. Letters O, T to X and Z disable nothing.
            Select Case Strings.Right(oFormularItem.ItemType, 1)
              Case "A"
                tsBtnAddPluSName.Enabled = False
              Case "B"
                tsBtnAddPluSDesc1.Enabled = False
              Case "C"
                tsBtnAddPluSDesc2.Enabled = False
              Case "D"
                tsBtnAddPluSDesc3.Enabled = False
              Case "E"
                tsBtnAddPluSDesc4.Enabled = False
              Case "F"
                tsBtnAddPluSDesc5.Enabled = False
              Case "G"
                tsBtnAddPluSDesc6.Enabled = False
              Case "H"
                tsBtnAddPluSDesc7.Enabled = False
              Case "I"
                tsBtnAddPluSDesc8.Enabled = False
              Case "J"
                tsBtnAddPluSDesc9.Enabled = False
              Case "K"
                tsBtnAddWeight.Enabled = False
              Case "L"
                tsBtnAddTare.Enabled = False
              Case "M"
                tsBtnAddUnitPrice.Enabled = False
              Case "N"
                tsBtnAddTotalWeight.Enabled = False
              Case "O"
              Case "P"
                tsBtnAddBarcode.Enabled = False
              Case "Q"
                tsBtnAddDatePacking.Enabled = False
              Case "R"
                tsBtnAddDateExpiry.Enabled = False
              Case "S"
                tsBtnAddDateBestBefore.Enabled = False
              Case "T"
              Case "U"
              Case "V"
              Case "W"
              Case "X"
              Case "Y"
                tsBtnAddBatchNumber.Enabled = False
              Case "Z"
              Case "0"
                tsBtnAddFreeText1.Enabled = False
                ' A non-empty form-level free text replaces the item's own text before it is
                ' drawn.
                If mPrintForm.Text1 <> "" Then oFormularItem.ItemText = mPrintForm.Text1
              Case "1"
                tsBtnAddFreeText2.Enabled = False
                If mPrintForm.Text2 <> "" Then oFormularItem.ItemText = mPrintForm.Text2
              Case "2"
                tsBtnAddFreeText3.Enabled = False
                If mPrintForm.Text3 <> "" Then oFormularItem.ItemText = mPrintForm.Text3
              Case "3"
                tsBtnAddFreeText4.Enabled = False
                If mPrintForm.Text4 <> "" Then oFormularItem.ItemText = mPrintForm.Text4
              Case "4"
                tsBtnAddFreeText5.Enabled = False
                If mPrintForm.Text5 <> "" Then oFormularItem.ItemText = mPrintForm.Text5
              Case "5"
                tsBtnAddFreeText6.Enabled = False
                If mPrintForm.Text6 <> "" Then oFormularItem.ItemText = mPrintForm.Text6
              Case "6"
                tsBtnAddFreeText7.Enabled = False
                If mPrintForm.Text7 <> "" Then oFormularItem.ItemText = mPrintForm.Text7
              Case "7"
                tsBtnAddFreeText8.Enabled = False
                If mPrintForm.Text8 <> "" Then oFormularItem.ItemText = mPrintForm.Text8
              Case "8"
                tsBtnAddFreeText9.Enabled = False
                If mPrintForm.Text9 <> "" Then oFormularItem.ItemText = mPrintForm.Text9
              Case "9"
                tsBtnAddFreeText10.Enabled = False
                If mPrintForm.Text10 <> "" Then oFormularItem.ItemText = mPrintForm.Text10
              Case Else
            End Select

            ' Drawing comes first; the alignment cases below read the control's Width after it.
            DrawItemText(oFormularItem)

            ' Set the Top and Left
            '
            ' Vertical position is simple
            oFormularItem.Top = oFormularItem.ItemyPos * myCoef * mZoom
            '
            ' Horizontal position depends on the justification
            Select Case oFormularItem.ItemAlignment
              Case FormularItem.eItemAlignment.Left
                oFormularItem.Left = oFormularItem.ItemxPos * myCoef * mZoom
              Case FormularItem.eItemAlignment.Middle
                ' Middle centres the item on its anchor: ItemxPos 30, myCoef 4, mZoom 1 and Width
                ' 40 give Left 120 - 20 = 100.
                oFormularItem.Left = oFormularItem.ItemxPos * myCoef * mZoom - oFormularItem.Width / 2
              Case FormularItem.eItemAlignment.Right
                oFormularItem.Left = oFormularItem.ItemxPos * myCoef * mZoom - oFormularItem.Width
            End Select

            ' Save the Width and Height
            oFormularItem.ItemWidth = oFormularItem.Width / myCoef / mZoom
            ' Like the width above, the height is stored back unscaled by dividing by the same
            ' factors, e.g. Width 40 at myCoef 4 and zoom 1 saves ItemWidth 10.
            oFormularItem.ItemHeight = oFormularItem.Height / myCoef / mZoom
          End If

        End If



      Next
      If NewItem Then
        ' Selecting the blank entry leaves no item chosen after a rebuild.
        cboItems.SelectedIndex = 0
      End If
      DisplayPrintFormBodyItems = 0

    Catch ex As Exception
      ' A failure clears OK and is logged, and the method returns -1 instead of rethrowing.
      mOk = False
      PublicVariables.iLog.SaveErrLog("frmPrintFormItems.vb", "DisplayPrintFormBodyItems", My.Computer.Name, PublicVariables.AppUser.Name, Err.Erl, "0", ex.Source, ex.Message, Nothing)
      Return -1
    End Try
  End Function

#End Region

End Class
