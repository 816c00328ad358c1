' Routes menu and toolbar clicks on the main form to EpCom, which does the copying, pasting,
' adding, deleting and sending. Copy and paste handlers build one key string and hand it to
' EpCom.Copy or EpCom.Paste. The key joins the clicked item's Tag, often the first cell Tag of the
' first selected row in lvContent, and the Name of the selected node in tvNavigator. Send handlers
' choose a target (EpCom.SelectedScale, every scale, or the selected scales) and pass flags that
' choose what goes out. Several handlers read EpCom.SelectedType to decide what to do. Some read
' EpCom.OK after a call and refill lvContent through an EpCom list method only when OK is set, so
' state kept in EpCom ties each action to its refresh.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The copy key is the menu Tag, then the Tag of the first cell of the first selected row, then
    ''' the tree node Name, in that order. With Tags "A" and "B" and node Name "C" the key is "ABC".
    ''' Only the first selected row counts when several are selected. The count check keeps
    ''' SelectedItems(0) from being read on an empty selection. A Tag that is Nothing adds an empty
    ''' string under the &amp; operator, so the key simply gets shorter.
    ''' </summary>
    Private Sub tsmiListViewCopyScaleObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyScaleObject.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyScaleObject.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    ''' <summary>
    ''' Same key layout as the scale object copy; only the menu item whose Tag leads the key
    ''' differs, so the two keys differ only in their leading part.
    ''' </summary>
    Private Sub tsmiListViewCopyScaleStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyScaleStructure.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyScaleStructure.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    ''' <summary>
    ''' Section counterpart of the scale copies: this item's Tag, then the first selected row's
    ''' first-cell Tag, then the selected tree node Name.
    ''' </summary>
    Private Sub tsmiListViewCopySectionObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopySectionObject.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopySectionObject.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    Private Sub tsmiListViewCopySectionStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopySectionStructure.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopySectionStructure.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    ''' <summary>
    ''' Shop counterpart of the same pattern; like the others it needs both a row in lvContent and a
    ''' node in tvNavigator, but only the row is checked here.
    ''' </summary>
    Private Sub tsmiListViewCopyShopObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyShopObject.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyShopObject.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    Private Sub tsmiListViewCopyShopStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyShopStructure.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyShopStructure.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    ''' <summary>
    ''' Tree context menu copies take no list row. The key is just the item's Tag followed by the
    ''' selected node Name, so they need a node selected in tvNavigator but nothing in lvContent.
    ''' With Tag "A" and node Name "C" the key is "AC".
    ''' </summary>
    Private Sub cmsiScaleCopyScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCopyScale.Click
        EpCom.Copy(cmsiScaleCopyScale.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScaleCopyStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleCopyStructure.Click
        EpCom.Copy(cmsiScaleCopyStructure.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScaleItemCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleItemCopy.Click
        EpCom.Copy(cmsiScaleItemCopy.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' The copy-all and copy-selected PLU items build keys of the same shape, so the two keys
    ''' differ only in the Tag each item carries.
    ''' </summary>
    Private Sub cmsiScalePluCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalePluCopyAll.Click
        EpCom.Copy(cmsiScalePluCopyAll.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScalePluCopySel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalePluCopySel.Click
        EpCom.Copy(cmsiScalePluCopySel.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' Family copy-all and copy-selected follow the same Tag plus node Name pattern as the PLU pair
    ''' above.
    ''' </summary>
    Private Sub cmsiScalesFamilyCopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyCopyAll.Click
        EpCom.Copy(cmsiScalesFamilyCopyAll.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScalesFamilyCopySelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyCopySelected.Click
        EpCom.Copy(cmsiScalesFamilyCopySelected.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiSectionCopySection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionCopySection.Click
        EpCom.Copy(cmsiSectionCopySection.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiSectionCopyStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionCopyStructure.Click
        EpCom.Copy(cmsiSectionCopyStructure.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiShopCopyShop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiShopCopyShop.Click
        EpCom.Copy(cmsiShopCopyShop.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiShopCopyStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiShopCopyStructure.Click
        EpCom.Copy(cmsiShopCopyStructure.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' Paste handlers mirror the tree copies: the item Tag plus the selected node Name, passed to
    ''' EpCom.Paste instead of EpCom.Copy.
    ''' </summary>
    Private Sub cmsiScalePaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalePaste.Click
        EpCom.Paste(cmsiScalePaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScalePluPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalePluPaste.Click
        EpCom.Paste(cmsiScalePluPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiScalesFamilyPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyPaste.Click
        EpCom.Paste(cmsiScalesFamilyPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiSectionPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionPaste.Click
        EpCom.Paste(cmsiSectionPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiShopPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiShopPaste.Click
        EpCom.Paste(cmsiShopPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiShopsPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiShopsPaste.Click
        EpCom.Paste(cmsiShopsPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    ''' <summary>
    ''' With a row selected, the key carries that row's first-cell Tag between the menu Tag and the
    ''' node Name. With no row selected, that middle part is dropped, so this one menu item can
    ''' produce two key shapes.
    ''' </summary>
    Private Sub tsmiListViewPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewPaste.Click
        If lvContent.SelectedItems.Count > 0 Then
            ' Any exception from EpCom.Paste is caught and dropped in both branches, so the click
            ' ends without a message and lvContent is not refreshed here.
            Try
                'Paste stuff comming from a line
                EpCom.Paste(tsmiListViewPaste.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
            Catch ex As Exception
            End Try
        Else
            Try
                'Paste stuff comming from the places containing more then one line
                EpCom.Paste(tsmiListViewPaste.Tag & tvNavigator.SelectedNode.Name)
            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The family menu calls AddArticle with True, False, while the common menu handlers further
    ''' down pass True, True.
    ''' </summary>
    Private Sub cmsiScalesFamilyAddPlu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyAddPlu.Click
        EpCom.AddArticle(True, False)
    End Sub

    Private Sub cmsiScalesFamilyAddFamily_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyAddFamily.Click
        ' AddFamily gets Nothing as its only argument, and the list is not reloaded afterwards in
        ' this handler.
        EpCom.AddFamily(Nothing)
    End Sub

    Private Sub cmsiScaleItemPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleItemPaste.Click
        ' Pastes first, then refreshes lvContent based on EpCom.SelectedType, and only when
        ' EpCom.OK is set after the paste.
        EpCom.Paste(cmsiScaleItemPaste.Tag & tvNavigator.SelectedNode.Name)

        ' For "LAB", "HEL", "OFF", "BAR" and "VAT" the matching EpCom list method refills
        ' lvContent. "PLU", "SCA", "SEC", "SHO", "SHP", "FAM" and any other value leave lvContent
        ' as it is, even after a paste that set OK.
        Select Case EpCom.SelectedType
            Case "LAB"
                If EpCom.OK Then
                    EpCom.ListLabels(lvContent)
                End If
            Case "HEL"
                If EpCom.OK Then
                    EpCom.ListHeadingsLegends(lvContent)
                End If
            Case "OFF"
                If EpCom.OK Then
                    EpCom.ListOffers(lvContent)
                End If
            Case "BAR"
                If EpCom.OK Then
                    EpCom.ListBarcodes(lvContent)
                End If
            Case "VAT"
                If EpCom.OK Then
                    EpCom.ListVATs(lvContent)
                End If
            Case "PLU"
            Case "SCA"
            Case "SEC"
            Case "SHO"
            Case "SHP"
            Case "FAM"
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Adds a label and reloads the label list only when EpCom.OK is set afterwards; when OK is not
    ''' set, lvContent keeps its old rows.
    ''' </summary>
    Private Sub tsBtnAddLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAddLabel.Click
        EpCom.AddLabel()
        If EpCom.OK Then
            EpCom.ListLabels(lvContent)
        End If

    End Sub

    Private Sub tsBtnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnSettings.Click
        ' ApplyMUITexts runs only after UpdateSettings returns, so it sees whatever the settings
        ' call changed.
        EpCom.UpdateSettings()
        ApplyMUITexts()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        EpCom.test()
    End Sub

    Private Sub cmsiScaleSendAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendAll.Click
        ' All PLUs go first, for EpCom.SelectedScale. The first argument is False here, as it is
        ' in every single-scale send in this form.
        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)
        ' For a DallazaArgeo scale only the PLUs sent above go out. Every other scale type also gets
        ' barcodes, headings and legends, offers and VAT, in that order, each as its own call.
        If EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
        Else
            EpCom.SendScalesBarcodesToScale(False, EpCom.SelectedScale)
            EpCom.SendScalesHeadingsLegendsToScale(False, EpCom.SelectedScale)
            EpCom.SendScalesOffersToScale(False, EpCom.SelectedScale)
            EpCom.SendScalesVATsToScale(False, EpCom.SelectedScale)
        End If
    End Sub

    ''' <summary>
    ''' Each single-type send reuses the call the send-all handler makes for that type on
    ''' EpCom.SelectedScale, so a change to one call's arguments should be matched in both places.
    ''' </summary>
    Private Sub cmsiScaleSendVat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendVat.Click
        EpCom.SendScalesVATsToScale(False, EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleSendBarcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendBarcodes.Click
        EpCom.SendScalesBarcodesToScale(False, EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleSendHel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendHel.Click
        EpCom.SendScalesHeadingsLegendsToScale(False, EpCom.SelectedScale)
    End Sub

    Private Sub cmsiScaleSendOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleSendOff.Click
        EpCom.SendScalesOffersToScale(False, EpCom.SelectedScale)
    End Sub

    ''' <summary>
    ''' Every-scale sends take seven arguments. Whenever the first is True in this form, the second
    ''' is 0 and the four flags after it are all False. The section menu handlers pass False as the
    ''' last argument.
    ''' </summary>
    Private Sub cmsiSectionSendESAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESAll.Click
        EpCom.SendToEveryScale(True, 0, False, False, False, False, False)
    End Sub
    ''' <summary>
    ''' PLU sends put a PluToSend value (All, Selected or Modified) in the second place and leave
    ''' the first and the four type flags False.
    ''' </summary>
    Private Sub cmsiSectionSendESPluAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESPluAll.Click
        EpCom.SendToEveryScale(False, cApplication.PluToSend.All, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendESPluSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESPluSel.Click
        EpCom.SendToEveryScale(False, cApplication.PluToSend.Selected, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendESPluMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESPluMod.Click
        EpCom.SendToEveryScale(False, cApplication.PluToSend.Modified, False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' Single-type sends set exactly one of the third to sixth arguments, each with 0 as the second
    ''' argument. The third is set in the handler named for VAT, the fourth for barcodes, the fifth
    ''' for offers, and the sixth for headings and legends.
    ''' </summary>
    Private Sub cmsiSectionSendESVat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESVat.Click
        EpCom.SendToEveryScale(False, 0, True, False, False, False, False)
    End Sub

    Private Sub cmsiSectionSendESBarcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESBarcodes.Click
        EpCom.SendToEveryScale(False, 0, False, True, False, False, False)
    End Sub
    Private Sub cmsiSectionSendESOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESOff.Click
        EpCom.SendToEveryScale(False, 0, False, False, True, False, False)
    End Sub
    Private Sub cmsiSectionSendESHel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendESHel.Click
        EpCom.SendToEveryScale(False, 0, False, False, False, True, False)
    End Sub

    ''' <summary>
    ''' SendToSelectedScales takes the same seven arguments in the same order. Each SS handler
    ''' matches the ES handler with the same suffix except for the method it calls.
    ''' </summary>
    Private Sub cmsiSectionSendSSAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSAll.Click
        EpCom.SendToSelectedScales(True, 0, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSPluAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSPluAll.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.All, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSPluSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSPluSel.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.Selected, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSPluMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSPluMod.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.Modified, False, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSVat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSVat.Click
        EpCom.SendToSelectedScales(False, 0, True, False, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSBarcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSBarcodes.Click
        EpCom.SendToSelectedScales(False, 0, False, True, False, False, False)
    End Sub
    Private Sub cmsiSectionSendSSOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSOff.Click
        EpCom.SendToSelectedScales(False, 0, False, False, True, False, False)
    End Sub
    Private Sub cmsiSectionSendSSHel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiSectionSendSSHel.Click
        EpCom.SendToSelectedScales(False, 0, False, False, False, True, False)
    End Sub

    Private Sub tsBtnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnAbout.Click
        ' ShowDialog is modal, so the main form waits until About is closed.
        My.Forms.About.ShowDialog()
    End Sub

    Private Sub cmsiScaleAddLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleAddLabel.Click
        ' Unlike the toolbar label button, this handler does not check EpCom.OK or reload
        ' lvContent after AddLabel.
        EpCom.AddLabel()
    End Sub

    Private Sub cmsiScaleItemSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScaleItemSend.Click
        ' Only barcodes, VAT, headings and legends, free texts, offers and tares can be sent from
        ' here. Any other selected type falls through and sends nothing.
        Select Case EpCom.SelectedType
            Case "BAR"
                EpCom.SendScalesBarcodesToScale(False, EpCom.SelectedScale)
            Case "VAT"
                EpCom.SendScalesVATsToScale(False, EpCom.SelectedScale)
            Case "HEL"
                EpCom.SendScalesHeadingsLegendsToScale(False, EpCom.SelectedScale)
            Case "FTX"
                EpCom.SendScalesFreeTextsToScale(False, EpCom.SelectedScale)
            Case "OFF"
                EpCom.SendScalesOffersToScale(False, EpCom.SelectedScale)
            Case "TAR"
                ' Tares are the only send in this block with a third argument, passed as False.
                EpCom.SendScalesTaresToScale(False, EpCom.SelectedScale, False)

        End Select
    End Sub

    Private Sub cmsiScalesFamilyDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiScalesFamilyDelete.Click
        ' Deletes by the Id of EpCom.SelectedFamily, so a family must be selected. The family list
        ' is then reloaded without checking EpCom.OK.
        EpCom.DeleteFamily(EpCom.SelectedFamily.Id, False)
        EpCom.ListFamilies(lvContent)
    End Sub

    ''' <summary>
    ''' Family copies use the same three-part key as the scale, section and shop row copies, guarded
    ''' by the same row check.
    ''' </summary>
    Private Sub tsmiListViewCopyFamilyObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyFamilyObject.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyFamilyObject.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    Private Sub tsmiListViewCopyFamilyStructure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyFamilyStructure.Click
        If lvContent.SelectedItems.Count > 0 Then
            EpCom.Copy(tsmiListViewCopyFamilyStructure.Tag & lvContent.SelectedItems(0).SubItems(0).Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    Private Sub tsmiListViewCopyScaleItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiListViewCopyScaleItem.Click
        ' When EpCom.SelectedType is "CLI", the key puts the node Name before the row's own Tag
        ' (the item's Tag, not its first cell's). Nothing is copied if no row is selected. For
        ' example, Tag "A", node "C" and row Tag "R" give "ACR".
        If EpCom.SelectedType = "CLI" Then
            If lvContent.SelectedItems.Count > 0 Then
                EpCom.Copy(tsmiListViewCopyScaleItem.Tag & tvNavigator.SelectedNode.Name & lvContent.SelectedItems(0).Tag)
            End If
        Else
            ' For any other type the row selection is ignored, and the key is the Tag plus the
            ' node Name alone.
            EpCom.Copy(tsmiListViewCopyScaleItem.Tag & tvNavigator.SelectedNode.Name)
        End If
    End Sub

    Private Sub cmsiCommonAddPlu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonAddPlu.Click
        ' Common menu adds pass True, True to AddArticle, unlike the family menu's True, False.
        EpCom.AddArticle(True, True)
    End Sub

    Private Sub cmsiCommonItemsEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonItemsEdit.Click
        Edit(False)
    End Sub

    Private Sub cmsiCommonItemsAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiCommonItemsAdd.Click
        ' Only "PLUC" adds anything; any other selected type makes this item do nothing.
        Select Case EpCom.SelectedType
            Case "PLUC"
                EpCom.AddArticle(True, True)
        End Select
    End Sub

    Private Sub cmsiCommonSendAllSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendAllSec.Click

    End Sub

    Private Sub cmsiCommonSendAllEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendAllEsc.Click
        ' Common menu sends match the section menu ones argument for argument, except that the
        ' last argument is True.
        EpCom.SendToEveryScale(True, 0, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendAllSsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendAllSsc.Click
        EpCom.SendToSelectedScales(True, 0, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendPluAllToSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluAllToSection.Click

    End Sub

    Private Sub cmsiCommonSendPluAllToEveryScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluAllToEveryScale.Click
        EpCom.SendToEveryScale(False, cApplication.PluToSend.All, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendPluAllToSelScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluAllToSelScale.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.All, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendVatSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendVatSec.Click

    End Sub

    ''' <summary>
    ''' VAT, barcode, heading and legend, and offer sends here use the same flag positions as the
    ''' section menu, each with True last.
    ''' </summary>
    Private Sub cmsiCommonSendVatEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendVatEsc.Click
        EpCom.SendToEveryScale(False, 0, True, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendVatSsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendVatSsc.Click
        EpCom.SendToSelectedScales(False, 0, True, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendBarSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendBarSec.Click

    End Sub

    Private Sub cmsiCommonSendBarEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendBarEsc.Click
        EpCom.SendToEveryScale(False, 0, False, True, False, False, True)
    End Sub

    Private Sub cmsiCommonSendBarSsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendBarSsc.Click
        EpCom.SendToSelectedScales(False, 0, False, True, False, False, True)
    End Sub

    Private Sub cmsiCommonSendHelSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendHelSec.Click

    End Sub

    Private Sub cmsiCommonSendHelEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendHelEsc.Click
        EpCom.SendToEveryScale(False, 0, False, False, False, True, True)
    End Sub

    Private Sub cmsiCommonSendHelSsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendHelSsc.Click
        EpCom.SendToSelectedScales(False, 0, False, False, False, True, True)
    End Sub

    Private Sub cmsiCommonSendOffSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendOffSec.Click

    End Sub

    Private Sub cmsiCommonSendOffEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendOffEsc.Click
        EpCom.SendToEveryScale(False, 0, False, False, True, False, True)
    End Sub

    Private Sub cmsiCommonSendOffSsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonSendOffSsc.Click
        EpCom.SendToSelectedScales(False, 0, False, False, True, False, True)
    End Sub

    Private Sub cmsiCommonSendPluSelToEveryScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluSelToEveryScale.Click
        ' Selected and Modified PLU sends follow the All pattern, differing only in the PluToSend
        ' value in the second place.
        EpCom.SendToEveryScale(False, cApplication.PluToSend.Selected, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendPluModToEveryScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluModToEveryScale.Click
        EpCom.SendToEveryScale(False, cApplication.PluToSend.Modified, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendPluSelToSelScales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluSelToSelScales.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.Selected, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonSendPluModToSelScales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonSendPluModToSelScales.Click
        EpCom.SendToSelectedScales(False, cApplication.PluToSend.Modified, False, False, False, False, True)
    End Sub

    Private Sub cmsiCommonItemsCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsiCommonItemsCopy.Click
        ' Copies from the common items menu key only on this item's Tag and the node Name, with no
        ' list row involved.
        EpCom.Copy(cmsiCommonItemsCopy.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiCommonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonCopy.Click
        EpCom.Copy(cmsiScaleCopyStructure.Tag & tvNavigator.SelectedNode.Name)
    End Sub

    Private Sub cmsiCommonPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiCommonPaste.Click
        ' The common paste builds the same Tag plus node Name key as the tree paste handlers.
        EpCom.Paste(cmsiCommonPaste.Tag & tvNavigator.SelectedNode.Name)
    End Sub

End Class
