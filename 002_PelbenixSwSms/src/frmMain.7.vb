' Handles the list view's edit, add, send and copy actions for the main form, and does all real
' work through PublicVariables.EpCom. EpCom holds the shared selection state: SelectedType,
' SelectedScale, SelectedFamily, SelectedSection and SelectedArticle, plus an OK flag. Most
' handlers call an EpCom action, then read OK to decide whether to reload or patch lvContent. Edit
' branches on the SelectedType code and picks which row's Tag to pass, then refreshes the view.
' The PLU send handlers run a memory status check first, but only for DallazaArgeo scales, and
' send only if the scale reports no error flags.
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Contextual menu"
    ''' <summary>
    ''' Edits the record behind a list view row according to EpCom.SelectedType, then refreshes
    ''' lvContent when EpCom.OK is set. FromPluOverList makes the PLU cases read the row from
    ''' lvArticlesOver instead of lvContent. Cases differ in which row they use: some take the
    ''' selected row and some take the first row, so keep each case's source when changing it.
    ''' </summary>
    Private Sub Edit(Optional FromPluOverList As Boolean = False)
        Select Case PublicVariables.EpCom.SelectedType
            Case "LAB"
                If lvContent.SelectedItems.Count > 0 Then
                    ' Only the selected row's Tag identifies the label, and on success the whole
                    ' label list is rebuilt rather than patched.
                    PublicVariables.EpCom.UpdateLabel(lvContent.SelectedItems(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListLabels(lvContent)
                End If
            Case "HEL"
                ' This case checks Items.Count and passes the Tag of row 0, not of the selected
                ' row, so the first listed record is the one updated.
                If lvContent.Items.Count > 0 Then
                    PublicVariables.EpCom.UpdateHeadingsLegends(lvContent.Items(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListHeadingsLegends(lvContent)
                End If
            Case "FTX"
                ' This is the only case that still acts on an empty list: with no rows it calls
                ' UpdateFreeTexts with 0 instead of skipping. The other cases that test a count do
                ' nothing when it is zero.
                If lvContent.Items.Count > 0 Then PublicVariables.EpCom.UpdateFreeTexts(lvContent.Items(0).Tag) Else PublicVariables.EpCom.UpdateFreeTexts(0)

                ' The reload is outside the If/Else above, so it follows both the row 0 and the
                ' zero-id update whenever OK is set.
                If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListFreeTexts(lvContent)
            Case "OFF"
                If lvContent.Items.Count > 0 Then
                    ' Offers, and below barcodes and VATs, follow the same row 0 pattern as
                    ' headings and legends.
                    PublicVariables.EpCom.UpdateOffers(lvContent.Items(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListOffers(lvContent)
                End If
            Case "CLI"
                If lvContent.Items.Count > 0 Then
                    ' The guard tests Items.Count, but the Tag is read from SelectedItems(0), so
                    ' this line needs a selected row to exist.
                    PublicVariables.EpCom.UpdateCustomers(lvContent.SelectedItems(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListCustomers(lvContent)
                End If
            Case "BAR"
                If lvContent.Items.Count > 0 Then
                    PublicVariables.EpCom.UpdateBarcodes(lvContent.Items(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListBarcodes(lvContent)
                End If
            Case "VAT"
                If lvContent.Items.Count > 0 Then
                    PublicVariables.EpCom.UpdateVATs(lvContent.Items(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListVATs(lvContent)
                End If
            Case "TAR"
                If lvContent.SelectedItems.Count > 0 Then
                    ' Tares use the selected row, as labels do.
                    PublicVariables.EpCom.UpdateTares(lvContent.SelectedItems(0).Tag)
                    If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListTares(lvContent)
                End If
            Case "PLU", "PLUC"
                ' DoIt becomes True only when the list chosen by FromPluOverList has a selection.
                ' SelectedArticle.Id is written there before UpdateArticle(True) runs, because
                ' UpdateArticle takes no id argument.
                Dim DoIt As Boolean = False
                If FromPluOverList Then
                    If lvArticlesOver.SelectedItems.Count > 0 Then
                        DoIt = True
                        PublicVariables.EpCom.SelectedArticle.Id = lvArticlesOver.SelectedItems(0).Tag
                    End If
                Else
                    If lvContent.SelectedItems.Count > 0 Then
                        DoIt = True
                        PublicVariables.EpCom.SelectedArticle.Id = lvContent.SelectedItems(0).Tag
                    End If
                End If

                If DoIt Then
                    PublicVariables.EpCom.UpdateArticle(True)
                    If PublicVariables.EpCom.OK Then
                        ' On success, the edited row is patched in place first. An lvArticlesOver
                        ' row gets only the name in column 1; an lvContent row gets columns 1 to
                        ' 8.
                        If FromPluOverList Then
                            lvArticlesOver.SelectedItems(0).SubItems(1).Text = PublicVariables.EpCom.SelectedArticle.Name
                        Else
                            lvContent.SelectedItems(0).SubItems(1).Text = PublicVariables.EpCom.SelectedArticle.PluNumber
                            lvContent.SelectedItems(0).SubItems(2).Text = PublicVariables.EpCom.SelectedArticle.Code
                            lvContent.SelectedItems(0).SubItems(3).Text = PublicVariables.EpCom.SelectedArticle.Name
                            ' Price is a scaled whole number shown as currency. With Price 1234
                            ' and PriceDecimalPoints 2, 1234 / 10^2 = 12.34, shown with 2
                            ' decimals. TriState.True keeps the leading zero, so Price 5 shows as
                            ' 0.05.
                            lvContent.SelectedItems(0).SubItems(4).Text = FormatCurrency((Convert.ToDouble(PublicVariables.EpCom.SelectedArticle.Price) / (10 ^ PublicVariables.EpCom.Settings.PriceDecimalPoints)), PublicVariables.EpCom.Settings.PriceDecimalPoints, TriState.True)
                            lvContent.SelectedItems(0).SubItems(5).Text = PublicVariables.EpCom.SelectedArticle.EAN13
                            lvContent.SelectedItems(0).SubItems(6).Text = PublicVariables.EpCom.SelectedArticle.BestBefore
                            lvContent.SelectedItems(0).SubItems(7).Text = PublicVariables.EpCom.SelectedArticle.Label.Name
                            lvContent.SelectedItems(0).SubItems(8).Text = PublicVariables.EpCom.SelectedArticle.Family.Name
                        End If

                        Me.Cursor = Cursors.WaitCursor
                        ' After patching, lvContent is rebuilt for SelectedFamily.Id, replacing
                        ' the patched rows. This happens even when the edit came from
                        ' lvArticlesOver. The wait cursor covers only the reload.
                        PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                        Me.Cursor = Cursors.Default
                    End If
                End If
            Case "SCA"
                ' This case, and SEC, SHO and FAM below, read SelectedItems(0) with no count
                ' check. They depend on the caller having verified a selection, as
                ' tsmiListViewEdit_Click does. The Tag is converted with CInt before the scale is
                ' selected by that id.
                PublicVariables.EpCom.SelectActualScale(CInt(lvContent.SelectedItems(0).Tag))
                PublicVariables.EpCom.UpdateScale()
                If PublicVariables.EpCom.OK Then
                    ' Only columns 2 to 4 (name, address, port) are rewritten; columns 0 and 1
                    ' keep their text.
                    lvContent.SelectedItems(0).SubItems(2).Text = PublicVariables.EpCom.SelectedScale.Name
                    lvContent.SelectedItems(0).SubItems(3).Text = PublicVariables.EpCom.SelectedScale.IpAdress
                    lvContent.SelectedItems(0).SubItems(4).Text = PublicVariables.EpCom.SelectedScale.Port
                End If
            Case "SEC"
                PublicVariables.EpCom.SelectedSection.Id = lvContent.SelectedItems(0).Tag
                PublicVariables.EpCom.UpdateSection()
                If PublicVariables.EpCom.OK Then
                    ' Only the name, address and port of a section row are rewritten; its number
                    ' is left as it was.
                    lvContent.SelectedItems(0).SubItems(1).Text = PublicVariables.EpCom.SelectedSection.Name
                    lvContent.SelectedItems(0).SubItems(2).Text = PublicVariables.EpCom.SelectedSection.IP
                    lvContent.SelectedItems(0).SubItems(3).Text = PublicVariables.EpCom.SelectedSection.Port
                End If
            Case "SHO"
                PublicVariables.EpCom.SelectedShop.Id = lvContent.SelectedItems(0).Tag
                PublicVariables.EpCom.UpdateShop()
                ' The shop name sits in column 0 of its row. Most other types keep their name in
                ' column 1.
                If PublicVariables.EpCom.OK Then lvContent.SelectedItems(0).SubItems(0).Text = PublicVariables.EpCom.SelectedShop.Name
            ' SHP has no edit action, so selecting it and choosing edit does nothing.
            Case "SHP"
            Case "FAM"
                PublicVariables.EpCom.SelectedFamily.Id = lvContent.SelectedItems(0).Tag
                PublicVariables.EpCom.UpdateFamily()
                If PublicVariables.EpCom.OK Then lvContent.SelectedItems(0).SubItems(1).Text = PublicVariables.EpCom.SelectedFamily.Name
            Case "TRA"
                If lvContent.SelectedItems.Count > 0 Then
                    ' Traceability, unlike the cases just above, guards on SelectedItems.Count
                    ' itself and passes True to its update, as the PLU case does.
                    PublicVariables.EpCom.SelectedTraceability.Id = lvContent.SelectedItems(0).Tag
                    PublicVariables.EpCom.UpdateTraceability(True)
                    If PublicVariables.EpCom.OK Then lvContent.SelectedItems(0).SubItems(1).Text = PublicVariables.EpCom.SelectedTraceability.Name
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The selection check here is what keeps the unguarded SCA, SEC, SHO and FAM cases in Edit
    ''' from indexing an empty selection. FromPluOverList is left at False, so the PLU cases work on
    ''' lvContent.
    ''' </summary>
    Private Sub tsmiListViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewEdit.Click
        If lvContent.SelectedItems.Count > 0 Then Edit()
    End Sub

    ''' <summary>
    ''' Adding a scale from this context menu does not reload lvContent, unlike the toolbar and list
    ''' view menu versions.
    ''' </summary>
    Private Sub cmsiSectionAddScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiSectionAddScale.Click
        PublicVariables.EpCom.AddScale()
    End Sub

#End Region

#Region "Toolstrips"
    ''' <summary>
    ''' Each toolbar add below reloads the matching list only when EpCom.OK reports success.
    ''' </summary>
    Private Sub tsBtnAddSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddSection.Click
        PublicVariables.EpCom.AddSection()
        If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListSections(lvContent)
    End Sub

    Private Sub tsBtnAddScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddScale.Click
        PublicVariables.EpCom.AddScale()
        If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListScales(lvContent)
    End Sub

    Private Sub tsBtnAddFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddFamily.Click
        PublicVariables.EpCom.AddFamily(Nothing)
        If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListFamilies(lvContent)
    End Sub

    Private Sub tsBtnAddShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddShop.Click
        PublicVariables.EpCom.AddShop()
        If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListShops(lvContent)
    End Sub

    ''' <summary>
    ''' The PLU add differs by type. PLUC passes True as the second argument and reloads by
    ''' SelectedSection.Id; PLU passes False and reloads by SelectedFamily.Id. Any other
    ''' SelectedType does nothing.
    ''' </summary>
    Private Sub tsBtnAddPLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddPLU.Click
        Select Case PublicVariables.EpCom.SelectedType
            Case "PLUC"
                PublicVariables.EpCom.AddArticle(True, True)
                If PublicVariables.EpCom.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    PublicVariables.EpCom.ListArticles_Section(lvContent, PublicVariables.EpCom.SelectedSection.Id)
                    Me.Cursor = Cursors.Default
                End If
            Case "PLU"
                PublicVariables.EpCom.AddArticle(True, False)
                If PublicVariables.EpCom.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                    Me.Cursor = Cursors.Default
                End If
        End Select
    End Sub

#End Region

#Region "Tool strip buttons"
    ''' <summary>
    ''' Clicking the face of the split button opens its drop-down, so it behaves like the arrow.
    ''' </summary>
    Private Sub tsBtnAdd_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAdd.ButtonClick
        tsBtnAdd.ShowDropDown()
    End Sub

#End Region

#Region "New contextual menu"
    ''' <summary>
    ''' The add actions in this menu call EpCom and never refresh lvContent, whatever EpCom.OK
    ''' reports.
    ''' </summary>
    Private Sub cmsiScaleAddPlu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleAddPlu.Click
        PublicVariables.EpCom.AddArticle(True, False)
    End Sub

    Private Sub cmsiShopAddSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiShopAddSection.Click
        PublicVariables.EpCom.AddSection()
    End Sub

    Private Sub cmsiScaleAddFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleAddFamily.Click
        PublicVariables.EpCom.AddFamily(Nothing)
    End Sub

    Private Sub cmsiScalePluAddPlu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScalePluAddPlu.Click
        PublicVariables.EpCom.AddArticle(True, False)
    End Sub

    Private Sub cmsiScalePluAddFamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScalePluAddFamily.Click
        PublicVariables.EpCom.AddFamily(Nothing)
    End Sub

    Private Sub cmsiShopsAddShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiShopsAddShop.Click
        PublicVariables.EpCom.AddShop()
    End Sub

#End Region

#Region "Tool strip menu"
    ''' <summary>
    ''' Same dispatch as the toolbar PLU add, plus scale, section, shop and family adds. The PLUC
    ''' branch here reloads without switching to the wait cursor, unlike the PLU branch.
    ''' </summary>
    Private Sub tsmiListViewAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewAdd.Click
        Select Case PublicVariables.EpCom.SelectedType
            Case "PLUC"
                PublicVariables.EpCom.AddArticle(True, True)
                If PublicVariables.EpCom.OK Then
                    PublicVariables.EpCom.ListArticles_Section(lvContent, PublicVariables.EpCom.SelectedSection.Id)
                End If
            Case "PLU"
                PublicVariables.EpCom.AddArticle(True, False)
                If PublicVariables.EpCom.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                    Me.Cursor = Cursors.Default
                End If
            Case "SCA"
                PublicVariables.EpCom.AddScale()
                If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListScales(lvContent)
            Case "SEC"
                PublicVariables.EpCom.AddSection()
                If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListSections(lvContent)
            Case "SHO"
                PublicVariables.EpCom.AddShop()
                If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListShops(lvContent)
            Case "FAM"
                PublicVariables.EpCom.AddFamily(Nothing)
                If PublicVariables.EpCom.OK Then PublicVariables.EpCom.ListFamilies(lvContent)
        End Select
    End Sub

#End Region

#Region "Send buttons"
    ''' <summary>
    ''' Each single-type send passes False as the first argument and EpCom.SelectedScale as the
    ''' target, and leaves lvContent unchanged afterward.
    ''' </summary>
    Private Sub tsBtnSendFTX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendFTX.Click
        PublicVariables.EpCom.SendScalesFreeTextsToScale(False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendHEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendHEL.Click
        PublicVariables.EpCom.SendScalesHeadingsLegendsToScale(False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendBAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendBAR.Click
        PublicVariables.EpCom.SendScalesBarcodesToScale(False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendVAT.Click
        PublicVariables.EpCom.SendScalesVATsToScale(False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendOFF.Click
        PublicVariables.EpCom.SendScalesOffersToScale(False, PublicVariables.EpCom.SelectedScale)
    End Sub

    ''' <summary>
    ''' Main face of the send split button, handled like tsBtnAdd: it only opens the drop-down.
    ''' </summary>
    Private Sub ToolStripButton9_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSend.ButtonClick
        tsBtnSend.ShowDropDown()
    End Sub

    Private Sub tsBtnSendPLUsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendPLUsAll.Click
        ' Only DallazaArgeo scales get the memory check and the family list reload. Any other scale
        ' type is sent to directly, with no wait cursor and no reload.
        If PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
            ' The wait cursor covers only the memory status check. It is restored before the
            ' possible message box, and set again around the later list reload.
            Me.Cursor = Cursors.WaitCursor
            ' Initializing is True only while the radio button is set to match the All send mode,
            ' and is lowered before the check runs.
            Initializing = True
            rbDallazaModeAll.Checked = True
            Initializing = False
            ' This must run before the test below, because the three Error_ flags on SelectedScale
            ' are read right after it.
            DoDallazaScaleMemoryStatus(cApplication.PluToSend.All, True)
            Me.Cursor = Cursors.Default
            ' Any one of the three flags blocks the send and shows UiText 1595 as a critical
            ' message titled with UiText 1044. When none is set, the send proceeds.
            If PublicVariables.EpCom.SelectedScale.Error_LongTextOversize Or PublicVariables.EpCom.SelectedScale.Error_MaxIngredientsReached Or PublicVariables.EpCom.SelectedScale.Error_MaxProductsReached Then
                MsgBox(PublicVariables.EpCom.MUI.UiText(1595), MsgBoxStyle.Critical, PublicVariables.EpCom.MUI.UiText(1044))
            Else
                ' After this send, lvContent is reloaded by family without reading EpCom.OK,
                ' unlike the context menu sends, which reload only on OK.
                PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
                Me.Cursor = Cursors.WaitCursor
                PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                Me.Cursor = Cursors.Default
            End If
        Else
            ' Other scale types send with no memory check and no reload of lvContent.
            PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
        End If
    End Sub

    ''' <summary>
    ''' Modified sends go straight out for every scale type, without the memory check that All and
    ''' Selected do for DallazaArgeo scales.
    ''' </summary>
    Private Sub tsBtnSendPLUsMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendPLUsMod.Click
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    ''' <summary>
    ''' Same flow as the All button, but with the Selected mode and rbDallazaModeSelected: the
    ''' check, the error test, then the send and family reload.
    ''' </summary>
    Private Sub tsBtnSendPLUsSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendPLUsSel.Click
        If PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
            Me.Cursor = Cursors.WaitCursor
            Initializing = True
            rbDallazaModeSelected.Checked = True
            Initializing = False
            DoDallazaScaleMemoryStatus(cApplication.PluToSend.Selected, True)
            Me.Cursor = Cursors.Default
            If PublicVariables.EpCom.SelectedScale.Error_LongTextOversize Or PublicVariables.EpCom.SelectedScale.Error_MaxIngredientsReached Or PublicVariables.EpCom.SelectedScale.Error_MaxProductsReached Then
                MsgBox(PublicVariables.EpCom.MUI.UiText(1595), MsgBoxStyle.Critical, PublicVariables.EpCom.MUI.UiText(1044))
            Else
                PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
                Me.Cursor = Cursors.WaitCursor
                PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                Me.Cursor = Cursors.Default
            End If
        Else
            PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
        End If
    End Sub

    ''' <summary>
    ''' Customer sends offer All, Modified and Selected for any scale type, with no memory check and
    ''' no reload.
    ''' </summary>
    Private Sub tsBtnSendCustomersAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendCustomersAll.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendCustomersMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendCustomersMod.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Modified, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendCustomersSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendCustomersSel.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    ''' <summary>
    ''' Traceability sends offer only All and Selected; there is no Modified button here.
    ''' </summary>
    Private Sub tsBtnSendTraceabilityAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendTraceabilityAll.Click
        PublicVariables.EpCom.SendScalesTraceabilityToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsBtnSendTraceabilitySel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSendTraceabilitySel.Click
        PublicVariables.EpCom.SendScalesTraceabilityToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
    End Sub

#End Region

#Region "New send contextual menu"
    ''' <summary>
    ''' PLU sends from the scale's PLU menu refresh lvContent by SelectedScale.Id, and only when
    ''' EpCom.OK is set. The toolbar sends refresh by family instead.
    ''' </summary>
    Private Sub cmsiScalePluSendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScalePluSendAll.Click
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
        If PublicVariables.EpCom.OK Then
            Me.Cursor = Cursors.WaitCursor
            PublicVariables.EpCom.ListArticles_Scale(lvContent, PublicVariables.EpCom.SelectedScale.Id)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmsiScalePluSendMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScalePluSendMod.Click
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, PublicVariables.EpCom.SelectedScale)
        If PublicVariables.EpCom.OK Then
            Me.Cursor = Cursors.WaitCursor
            PublicVariables.EpCom.ListArticles_Scale(lvContent, PublicVariables.EpCom.SelectedScale.Id)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmsiScalePluSendSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScalePluSendSel.Click
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
        If PublicVariables.EpCom.OK Then
            Me.Cursor = Cursors.WaitCursor
            PublicVariables.EpCom.ListArticles_Scale(lvContent, PublicVariables.EpCom.SelectedScale.Id)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Sends from the scale menu hold the wait cursor for the duration of the send itself and do
    ''' not refresh any list.
    ''' </summary>
    Private Sub cmsiScaleSendPluAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendPluAll.Click
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmsiScaleSendPluSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendPluSel.Click
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmsiScaleSendPluMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendPluMod.Click
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, PublicVariables.EpCom.SelectedScale)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Customer sends from the scale menu mirror the toolbar customer buttons exactly.
    ''' </summary>
    Private Sub cmsiScaleSendCustomersAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendCustomersAll.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleSendCustomersSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendCustomersSel.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Selected, False, PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleSendCustomersMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiScaleSendCustomersMod.Click
        PublicVariables.EpCom.SendScalesCustomersToScale(cApplication.PluToSend.Modified, False, PublicVariables.EpCom.SelectedScale)
    End Sub

#End Region

#Region "Copy contextual menu"
    ''' <summary>
    ''' Copy receives one string built by plain concatenation, with no separator: this menu item's
    ''' Tag, then the Tag of the selected row's first subitem, then the selected navigator node's
    ''' Name. For example, "A", "7" and "N1" give "A7N1". The code also reads
    ''' tvNavigator.SelectedNode, so a node must be selected.
    ''' </summary>
    Private Sub tsmiListViewCopyPLUSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPLUSelected.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPLUSelected.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' Same key layout as the copy above; only the menu item's own Tag prefix changes what Copy is
    ''' asked to do.
    ''' </summary>
    Private Sub tsmiListViewCopyPLUAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPLUAll.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPLUAll.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' The price, description, expiry, label, tare and VAT items below repeat this pattern; each
    ''' differs only in the prefix Tag it supplies.
    ''' </summary>
    Private Sub tsmiListViewCopyPluItemPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemPrice.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemPrice.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub tsmiListViewCopyPluItemDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemDescription.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemDescription.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub tsmiListViewCopyPluItemExpiry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemExpiry.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemExpiry.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub tsmiListViewCopyPluItemLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemLabel.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemLabel.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub tsmiListViewCopyPluItemTare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemTare.Click
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemTare.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub tsmiListViewCopyPluItemVat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyPluItemVat.Click
        ' The row part of the key comes from SubItems(0).Tag, not the row's own Tag that Edit
        ' uses. The two can hold different values.
        If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.Copy(tsmiListViewCopyPluItemVat.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
    End Sub
#End Region


End Class
