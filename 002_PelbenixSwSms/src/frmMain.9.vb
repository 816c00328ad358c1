' Event handlers in this part of frmMain pass toolbar, context-menu, calendar and drag-and-drop
' actions to the shared EpCom object, which holds the current selections (SelectedScale,
' SelectedArticle, SelectedType) and reports success through EpCom.OK. Copy and paste commands
' build one key string from the clicked menu item's Tag followed by the Name of the node selected
' in tvNavigator, so those menus depend on a node being selected. Date commands assemble Date
' values from month calendars and numeric up-downs and send them to EpCom.SelectedScale. Direct
' keys are assigned in two steps: dragging from lvArticlesDirectKeys loads the article into
' EpCom.SelectedArticle, and dropping onto one of 32 key panels stores that article under the
' panel's number and redraws the key list. Two resize handlers keep an inner panel centred in its
' outer panel.
Imports Pelbenix.Sw.Sms.Ep.McmColn
Imports Pelbenix.Sw.Sms.Ep.Vfp

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pastes into the common-items area, then rebuilds lvContent for the item kinds that have a
    ''' list method here.
    ''' </summary>
    Private Sub cmsiCommonItemsPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonItemsPaste.Click
        ' The key is the item's Tag text with the selected node's Name appended. For example, Tag
        ' "X" and node "N5" give "XN5". SelectedNode must not be Nothing, or reading Name throws
        ' before Paste is reached.
        EpCom.Paste(cmsiCommonItemsPaste.Tag & Me.tvNavigator.SelectedNode.Name)
        ' EpCom.SelectedType is read after Paste has run, and its three-letter code picks the list
        ' to rebuild. A code that matches no Case falls through with no action.
        Select Case EpCom.SelectedType
            Case "LAB"
                ' Each refresh is guarded by EpCom.OK, so a failed paste leaves the list showing
                ' what it showed before.
                If EpCom.OK Then EpCom.ListLabels(lvContent)
            Case "HEL"
                If EpCom.OK Then EpCom.ListHeadingsLegends(lvContent)
            Case "OFF"
                If EpCom.OK Then EpCom.ListOffers(lvContent)
            Case "BAR"
                If EpCom.OK Then EpCom.ListBarcodes(lvContent)
            Case "VAT"
                If EpCom.OK Then EpCom.ListVATs(lvContent)
            ' These codes match but run nothing, so after a paste of these kinds lvContent is not
            ' rebuilt and still shows the old rows until it is listed again elsewhere.
            Case "PLU"
            Case "SCA"
            Case "SEC"
            Case "SHO"
            Case "SHP"
            Case "FAM"
        End Select
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbDateAndTime.Enter

    End Sub

    Private Sub panelPackingData_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelPackingData.Paint

    End Sub

    Private Sub panelPackingData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPackingData.Resize
        ' Centres the content in the panel. The division gives a Double, which is rounded when it
        ' is stored in the Integer Left. For example, with a panel width of 501 and content width
        ' of 200, the result is 150.5, which rounds to the even value 150. If the content is wider
        ' than the panel, Left goes negative and the overflow is clipped equally on both sides.
        panelPackingDataContent.Left = (panelPackingData.Width - panelPackingDataContent.Width) / 2
        ' Vertical centring uses the same rule as the horizontal step.
        panelPackingDataContent.Top = (panelPackingData.Height - panelPackingDataContent.Height) / 2
    End Sub

    Private Sub MonthCalendar2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mcPackagingDate.DateChanged

    End Sub

    Private Sub mcDate_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mcDate.DateChanged

    End Sub

    Private Sub btnSetDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDateTime.Click
        ' Only the start of the calendar selection is used, so a range selection sends its first
        ' day. DateSerial rebuilds the day with no time part.
        Dim scaleDate As Date = DateSerial(mcDate.SelectionRange.Start.Year, mcDate.SelectionRange.Start.Month, mcDate.SelectionRange.Start.Day)
        ' Seconds are always sent as 0. TimeSerial puts the hour and minute into a Date whose date
        ' part is not the selected day, which is why the day and the time travel as two separate
        ' arguments.
        Dim scaleTime As Date = TimeSerial(Convert.ToInt32(nudHour.Value), Convert.ToInt32(nudMinute.Value), 0)
        ' The values go to the scale held in EpCom.SelectedScale at the moment of the click, not
        ' to one chosen in this handler.
        EpCom.SendScalesDateTime(scaleDate, scaleTime, EpCom.SelectedScale)
    End Sub

    Private Sub btnSetPackagingDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPackagingDate.Click
        ' As with the scale date, only the first selected day is used, and it carries no time
        ' part.
        Dim packagingDate As Date = DateSerial(mcPackagingDate.SelectionRange.Start.Year, mcPackagingDate.SelectionRange.Start.Month, mcPackagingDate.SelectionRange.Start.Day)
        ' Sent only to EpCom.SelectedScale.
        EpCom.SendScalesPackingDate(packagingDate, EpCom.SelectedScale)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim form As New cPrintForm
        form.ItemHeight = 45
        form.ItemWidth = 56
        form.Name = "PELRAVIO LABEL"
        AppUser.Role.Name = "administrator"
        form.ShowPrintFormBodyItems()

    End Sub

    Private Sub tsBtnSendTare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendTare.Click
        ' The toolbar button and the context-menu item below make the identical call with the same
        ' flags. A change to one should be made to the other.
        EpCom.SendScalesTaresToScale(False, EpCom.SelectedScale, False)
    End Sub

    Private Sub cmsiScaleSendTare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendTare.Click
        ' Same call as the toolbar tare button.
        EpCom.SendScalesTaresToScale(False, EpCom.SelectedScale, False)
    End Sub

    Private Sub panelKeyboardPelravioWorkplace_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelKeyboardPelravioWorkplace.Paint

    End Sub

    Private Sub panelKeyboardPelravioWorkplace_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelKeyboardPelravioWorkplace.Resize
        ' Centres the keyboard panel in its workplace with the same rounding and negative-offset
        ' behaviour as the packing-data panel.
        panelKeyboardPelravio.Left = (panelKeyboardPelravioWorkplace.Width - panelKeyboardPelravio.Width) / 2
        panelKeyboardPelravio.Top = (panelKeyboardPelravioWorkplace.Height - panelKeyboardPelravio.Height) / 2
    End Sub

    ''' <summary>
    ''' Starts a direct-key drag. It loads the dragged article into EpCom.SelectedArticle before the
    ''' drop handlers run, because those handlers read that shared object and not the drag data.
    ''' </summary>
    Private Sub lvArticlesDirectKeys_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvArticlesDirectKeys.ItemDrag
        ' Reads only the first selected row, so at least one row must be selected, or
        ' SelectedItems(0) throws. The row's Tag must convert to a Long article Id.
        EpCom.SelectedArticle.Id = CLng(lvArticlesDirectKeys.SelectedItems(0).Tag)
        ' ReadArticle fills the rest of SelectedArticle from the Id just set, so the two lines
        ' must stay in this order.
        EpCom.ReadArticle()
        ' DoDragDrop does not return until the drag ends, so a drop handler runs while this method
        ' is still waiting. Only Move is allowed, and the DragOver handlers must offer Move for a
        ' drop to be accepted.
        Me.lvArticlesDirectKeys.DoDragDrop(EpCom.SelectedArticle, DragDropEffects.Move)
    End Sub

    Private Sub lvArticlesDirectKeys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvArticlesDirectKeys.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Direct key 1 of 32; every panelPelravioKeyN pair below follows this pattern. The drag data in e
    ''' is never read: the key gets whatever EpCom.SelectedArticle holds when the drop happens. When
    ''' copying a handler, the Long passed to UpdateDirectKeys must match the panel number, or the
    ''' article is stored under a different key than the one whose label changed.
    ''' </summary>
    Private Sub panelPelravioKey1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey1.DragDrop
        ' The label shows "PLU", a line break, then the article's PluNumber. For example,
        ' PluNumber 42 shows as PLU on one line and 42 on the next. The label is set before the
        ' store, so it changes even if UpdateDirectKeys does not succeed.
        lblPelravioKey1.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Stores the article Id, not the PLU number, under key 1.
        EpCom.UpdateDirectKeys(1L, EpCom.SelectedArticle.Id)
        ' Runs after the update so the listing shows the stored assignment.
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey1.DragOver
        ' Any drag over the panel is offered Move, whatever its data. A drag that did not start in
        ' lvArticlesDirectKeys can still drop here and assign whatever SelectedArticle last held.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey2.DragDrop
        lblPelravioKey2.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Key 2 uses the same label, store and refresh order as key 1.
        EpCom.UpdateDirectKeys(2L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey2_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey2.DragOver
        ' Move must match the effect allowed by DoDragDrop, otherwise the drop is refused.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey3.DragDrop
        lblPelravioKey3.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(3L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey3_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey3.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey4.DragDrop
        lblPelravioKey4.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(4L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey4_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey4.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey5.DragDrop
        lblPelravioKey5.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(5L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey5_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey5.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey6.DragDrop
        lblPelravioKey6.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(6L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey6_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey6.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey7.DragDrop
        lblPelravioKey7.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(7L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey7_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey7.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey8_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey8.DragDrop
        lblPelravioKey8.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(8L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey8_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey8.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey9_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey9.DragDrop
        lblPelravioKey9.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(9L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey9_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey9.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey10_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey10.DragDrop
        lblPelravioKey10.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Key 10 and the two-digit keys that follow pass their number in the same way. The label
        ' and panel suffix must equal the Long passed to UpdateDirectKeys.
        EpCom.UpdateDirectKeys(10L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey10_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey10.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey11_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey11.DragDrop
        lblPelravioKey11.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(11L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey11_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey11.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey12_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey12.DragDrop
        lblPelravioKey12.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(12L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey12_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey12.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey13_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey13.DragDrop
        lblPelravioKey13.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(13L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey13_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey13.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey14_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey14.DragDrop
        lblPelravioKey14.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(14L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey14_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey14.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey15_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey15.DragDrop
        lblPelravioKey15.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(15L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey15_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey15.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey16_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey16.DragDrop
        lblPelravioKey16.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Key 16 follows the same pattern. Only the Long argument ties this panel to its stored
        ' slot.
        EpCom.UpdateDirectKeys(16L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey16_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey16.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey17_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey17.DragDrop
        lblPelravioKey17.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(17L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey17_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey17.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey18_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey18.DragDrop
        lblPelravioKey18.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(18L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey18_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey18.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey19_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey19.DragDrop
        lblPelravioKey19.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(19L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey19_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey19.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey20_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey20.DragDrop
        lblPelravioKey20.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(20L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey20_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey20.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey21_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey21.DragDrop
        lblPelravioKey21.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(21L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey21_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey21.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey22_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey22.DragDrop
        lblPelravioKey22.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Key 22 follows the same pattern. Its label changes before the stored value does.
        EpCom.UpdateDirectKeys(22L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey22_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey22.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey23_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey23.DragDrop
        lblPelravioKey23.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(23L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey23_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey23.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey24_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey24.DragDrop
        lblPelravioKey24.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(24L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey24_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey24.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey25_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey25.DragDrop
        lblPelravioKey25.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(25L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey25_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey25.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey26_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey26.DragDrop
        lblPelravioKey26.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(26L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey26_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey26.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey27_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey27.DragDrop
        lblPelravioKey27.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(27L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey27_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey27.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey28_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey28.DragDrop
        lblPelravioKey28.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Key 28 follows the same pattern. A drop with no article loaded since start-up uses
        ' whatever SelectedArticle holds by default.
        EpCom.UpdateDirectKeys(28L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey28_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey28.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey29_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey29.DragDrop
        lblPelravioKey29.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(29L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey29_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey29.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey30_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey30.DragDrop
        lblPelravioKey30.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(30L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey30_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey30.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub panelPelravioKey31_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey31.DragDrop
        lblPelravioKey31.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        EpCom.UpdateDirectKeys(31L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey31_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey31.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Key 32 is the highest key handled here. A further key needs its own panel, label and
    ''' DragDrop/DragOver pair, with its own number passed to UpdateDirectKeys.
    ''' </summary>
    Private Sub panelPelravioKey32_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey32.DragDrop
        lblPelravioKey32.Text = "PLU" & vbCrLf & EpCom.SelectedArticle.PluNumber
        ' Stores under slot 32, matching lblPelravioKey32 above.
        EpCom.UpdateDirectKeys(32L, EpCom.SelectedArticle.Id)
        ListPelravioDirectKeys()
    End Sub

    Private Sub panelPelravioKey32_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelPelravioKey32.DragOver
        ' As with every key panel, the drop is accepted only because Move is set here.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub tsbtReadArticles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtReadArticles.Click
    End Sub

    Private Sub cmsiScaleRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleRead.Click
        ' Reads the articles of the scale through EpCom. Unlike the add and paste handlers, it
        ' does not refresh lvContent here.
        EpCom.ReadScalesArticles()
    End Sub

    ''' <summary>
    ''' Customers can be added only for EuroScale and DallazaArgeo scales. For any other type nothing
    ''' happens and no message is shown.
    ''' </summary>
    Private Sub tsBtnAddCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddCustomer.Click
        Select Case EpCom.SelectedScale.Type
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.DallazaArgeo
                EpCom.AddCustomer(True, False)
                ' The customer list is rebuilt only when the add reports success, so a cancelled
                ' or failed add leaves lvContent unchanged.
                If EpCom.OK Then EpCom.ListCustomers(lvContent)
        End Select
    End Sub

    Private Sub cmsiScaleCustomersSendAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersSendAll.Click
        ' The three send items differ only in the cApplication.PluToSend value: All, Selected or
        ' Modified. Each one targets EpCom.SelectedScale.
        EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleCustomersSendSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersSendSel.Click
        ' Sends only the customers counted as selected, with the same flag and scale as the
        ' send-all item.
        EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Selected, False, EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleCustomersSendMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersSendMod.Click
        ' Sends only the customers counted as modified, with the same flag and scale as the other
        ' two send items.
        EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Modified, False, EpCom.SelectedScale)
    End Sub

    ''' <summary>
    ''' Same rule as the toolbar button: EuroScale and DallazaArgeo only.
    ''' </summary>
    Private Sub cmsiScaleCustomersAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersAdd.Click
        Select Case EpCom.SelectedScale.Type
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.DallazaArgeo
                EpCom.AddCustomer(True, False)
                ' The list is refreshed only after a successful add, as with the toolbar button.
                If EpCom.OK Then EpCom.ListCustomers(lvContent)
        End Select
    End Sub

    Private Sub cmsiScaleAddCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleAddCustomer.Click
        ' This menu item accepts only EuroScale. A DallazaArgeo scale, which the other two add
        ' commands accept, does nothing here.
        Select Case EpCom.SelectedScale.Type
            Case cScale.ScaleType.EuroScale
                EpCom.AddCustomer(True, False)
                ' Refreshes lvContent only when the add succeeded.
                If EpCom.OK Then EpCom.ListCustomers(lvContent)
        End Select
    End Sub

    Private Sub cmsiScaleCustomersCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersCopyAll.Click
        ' Copy-all and copy-selected run the same call and differ only in their Tag text, so what
        ' gets copied is decided by the Tag. The node-selection precondition from the common paste
        ' applies here too.
        EpCom.Copy(cmsiScaleCustomersCopyAll.Tag & Me.tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScaleCustomersCopySel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersCopySel.Click
        ' Same key building as copy-all, with this item's own Tag in front of the node Name.
        EpCom.Copy(cmsiScaleCustomersCopySel.Tag & Me.tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScaleCustomersPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCustomersPaste.Click
        ' Builds the key like the copies. Unlike the common-items paste, it does not check
        ' EpCom.OK or rebuild lvContent afterwards.
        EpCom.Paste(cmsiScaleCustomersPaste.Tag & Me.tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScaleLabelsSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleLabelsSend.Click
        ' Unlike the other send commands in this class, SendAllLabels is given no scale argument,
        ' so its target is whatever EpCom resolves internally.
        EpCom.SendAllLabels()
    End Sub

End Class
