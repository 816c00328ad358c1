' Sets the visible text of the main form's toolbar buttons, context-menu items, group boxes,
' labels, check boxes, radio buttons and tab pages, reading each text by numeric id through
' PublicVariables.EpCom.MUI.UiText. Every assignment runs in order inside the single Try of
' ApplyMUITexts, which returns 0 only when all of them complete. The first exception stops the
' remaining assignments, clears the form-level flag mOk, writes an error entry through
' PublicVariables.iLog and returns -1. Many ids feed several controls, so the text stored under
' one id changes every control that reads it.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All MUI texts Constant.
    ''' </summary>
    ''' <returns>Return Code. Zero</returns>
    Private Function ApplyMUITexts() As Long

        ' Each statement looks up one id and writes the result to one control's Text property, in
        ' the order listed. All statements share this one Try, so an exception in any lookup or
        ' assignment skips every later statement. Controls above the failing line then show their
        ' new text, and those below it keep whatever text they already had. Order also decides the
        ' result when a control is assigned twice, as cmsiScaleAddLabel is.
        Try

            ' The main toolbar buttons take ids 1001 to 1009 in sequence, one id per button, so
            ' none of these nine shares its text with another control.
            tsBtnAgenda.Text = PublicVariables.EpCom.MUI.UiText(1001)           ' "Agenda"
            tsBtnReports.Text = PublicVariables.EpCom.MUI.UiText(1002)           ' "Reports"
            tsBtnFind.Text = PublicVariables.EpCom.MUI.UiText(1003)             ' "Find"
            tsBtnAdd.Text = PublicVariables.EpCom.MUI.UiText(1004)              ' "Add"
            tsBtnAddShop.Text = PublicVariables.EpCom.MUI.UiText(1005)          ' "Add Shop"
            tsBtnAddSection.Text = PublicVariables.EpCom.MUI.UiText(1006)       ' "Add Section"
            tsBtnAddScale.Text = PublicVariables.EpCom.MUI.UiText(1007)         ' "Add Scale"
            tsBtnAddFamily.Text = PublicVariables.EpCom.MUI.UiText(1008)        ' "Add Family"
            tsBtnAddPLU.Text = PublicVariables.EpCom.MUI.UiText(1009)           ' "Add PLU"
            ' Id 1572 is shared by this button, the Send Ingredients button, both ingredient
            ' entries of the scale context menu and lblDallazaIngredients, so all of them show the
            ' same text.
            tsBtnAddING.Text = PublicVariables.EpCom.MUI.UiText(1572)           ' "Add Ingredient"
            tsBtnSendINGs.Text = PublicVariables.EpCom.MUI.UiText(1572)         ' "Ingredient"

            ' Id 1439 feeds both the scale context-menu customer entry and the toolbar customer
            ' button, so the two show the same text.
            cmsiScaleAddCustomer.Text = PublicVariables.EpCom.MUI.UiText(1439)  ' "Add Customer"
            tsBtnAddCustomer.Text = PublicVariables.EpCom.MUI.UiText(1439)      ' "Add Customer"
            cmsiScaleAddLabel.Text = PublicVariables.EpCom.MUI.UiText(1010)     ' "Add Label"
            tsBtnAddLabel.Text = PublicVariables.EpCom.MUI.UiText(1010)         ' "Add Label"
            tsBtnEdit.Text = PublicVariables.EpCom.MUI.UiText(1011)             ' "Edit"
            tsBtnDelete.Text = PublicVariables.EpCom.MUI.UiText(1012)           ' "Delete"
            tsBtnCopy.Text = PublicVariables.EpCom.MUI.UiText(1013)             ' "Copy"
            tsBtnPaste.Text = PublicVariables.EpCom.MUI.UiText(1014)            ' "Paste"
            tsBtnShare.Text = PublicVariables.EpCom.MUI.UiText(1015)            ' "Share"
            tsBtnSend.Text = PublicVariables.EpCom.MUI.UiText(1016)             ' "Send"
            ' The article read and export buttons use 1494, 1524 and 1523, which lie outside the
            ' 1001 to 1027 toolbar run. tsbtReadArticles and tsbtReadArticles2 read different ids,
            ' so their texts can differ even though their inline notes match.
            tsbtReadArticles.Text = PublicVariables.EpCom.MUI.UiText(1494)      ' "Ánagnosi ofelimon"
            tsbtExportArticles.Text = PublicVariables.EpCom.MUI.UiText(1524)      ' "Export ofelimon"
            tsbtReadArticles2.Text = PublicVariables.EpCom.MUI.UiText(1523)      ' "Ánagnosi ofelimon"
            tsBtnSendPLUs.Text = PublicVariables.EpCom.MUI.UiText(1017)         ' "PLUs"
            ' 1018 and 1020 are reused further down by the ingredient, traceability and PLU delete
            ' menus and by the DALLAZA mode radio buttons. 1019 is reused by the ingredient send
            ' menu.
            tsBtnSendPLUsAll.Text = PublicVariables.EpCom.MUI.UiText(1018)      ' "All"
            tsBtnSendPLUsMod.Text = PublicVariables.EpCom.MUI.UiText(1019)      ' "Modified"
            tsBtnSendPLUsSel.Text = PublicVariables.EpCom.MUI.UiText(1020)      ' "Selected"
            ' tsBtnClearAllINGs reads its own id, 1574. No other control in this method uses it.
            tsBtnClearAllINGs.Text = PublicVariables.EpCom.MUI.UiText(1574)  ' "Clear Ingredient".
            tsBtnSendINGsAll.Text = PublicVariables.EpCom.MUI.UiText(1018)      ' "All"
            tsBtnSendINGsMod.Text = PublicVariables.EpCom.MUI.UiText(1019)      ' "Modified"
            tsBtnSendINGsSel.Text = PublicVariables.EpCom.MUI.UiText(1020)      ' "Selected"
            ' The customer send group uses 1440 for the parent and 1441 to 1443 for its children.
            ' The scale context-menu customer send items further down reuse these same four ids.
            tsBtnSendCustomers.Text = PublicVariables.EpCom.MUI.UiText(1440)    ' "Customers"
            ' tsBtnClearAllPLUs reads 1562, which is separate from 1574, the ingredient clear id.
            tsBtnClearAllPLUs.Text = PublicVariables.EpCom.MUI.UiText(1562) ' Clear Plu
            tsBtnSendCustomersAll.Text = PublicVariables.EpCom.MUI.UiText(1441) ' All
            tsBtnSendCustomersMod.Text = PublicVariables.EpCom.MUI.UiText(1442) ' Modified
            tsBtnSendCustomersSel.Text = PublicVariables.EpCom.MUI.UiText(1443) ' Selected

            ' Batch operations and its PLU starting-code item read 1510 and 1511. Neither id is
            ' used elsewhere here.
            tsBtnBatchOperations.Text = PublicVariables.EpCom.MUI.UiText(1510)      ' "Batch operations"
            tsmiBatchPluCode.Text = PublicVariables.EpCom.MUI.UiText(1511)          ' "Change PLU starting code"

            ' The label context menu borrows ids from the scale context menu. 1072 also feeds
            ' cmsiScaleAdd, 1077 feeds cmsiScaleSend, 1249 feeds cmsiScaleCopy and 1252 feeds
            ' cmsiScalePaste, so both menus show the same words for these four entries.
            cmsiScaleLabelsAdd.Text = PublicVariables.EpCom.MUI.UiText(1072)    ' "Add"
            cmsiScaleLabelsSend.Text = PublicVariables.EpCom.MUI.UiText(1077)   ' "Send"
            cmsiScaleLabelsCopy.Text = PublicVariables.EpCom.MUI.UiText(1249)   ' "Copy"
            cmsiScaleLabelsPaste.Text = PublicVariables.EpCom.MUI.UiText(1252)  ' "Paste"
            ' cmsiScaleLabelsAddOne and cmsiScaleLabelsAddDefaults read 1445 and 1446. No other
            ' control in this method reads either id.
            cmsiScaleLabelsAddOne.Text = PublicVariables.EpCom.MUI.UiText(1445) ' "Add"
            cmsiScaleLabelsAddDefaults.Text = PublicVariables.EpCom.MUI.UiText(1446) ' "Add Defaults"

            ' In these send sub-items, 1341 is the only id that is shared: cmsiScaleSendTare reads
            ' it too. 1543 and 1021 to 1024 are read only here.
            tsBtnSendFTX.Text = PublicVariables.EpCom.MUI.UiText(1543)         ' "FTX"
            tsBtnSendHEL.Text = PublicVariables.EpCom.MUI.UiText(1021)         ' "HEL"
            tsBtnSendTare.Text = PublicVariables.EpCom.MUI.UiText(1341)        ' "Tare"
            tsBtnSendBAR.Text = PublicVariables.EpCom.MUI.UiText(1022)         ' "BAR"
            tsBtnSendVAT.Text = PublicVariables.EpCom.MUI.UiText(1023)         ' "VAT"
            tsBtnSendOFF.Text = PublicVariables.EpCom.MUI.UiText(1024)         ' "OFF"
            ' The ids do not follow the button order. About reads 1283 and sits between Settings
            ' (1026) and Exit (1027).
            tsBtnPrint.Text = PublicVariables.EpCom.MUI.UiText(1025)            ' "Print"
            tsBtnSettings.Text = PublicVariables.EpCom.MUI.UiText(1026)         ' "Settings"
            tsBtnAbout.Text = PublicVariables.EpCom.MUI.UiText(1283)            ' "About"
            tsBtnExit.Text = PublicVariables.EpCom.MUI.UiText(1027)             ' "Exit"

            ' The shop context menus use ids 1028 to 1039, one per item. The exception is
            ' cmsiShopEdit, which reads 1248, the same id later given to cmsiScalesFamilyEdit.
            cmsiShopsAdd.Text = PublicVariables.EpCom.MUI.UiText(1028)          ' "Add"
            cmsiShopsAddShop.Text = PublicVariables.EpCom.MUI.UiText(1029)      ' "Add Shop"
            cmsiShopsPaste.Text = PublicVariables.EpCom.MUI.UiText(1030)        ' "Paste"
            cmsiShopsShare.Text = PublicVariables.EpCom.MUI.UiText(1031)        ' "Share"
            cmsiShopAdd.Text = PublicVariables.EpCom.MUI.UiText(1032)           ' "Add"
            cmsiShopAddSection.Text = PublicVariables.EpCom.MUI.UiText(1033)    ' "Add Section"
            cmsiShopEdit.Text = PublicVariables.EpCom.MUI.UiText(1248)          ' "Edit"
            cmsiShopDelete.Text = PublicVariables.EpCom.MUI.UiText(1034)        ' "Delete"
            cmsiShopCopy.Text = PublicVariables.EpCom.MUI.UiText(1035)          ' "Copy"
            cmsiShopCopyShop.Text = PublicVariables.EpCom.MUI.UiText(1036)      ' "Shop"
            cmsiShopCopyStructure.Text = PublicVariables.EpCom.MUI.UiText(1037) ' "Structure"
            cmsiShopPaste.Text = PublicVariables.EpCom.MUI.UiText(1038)         ' "Paste"
            cmsiShopShare.Text = PublicVariables.EpCom.MUI.UiText(1039)         ' "Share"

            ' The section context menu uses ids 1040 to 1071, one per item with no reuse. The
            ' Everyship and Scale Section branches therefore have separate ids for their parallel
            ' All, Plu, Selected and Modified entries, and each can be renamed on its own.
            cmsiSectionAdd.Text = PublicVariables.EpCom.MUI.UiText(1040)        ' "Add"
            cmsiSectionAddScale.Text = PublicVariables.EpCom.MUI.UiText(1041)   ' "Add Scale"
            cmsiSectionEdit.Text = PublicVariables.EpCom.MUI.UiText(1042)       ' "Edit"
            cmsiSectionDelete.Text = PublicVariables.EpCom.MUI.UiText(1043)     ' "Delete"
            cmsiSectionSend.Text = PublicVariables.EpCom.MUI.UiText(1044)       ' "Send"
            cmsiSectionSendES.Text = PublicVariables.EpCom.MUI.UiText(1045)     ' "Everyship "
            cmsiSectionSendESAll.Text = PublicVariables.EpCom.MUI.UiText(1046)  ' "All"
            cmsiSectionSendESPlu.Text = PublicVariables.EpCom.MUI.UiText(1047)  ' "Plu"
            cmsiSectionSendESPluAll.Text = PublicVariables.EpCom.MUI.UiText(1048)           ' "All"
            cmsiSectionSendESPluSel.Text = PublicVariables.EpCom.MUI.UiText(1049)           ' " Selected"
            cmsiSectionSendESPluMod.Text = PublicVariables.EpCom.MUI.UiText(1050)           ' " Modified"
            cmsiSectionSendESVat.Text = PublicVariables.EpCom.MUI.UiText(1051)  ' "Vat"
            cmsiSectionSendESBarcodes.Text = PublicVariables.EpCom.MUI.UiText(1052)         ' "Barcodes"
            cmsiSectionSendESHel.Text = PublicVariables.EpCom.MUI.UiText(1053)  ' "Hellenics"
            cmsiSectionSendESOff.Text = PublicVariables.EpCom.MUI.UiText(1054)  ' "Off"
            cmsiSectionSendESKeys.Text = PublicVariables.EpCom.MUI.UiText(1055) ' "Keys"
            cmsiSectionSendSS.Text = PublicVariables.EpCom.MUI.UiText(1056)     ' "Scale Section"
            cmsiSectionSendSSAll.Text = PublicVariables.EpCom.MUI.UiText(1057)  ' "All"
            cmsiSectionSendSSPlu.Text = PublicVariables.EpCom.MUI.UiText(1058)  ' "Plu"
            cmsiSectionSendSSPluAll.Text = PublicVariables.EpCom.MUI.UiText(1059)           ' "All"
            cmsiSectionSendSSPluSel.Text = PublicVariables.EpCom.MUI.UiText(1060)           ' " Selected"
            cmsiSectionSendSSPluMod.Text = PublicVariables.EpCom.MUI.UiText(1061)           ' " Modified"
            cmsiSectionSendSSVat.Text = PublicVariables.EpCom.MUI.UiText(1062)  ' "Vat"
            cmsiSectionSendSSBarcodes.Text = PublicVariables.EpCom.MUI.UiText(1063)         ' "Barcodes"
            cmsiSectionSendSSHel.Text = PublicVariables.EpCom.MUI.UiText(1064)  ' "Heles"
            cmsiSectionSendSSOff.Text = PublicVariables.EpCom.MUI.UiText(1065)  ' "Off"
            cmsiSectionSendSSKeys.Text = PublicVariables.EpCom.MUI.UiText(1066) ' "Keys"
            cmsiSectionCopy.Text = PublicVariables.EpCom.MUI.UiText(1067)       ' "Copy"
            cmsiSectionCopySection.Text = PublicVariables.EpCom.MUI.UiText(1068)        ' "Section"
            cmsiSectionCopyStructure.Text = PublicVariables.EpCom.MUI.UiText(1069)      ' "Structure"
            cmsiSectionPaste.Text = PublicVariables.EpCom.MUI.UiText(1070)      ' "Paste"
            cmsiSectionShare.Text = PublicVariables.EpCom.MUI.UiText(1071)      ' "Share"

            ' The scale node context menu uses 1072 to 1087, plus 1249 to 1253 for copy, paste and
            ' share. It also uses 1341 and 1372.
            cmsiScaleAdd.Text = PublicVariables.EpCom.MUI.UiText(1072)          ' "Add"
            cmsiScaleAddPlu.Text = PublicVariables.EpCom.MUI.UiText(1073)       ' "Plu"
            cmsiScaleAddFamily.Text = PublicVariables.EpCom.MUI.UiText(1074)    ' "Family"
            ' This runs after cmsiScaleAddLabel was set from id 1010 near the top, and it
            ' overwrites that text. When both statements succeed, the control ends with the 1280
            ' text.
            cmsiScaleAddLabel.Text = PublicVariables.EpCom.MUI.UiText(1280) ' "Label"

            cmsiScaleEdit.Text = PublicVariables.EpCom.MUI.UiText(1075)         ' "Edit"
            cmsiScaleDelete.Text = PublicVariables.EpCom.MUI.UiText(1076)       ' "Delete"
            cmsiScaleSend.Text = PublicVariables.EpCom.MUI.UiText(1077)         ' "Send"
            cmsiScaleSendAll.Text = PublicVariables.EpCom.MUI.UiText(1078)      ' "All"
            cmsiScaleSendPlu.Text = PublicVariables.EpCom.MUI.UiText(1079)      ' "Plu"
            cmsiScaleSendPluAll.Text = PublicVariables.EpCom.MUI.UiText(1080)   ' "All"
            cmsiScaleSendPluSel.Text = PublicVariables.EpCom.MUI.UiText(1081)   ' "Selected"
            cmsiScaleSendPluMod.Text = PublicVariables.EpCom.MUI.UiText(1082)   ' "Modified"
            cmsiScaleAddIngredient.Text = PublicVariables.EpCom.MUI.UiText(1572)     ' "Ingredient"
            cmsiScaleSendIngredients.Text = PublicVariables.EpCom.MUI.UiText(1572)  ' "Ingredient"
            ' The ingredient send children reuse 1080, 1081 and 1082, the ids of
            ' cmsiScaleSendPluAll, Sel and Mod. In this menu the PLU and ingredient sub-items
            ' therefore carry identical texts.
            cmsiScaleSendIngredientsAll.Text = PublicVariables.EpCom.MUI.UiText(1080)    ' "All"
            cmsiScaleSendIngredientsSel.Text = PublicVariables.EpCom.MUI.UiText(1081)    ' "Selected"
            cmsiScaleSendIngredientsMod.Text = PublicVariables.EpCom.MUI.UiText(1082)   ' "Modified"

            ' These customer items read the same ids, 1440 to 1443, as the toolbar customer send
            ' group. Here 1442 is assigned to the Sel item and 1443 to the Mod item.
            cmsiScaleSendCustomers.Text = PublicVariables.EpCom.MUI.UiText(1440)    ' "Customer"
            cmsiScaleSendCustomersAll.Text = PublicVariables.EpCom.MUI.UiText(1441)  ' "All"
            cmsiScaleSendCustomersSel.Text = PublicVariables.EpCom.MUI.UiText(1442)  ' "Selected"
            cmsiScaleSendCustomersMod.Text = PublicVariables.EpCom.MUI.UiText(1443) ' "Modified"

            ' Apart from Tare's 1341, each send entry from 1083 to 1087 reads an id used by no
            ' other control in this method.
            cmsiScaleSendVat.Text = PublicVariables.EpCom.MUI.UiText(1083)          ' "Vat"
            cmsiScaleSendTare.Text = PublicVariables.EpCom.MUI.UiText(1341)         ' "Tare"
            cmsiScaleSendBarcodes.Text = PublicVariables.EpCom.MUI.UiText(1084)     ' "Barcodes"
            cmsiScaleSendHel.Text = PublicVariables.EpCom.MUI.UiText(1085)          ' "Hellenics"
            cmsiScaleSendOff.Text = PublicVariables.EpCom.MUI.UiText(1086)          ' "Off"
            cmsiScaleSendKeys.Text = PublicVariables.EpCom.MUI.UiText(1087)         ' "Keys"
            cmsiScaleCopy.Text = PublicVariables.EpCom.MUI.UiText(1249)             ' "Copy"
            cmsiScaleCopyScale.Text = PublicVariables.EpCom.MUI.UiText(1250)        ' "Scale"
            cmsiScaleCopyStructure.Text = PublicVariables.EpCom.MUI.UiText(1251)    ' "Structure"
            cmsiScalePaste.Text = PublicVariables.EpCom.MUI.UiText(1252)            ' "Paste"
            cmsiScaleShare.Text = PublicVariables.EpCom.MUI.UiText(1253)            ' "Share"
            ' cmsiScaleRead reads 1372, an id not shared with any other control here.
            cmsiScaleRead.Text = PublicVariables.EpCom.MUI.UiText(1372)             ' "Read Codes"

            ' The PLU list context menu uses ids 1088 to 1099. The customer menu below reuses 1088
            ' and 1091 to 1099 and skips only 1089 and 1090, so editing one of those shared texts
            ' renames the entry in both menus.
            cmsiScalePluAdd.Text = PublicVariables.EpCom.MUI.UiText(1088)       ' "Add"
            cmsiScalePluAddPlu.Text = PublicVariables.EpCom.MUI.UiText(1089)    ' "Plu"
            cmsiScalePluAddFamily.Text = PublicVariables.EpCom.MUI.UiText(1090) ' "Family"
            cmsiScalePluSend.Text = PublicVariables.EpCom.MUI.UiText(1091)      ' "Send"
            cmsiScalePluSendAll.Text = PublicVariables.EpCom.MUI.UiText(1092)   ' "All"
            cmsiScalePluSendSel.Text = PublicVariables.EpCom.MUI.UiText(1093)   ' "Selected"
            cmsiScalePluSendMod.Text = PublicVariables.EpCom.MUI.UiText(1094)   ' "Modified"
            cmsiScalePluCopy.Text = PublicVariables.EpCom.MUI.UiText(1095)      ' "Copy"
            cmsiScalePluCopyAll.Text = PublicVariables.EpCom.MUI.UiText(1096)   ' "All"
            cmsiScalePluCopySel.Text = PublicVariables.EpCom.MUI.UiText(1097)   ' "Selected"
            cmsiScalePluPaste.Text = PublicVariables.EpCom.MUI.UiText(1098)     ' "Paste"
            cmsiScalePluShare.Text = PublicVariables.EpCom.MUI.UiText(1099)     ' "Share"

            cmsiScaleCustomersAdd.Text = PublicVariables.EpCom.MUI.UiText(1088) ' "Add"
            cmsiScaleCustomersCopy.Text = PublicVariables.EpCom.MUI.UiText(1095)      ' "Copy"
            cmsiScaleCustomersCopyAll.Text = PublicVariables.EpCom.MUI.UiText(1096)   ' "All"
            cmsiScaleCustomersCopySel.Text = PublicVariables.EpCom.MUI.UiText(1097)   ' "Selected"
            cmsiScaleCustomersPaste.Text = PublicVariables.EpCom.MUI.UiText(1098)     ' "Paste"
            cmsiScaleCustomersSend.Text = PublicVariables.EpCom.MUI.UiText(1091)      ' "Send"
            cmsiScaleCustomersSendAll.Text = PublicVariables.EpCom.MUI.UiText(1092)   ' "All"
            ' Here Mod is assigned before Sel, the reverse of the PLU menu. This has no effect,
            ' because each statement sets only its own control.
            cmsiScaleCustomersSendMod.Text = PublicVariables.EpCom.MUI.UiText(1094)   ' "Modified"
            cmsiScaleCustomersSendSel.Text = PublicVariables.EpCom.MUI.UiText(1093)   ' "Selected"
            cmsiScaleCustomersShare.Text = PublicVariables.EpCom.MUI.UiText(1099)     ' "Share"

            ' The scale item menu reads 1100 to 1104, one id per entry.
            cmsiScaleItemEdit.Text = PublicVariables.EpCom.MUI.UiText(1100)     ' "Edit"
            cmsiScaleItemSend.Text = PublicVariables.EpCom.MUI.UiText(1101)     ' "Send"
            cmsiScaleItemCopy.Text = PublicVariables.EpCom.MUI.UiText(1102)     ' "Copy"
            cmsiScaleItemPaste.Text = PublicVariables.EpCom.MUI.UiText(1103)    ' "Paste"
            cmsiScaleItemShare.Text = PublicVariables.EpCom.MUI.UiText(1104)    ' "Share"

            ' Scales / Family context menu
            cmsiScalesFamilyAdd.Text = PublicVariables.EpCom.MUI.UiText(1105)    ' "Add"
            cmsiScalesFamilyAddPlu.Text = PublicVariables.EpCom.MUI.UiText(1106) ' "Plu"
            cmsiScalesFamilyAddFamily.Text = PublicVariables.EpCom.MUI.UiText(1107) ' "Family"
            ' Family Delete reads 1281, outside the 1105 to 1116 run used by the rest of this
            ' menu. Family Edit is set near the end of the method, from 1248.
            cmsiScalesFamilyDelete.Text = PublicVariables.EpCom.MUI.UiText(1281) ' "Delete"
            cmsiScalesFamilySend.Text = PublicVariables.EpCom.MUI.UiText(1108)   ' "Send"
            cmsScalesFamilySendAll.Text = PublicVariables.EpCom.MUI.UiText(1109) ' "All"
            cmsiScalesFamilySendSelected.Text = PublicVariables.EpCom.MUI.UiText(1110) ' "Selected"
            cmsiScalesFamilySendModified.Text = PublicVariables.EpCom.MUI.UiText(1111) ' "Modified"
            cmsiScalesFamilyCopy.Text = PublicVariables.EpCom.MUI.UiText(1112)   ' "Copy"
            cmsiScalesFamilyCopyAll.Text = PublicVariables.EpCom.MUI.UiText(1113) ' "All"
            cmsiScalesFamilyCopySelected.Text = PublicVariables.EpCom.MUI.UiText(1114) ' "Selected"
            cmsiScalesFamilyPaste.Text = PublicVariables.EpCom.MUI.UiText(1115)  ' "Paste"
            cmsiScalesFamilyShare.Text = PublicVariables.EpCom.MUI.UiText(1116)  ' "Share"

            ' The list-view context menu uses the 1117 to 1138 range.
            tsmiListViewAdd.Text = PublicVariables.EpCom.MUI.UiText(1117)       ' "Add"
            tsmiListViewEdit.Text = PublicVariables.EpCom.MUI.UiText(1118)      ' "Edit"
            tsmiListViewDelete.Text = PublicVariables.EpCom.MUI.UiText(1119)    ' "Delete"
            tsmiListViewSend.Text = PublicVariables.EpCom.MUI.UiText(1120)      ' "Send"

            ' 1121 is read by tsmiListViewCopy and by the copy parents for section, scale, shop
            ' and scale item, so all five show one text whatever their inline notes say. Only the
            ' Object and Structure children get their own ids, 1131 to 1136.
            tsmiListViewCopy.Text = PublicVariables.EpCom.MUI.UiText(1121)      ' "Copy"
            tsmiListViewCopyPLUAll.Text = PublicVariables.EpCom.MUI.UiText(1122)    ' "All"
            tsmiListViewCopyPLUSelected.Text = PublicVariables.EpCom.MUI.UiText(1123)   ' "Selected"
            ' The copy item sub-entries 1124 to 1130 each map to exactly one control.
            tsmiListViewCopyPluItem.Text = PublicVariables.EpCom.MUI.UiText(1124)       ' "Item"
            tsmiListViewCopyPluItemPrice.Text = PublicVariables.EpCom.MUI.UiText(1125)   ' "Price"
            tsmiListViewCopyPluItemExpiry.Text = PublicVariables.EpCom.MUI.UiText(1126) ' "Expiry"
            tsmiListViewCopyPluItemLabel.Text = PublicVariables.EpCom.MUI.UiText(1127)  ' "Label"
            tsmiListViewCopyPluItemDescription.Text = PublicVariables.EpCom.MUI.UiText(1128)    ' "Description"
            tsmiListViewCopyPluItemVat.Text = PublicVariables.EpCom.MUI.UiText(1129)    ' "Vat"
            tsmiListViewCopyPluItemTare.Text = PublicVariables.EpCom.MUI.UiText(1130)    ' "Tare"
            tsmiListViewCopySection.Text = PublicVariables.EpCom.MUI.UiText(1121)       ' "Section"
            tsmiListViewCopySectionObject.Text = PublicVariables.EpCom.MUI.UiText(1131)  ' "Section"
            tsmiListViewCopySectionStructure.Text = PublicVariables.EpCom.MUI.UiText(1132) ' "Structure"
            tsmiListViewCopyScale.Text = PublicVariables.EpCom.MUI.UiText(1121)         ' "Scale"
            tsmiListViewCopyScaleObject.Text = PublicVariables.EpCom.MUI.UiText(1133)   ' "Scale"
            tsmiListViewCopyScaleStructure.Text = PublicVariables.EpCom.MUI.UiText(1134) ' "Structure"
            tsmiListViewCopyShop.Text = PublicVariables.EpCom.MUI.UiText(1121)          ' "Shop"
            tsmiListViewCopyShopObject.Text = PublicVariables.EpCom.MUI.UiText(1135)    ' "Shop"
            tsmiListViewCopyShopStructure.Text = PublicVariables.EpCom.MUI.UiText(1136) ' "Structure"
            tsmiListViewCopyScaleItem.Text = PublicVariables.EpCom.MUI.UiText(1121)     ' "Copy"

            tsmiListViewPaste.Text = PublicVariables.EpCom.MUI.UiText(1137)      ' "Paste"
            tsmiListViewShare.Text = PublicVariables.EpCom.MUI.UiText(1138)      ' "Share"

            ' Common
            cmsiCommonAdd.Text = PublicVariables.EpCom.MUI.UiText(1298)  ' "Add"
            cmsiCommonAddPlu.Text = PublicVariables.EpCom.MUI.UiText(1299)      ' "Plu"
            cmsiCommonSend.Text = PublicVariables.EpCom.MUI.UiText(1300)        ' "Send"
            cmsiCommonSendAll.Text = PublicVariables.EpCom.MUI.UiText(1301)     ' "All"
            ' 1302, 1303 and 1304 form a fixed target set. Each of the nine send branches in this
            ' menu assigns these three ids to its section, every-scale and selected-scales items:
            ' All, the three PLU modes, Vat, Barcodes, Heles, Off and Keys. Editing one of those
            ' texts renames that target in all nine branches.
            cmsiCommonSendAllSec.Text = PublicVariables.EpCom.MUI.UiText(1302)  ' "To Section"
            cmsiCommonSendAllEsc.Text = PublicVariables.EpCom.MUI.UiText(1303)  ' "To Every Scale"
            cmsiCommonSendAllSsc.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"
            cmsiCommonSendPlu.Text = PublicVariables.EpCom.MUI.UiText(1305)     ' "Plu"
            cmsiCommonSendPluAll.Text = PublicVariables.EpCom.MUI.UiText(1306)  ' "All"
            cmsiCommonSendPluSel.Text = PublicVariables.EpCom.MUI.UiText(1307)  ' "Selected"
            cmsiCommonSendPluMod.Text = PublicVariables.EpCom.MUI.UiText(1308)  ' "Modified"
            ' The PLU send entries sit one level deeper than the other data kinds. Each of All,
            ' Selected and Modified has its own three target items.
            cmsiCommonSendPluAllToSection.Text = PublicVariables.EpCom.MUI.UiText(1302) ' "To Section"
            cmsiCommonSendPluAllToEveryScale.Text = PublicVariables.EpCom.MUI.UiText(1303) ' "To Every Scale"
            cmsiCommonSendPluAllToSelScale.Text = PublicVariables.EpCom.MUI.UiText(1304) ' "To Selected Scales"
            cmsiCommonSendPluSelToSection.Text = PublicVariables.EpCom.MUI.UiText(1302) ' "To Section"
            cmsiCommonSendPluSelToEveryScale.Text = PublicVariables.EpCom.MUI.UiText(1303) ' "To Every Scale"
            cmsiCommonSendPluSelToSelScales.Text = PublicVariables.EpCom.MUI.UiText(1304) ' "To Selected Scales"
            cmsiCommonSendPluModToSection.Text = PublicVariables.EpCom.MUI.UiText(1302) ' "To Section"
            cmsiCommonSendPluModToEveryScale.Text = PublicVariables.EpCom.MUI.UiText(1303) ' "To Every Scale"
            cmsiCommonSendPluModToSelScales.Text = PublicVariables.EpCom.MUI.UiText(1304) ' "To Selected Scales"
            cmsiCommonSendVat.Text = PublicVariables.EpCom.MUI.UiText(1309)     ' "Vat"
            cmsiCommonSendVatSec.Text = PublicVariables.EpCom.MUI.UiText(1302)  ' "To Section"
            cmsiCommonSendVatEsc.Text = PublicVariables.EpCom.MUI.UiText(1303)  ' "To Every Scale"
            cmsiCommonSendVatSsc.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"
            cmsiCommonSendBar.Text = PublicVariables.EpCom.MUI.UiText(1310)     ' "Barcodes"
            cmsiCommonSendBarSec.Text = PublicVariables.EpCom.MUI.UiText(1302)  ' "To Section"
            cmsiCommonSendBarEsc.Text = PublicVariables.EpCom.MUI.UiText(1303)  ' "To Every Scale"
            cmsiCommonSendBarSsc.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"
            cmsiCommonSendHel.Text = PublicVariables.EpCom.MUI.UiText(1311)     ' "Heles"
            cmsiCommonSendHelSec.Text = PublicVariables.EpCom.MUI.UiText(1302)  ' "To Section"
            cmsiCommonSendHelEsc.Text = PublicVariables.EpCom.MUI.UiText(1303)  ' "To Every Scale"
            cmsiCommonSendHelSsc.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"
            cmsiCommonSendOff.Text = PublicVariables.EpCom.MUI.UiText(1312)     ' "Off"
            cmsiCommonSendOffSec.Text = PublicVariables.EpCom.MUI.UiText(1302)  ' "To Section"
            cmsiCommonSendOffEsc.Text = PublicVariables.EpCom.MUI.UiText(1303)  ' "To Every Scale"
            cmsiCommonSendOffSsc.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"
            cmsiCommonSendKey.Text = PublicVariables.EpCom.MUI.UiText(1313)     ' "Keys"
            ' The Keys target items carry longer names than their Sec, Esc and Ssc siblings, but
            ' they receive the same three ids.
            cmsiCommonSendKeySection.Text = PublicVariables.EpCom.MUI.UiText(1302) ' "To Section"
            cmsiCommonSendKeyEveryScale.Text = PublicVariables.EpCom.MUI.UiText(1303) ' "To Every Scale"
            cmsiCommonSendKeySelected.Text = PublicVariables.EpCom.MUI.UiText(1304)  ' "To Selected Scales"

            ' Copy, paste and share in this menu read 1314 to 1316. These ids are separate from
            ' the list-view and scale menus.
            cmsiCommonCopy.Text = PublicVariables.EpCom.MUI.UiText(1314)         ' "Copy"
            cmsiCommonPaste.Text = PublicVariables.EpCom.MUI.UiText(1315)        ' "Paste"
            cmsiCommonShare.Text = PublicVariables.EpCom.MUI.UiText(1316)        ' "Share"
            ' Scales / PLU context menu
            cmsiCommonItemsAdd.Text = PublicVariables.EpCom.MUI.UiText(1317)     ' "Add"
            cmsiCommonItemsEdit.Text = PublicVariables.EpCom.MUI.UiText(1318)    ' "Edit"
            cmsiCommonItemsCopy.Text = PublicVariables.EpCom.MUI.UiText(1319)    ' "Copy"
            cmsiCommonItemsPaste.Text = PublicVariables.EpCom.MUI.UiText(1320)   ' "Paste"
            cmsiCommonItemsShare.Text = PublicVariables.EpCom.MUI.UiText(1321)   ' "Share"

            ' In the date and time panel, gbDate1 and gbDate2 share 1335, and both set buttons
            ' share 1339. Each pair shows one caption.
            gbDateAndTime.Text = PublicVariables.EpCom.MUI.UiText(1333)        ' Ἡμερομηνία και ώρα
            gbPackagingDate.Text = PublicVariables.EpCom.MUI.UiText(1334)      ' Ἡμερομηνία συσκευασίας
            gbDate1.Text = PublicVariables.EpCom.MUI.UiText(1335)              ' Ἡμερομηνία:
            gbDate2.Text = PublicVariables.EpCom.MUI.UiText(1335)              ' Ἡμερομηνία:
            gbTime.Text = PublicVariables.EpCom.MUI.UiText(1336)               ' Ὥρα:
            lblHour.Text = PublicVariables.EpCom.MUI.UiText(1337)              ' Ὡ:
            lblMinute.Text = PublicVariables.EpCom.MUI.UiText(1338)            ' Λ:
            btnSetDateTime.Text = PublicVariables.EpCom.MUI.UiText(1339)       ' Ορισμός
            btnSetPackagingDate.Text = PublicVariables.EpCom.MUI.UiText(1339)  ' Ορισμός

            ' Add/Edit Scale form
            gbDecimalPlaces.Text = PublicVariables.EpCom.MUI.UiText(1454)    ' decimal places 
            ' 1455 and 1456 feed both the weight and the price radio pairs, so the Global and
            ' Local choices read the same for both settings. Only the two label captions differ,
            ' 1457 and 1458.
            lblDPWeight.Text = PublicVariables.EpCom.MUI.UiText(1457)        ' Decimal Place Weight
            rbDPWeightGlobal.Text = PublicVariables.EpCom.MUI.UiText(1455)   ' Global 
            rbDPWeightLocal.Text = PublicVariables.EpCom.MUI.UiText(1456)    ' Local 
            lblDPPrice.Text = PublicVariables.EpCom.MUI.UiText(1458)         ' Decimal Place Price
            rbDPPriceGlobal.Text = PublicVariables.EpCom.MUI.UiText(1455)   ' Global 
            rbDPPriceLocal.Text = PublicVariables.EpCom.MUI.UiText(1456)    ' Local 
            ' The ticket settings controls from 1459 to 1467 each read their own id, in ascending
            ' order.
            chkAutomaticTicketReading.Text = PublicVariables.EpCom.MUI.UiText(1459)
            chkInterval.Text = PublicVariables.EpCom.MUI.UiText(1460)
            chkStoreInFile.Text = PublicVariables.EpCom.MUI.UiText(1461)
            lblTicketsFolder.Text = PublicVariables.EpCom.MUI.UiText(1462)
            lblFileStructure.Text = PublicVariables.EpCom.MUI.UiText(1463)
            chkNumberFiles.Text = PublicVariables.EpCom.MUI.UiText(1464)
            lblFieldSeparator.Text = PublicVariables.EpCom.MUI.UiText(1465)
            lblTicketType.Text = PublicVariables.EpCom.MUI.UiText(1466)
            rbTicketsPacking.Text = PublicVariables.EpCom.MUI.UiText(1467)
            ' chkUseCheckDigits reads 1519. The basic-settings check boxes chkUseEan13,
            ' chkUseOnlyCodeNumbers and chkCheckItemBeforeSend read the next ids, 1520 to 1522,
            ' further down.
            chkUseCheckDigits.Text = PublicVariables.EpCom.MUI.UiText(1519)      ' Χρήση των τελευταίων 5 ψηφίων κωδικού
            lblScaleSection.Text = PublicVariables.EpCom.MUI.UiText(1213)        ' Τμήμα
            lblScaleName.Text = PublicVariables.EpCom.MUI.UiText(1214)     ' Όνομα
            ' Label11 reads 1215, between the section and name labels (1213, 1214) and the number
            ' label (1216).
            Label11.Text = PublicVariables.EpCom.MUI.UiText(1215)     ' Ενεργός
            lblScaleNumber.Text = PublicVariables.EpCom.MUI.UiText(1216)     ' Αριθμός
            lblScaleIpAddress.Text = PublicVariables.EpCom.MUI.UiText(1217)  ' Ημορφία ΙΡ
            lblScalePort.Text = PublicVariables.EpCom.MUI.UiText(1218)       ' Θύρα
            ' 1468 is read both by btnOk and by tsBtnApply on the tickets tab, so the two buttons
            ' share one caption.
            btnOk.Text = PublicVariables.EpCom.MUI.UiText(1468)              ' Επεξογασία
            tsBtnTickets.Text = PublicVariables.EpCom.MUI.UiText(1469)       ' Ετικέτες

            ' Tickest Tab
            tsLblOrderGlobal.Text = PublicVariables.EpCom.MUI.UiText(1474)
            tsLblOrderLocal.Text = PublicVariables.EpCom.MUI.UiText(1474)
            tsLblBatchGlobal.Text = PublicVariables.EpCom.MUI.UiText(1475)
            tsLblBatchLocal.Text = PublicVariables.EpCom.MUI.UiText(1475)
            tsBtnApply.Text = PublicVariables.EpCom.MUI.UiText(1468)

            ' The manual and automatic ticket reading buttons read 1480 to 1483, and
            ' gbBasicSettings reads 1484.
            tsBtnManualReadTickets2.Text = PublicVariables.EpCom.MUI.UiText(1480)
            tsBtnManualClearTickets2.Text = PublicVariables.EpCom.MUI.UiText(1481)
            tsBtnStartAutomaticTicketReading2.Text = PublicVariables.EpCom.MUI.UiText(1482)
            tsBtnStopAutomaticTicketReading2.Text = PublicVariables.EpCom.MUI.UiText(1483)
            gbBasicSettings.Text = PublicVariables.EpCom.MUI.UiText(1484)
            chkUseEan13.Text = PublicVariables.EpCom.MUI.UiText(1520)
            chkUseOnlyCodeNumbers.Text = PublicVariables.EpCom.MUI.UiText(1521)
            chkCheckItemBeforeSend.Text = PublicVariables.EpCom.MUI.UiText(1522)
            chkDefaultScale.Text = PublicVariables.EpCom.MUI.UiText(1547)

            ' The three character-removal check boxes read 1541, 1545 and 1546. None of these ids
            ' is shared.
            chkRemoveChars.Text = PublicVariables.EpCom.MUI.UiText(1541)
            chkRemoveChars_Dlzne.Text = PublicVariables.EpCom.MUI.UiText(1545)
            chkRemoveChars_Makcene.Text = PublicVariables.EpCom.MUI.UiText(1546)

            ' Traceability send has a parent from 1555 and only All and Selected children. No
            ' Modified item is set for it here.
            tsBtnSendTraceability.Text = PublicVariables.EpCom.MUI.UiText(1555)
            tsBtnSendTraceabilityAll.Text = PublicVariables.EpCom.MUI.UiText(1018)
            tsBtnSendTraceabilitySel.Text = PublicVariables.EpCom.MUI.UiText(1020)

            ' context menu PLU
            cmsiScalePluDelete.Text = PublicVariables.EpCom.MUI.UiText(1012)
            cmsiScalePluDeleteAll.Text = PublicVariables.EpCom.MUI.UiText(1018)
            cmsiScalePluSelected.Text = PublicVariables.EpCom.MUI.UiText(1020)

            ' cmsiScalesFamilyEdit gets 1248, the same id as cmsiShopEdit. It is set here rather
            ' than in the family menu block.
            cmsiScalesFamilyEdit.Text = PublicVariables.EpCom.MUI.UiText(1248)

            ' DALLAZA Memory Mode Texts
            gbDallaza_MemoryMode.Text = PublicVariables.EpCom.MUI.UiText(1585)
            rbDallazaMemoryProductsOnly.Text = PublicVariables.EpCom.MUI.UiText(1586)
            rbDallazaMemoryFixedProducts.Text = PublicVariables.EpCom.MUI.UiText(1587)
            rbDallazaMemoryFixedIngredients.Text = PublicVariables.EpCom.MUI.UiText(1588)
            rbDallazaMemoryDynamic.Text = PublicVariables.EpCom.MUI.UiText(1589)
            lblDallazaProductsCaption.Text = PublicVariables.EpCom.MUI.UiText(1590)
            lblDallazaIngredientsCaption.Text = PublicVariables.EpCom.MUI.UiText(1591)
            gbDallazaCodePage.Text = PublicVariables.EpCom.MUI.UiText(1592)
            lblDallazaCodePage.Text = PublicVariables.EpCom.MUI.UiText(1593)
            ' Uses the same id, 1585, as gbDallaza_MemoryMode.
            lblDallazaAllocation.Text = PublicVariables.EpCom.MUI.UiText(1585)
            rbDallazaModeAll.Text = PublicVariables.EpCom.MUI.UiText(1018)
            rbDallazaModeSelected.Text = PublicVariables.EpCom.MUI.UiText(1020)
            lblDallazaIngredients.Text = PublicVariables.EpCom.MUI.UiText(1572)
            lblDallazaTextsOver.Text = PublicVariables.EpCom.MUI.UiText(1594)

            ' Ingredients Tab 
            chkDecodeIngredientsToWords.Text = PublicVariables.EpCom.MUI.UiText(1596)
            lblPrinterLineLength.Text = PublicVariables.EpCom.MUI.UiText(1597)

            chkDontCreateIngredientsSpaces.Text = PublicVariables.EpCom.MUI.UiText(1610)


            lblTextBlocks.Text = PublicVariables.EpCom.MUI.UiText(1599)
            ' tpTextBlocks and tpPrintFormat are tab page captions. They are set the same way as
            ' every other control, through their Text property.
            tpTextBlocks.Text = PublicVariables.EpCom.MUI.UiText(1605)
            tpPrintFormat.Text = PublicVariables.EpCom.MUI.UiText(1600)
            lblSpacing.Text = PublicVariables.EpCom.MUI.UiText(1601)
            lblFontSize.Text = PublicVariables.EpCom.MUI.UiText(1602)

            ' chkRotate90Deg and lblbLbelHeight read 1609 and 1608. These are the last texts
            ' applied before success is recorded.
            chkRotate90Deg.Text = PublicVariables.EpCom.MUI.UiText(1609)
            lblbLbelHeight.Text = PublicVariables.EpCom.MUI.UiText(1608)
            ' This is reached only when every assignment above completed. Assigning to the
            ' function name sets the return value to 0, and the method then leaves through the
            ' empty Finally.
            ApplyMUITexts = 0

        Catch ex As Exception
            ' mOk is cleared only on failure. A successful run never touches it, so its value
            ' after a good call is whatever it held before.
            mOk = False
            ' The log entry records this file and method name, the machine name, the current
            ' application user's name, and the exception's source and message. The two "0"
            ' arguments and the trailing Nothing are passed as fixed values.
            PublicVariables.iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ' -1 means the run stopped part way. Controls assigned after the failing statement may
            ' still show their previous text.
            Return -1
        Finally
        End Try

    End Function 'ApplyMUITexts

End Class
