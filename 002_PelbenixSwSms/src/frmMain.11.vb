' Event handlers of the main form for ticket reading, order and batch number entry, navigator tree
' expand state, numeric input filters and the scale-type settings panel. Most handlers forward to
' the shared PublicVariables.EpCom object and its SelectedScale, so many of them need a scale to
' be selected first. The UseGlobalOrderNumber and UseGlobalBatchNumber flags decide whether each
' number comes from global settings or from the scale. TextChanged enables Apply, Apply stores the
' numbers, and the start-reading button checks those stored values before it calls
' StartReadingTickets. Clearing a scale's tickets reads them first, and a one-second timer then
' waits for reading to finish before it erases them.
Imports System.Data.OleDb
Imports ADOX
Imports System.IO.Ports
Imports System.Xml.Serialization

Imports System.Runtime.Remoting

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Starts automatic ticket reading only if every number needed by the current global/local mode
    ''' is filled in and at least one scale is set up for reading. Otherwise it warns and lists the
    ''' scales that are not ready.
    ''' </summary>
    Private Sub tsBtnStartAutomaticTicketReading2_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnStartAutomaticTicketReading2.Click
        ' Stays True unless a required order or batch number is blank or no scale can be read;
        ' only then does StartReadingTickets run.
        Dim AllScalesReadyOrder As Boolean

        AllScalesReadyOrder = True
        Dim msgresult As MsgBoxResult
        Dim msgstr As String = ""

        Dim bStop As Boolean = False
        Dim sShopName As String = ""
        Dim sScaleValid As String = ""

        ' When both numbers are global, only the two global settings are checked and no per-scale
        ' list is built, so msgstr stays empty and a failure shows only the general text.
        If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            If Trim(PublicVariables.EpCom.Settings.LastGlobalBatchNumber) = "" Or Trim(PublicVariables.EpCom.Settings.LastGlobalOrderNumber) = "" Then
                AllScalesReadyOrder = False
            End If
        Else
            'Prejdi cez vsetky obchody
            'Prejdi cez vsetky oddelenia
            'Prejdi cez vsetky vahy
            'zisti ci su zadane hodnoty pre Order Number a Batch Number
            For Each Shop As cShop In PublicVariables.EpCom.Shops
                For Each Section As cSection In Shop.Sections
                    For Each Scale As cScale In Section.Scales

                        ' Only scales with AutoTicketReading take part, and for each of them only
                        ' the numbers that are not global must be non-blank after trimming.
                        If Scale.AutoTicketReading Then

                            bStop = False
                            ' Holds the scale's Name, which labels this scale's line in the
                            ' warning.
                            sShopName = Scale.Name
                            sScaleValid = ""

                            If Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
                                If Trim(Scale.LastOrderNumber) = "" Then
                                    bStop = True
                                    sScaleValid = " - " & PublicVariables.EpCom.MUI.UiText(1474)
                                End If
                            End If

                            If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber Then
                                If Trim(Scale.LastBatchNumber) = "" Then
                                    bStop = True
                                    ' If the order number was also missing, the batch text is
                                    ' added after a comma. For example, a scale named Scale1
                                    ' missing both gives "Scale1 - <text 1474>, <text 1475>".
                                    If sScaleValid.Length > 0 Then
                                        sScaleValid = sScaleValid & ", " & PublicVariables.EpCom.MUI.UiText(1475)
                                    Else
                                        sScaleValid = " - " & PublicVariables.EpCom.MUI.UiText(1475)
                                    End If

                                End If
                            End If

                            If bStop Then
                                AllScalesReadyOrder = False
                                ' Each scale that is not ready adds one line, so the warning lists
                                ' all of them rather than only the first.
                                msgstr = msgstr & sShopName & sScaleValid & vbCrLf
                            End If

                        End If

                    Next
                Next
            Next
        End If

        ' This check takes priority over the order/batch result: if no scale can be read, message
        ' 1490 appears even when every number is present, and reading does not start.
        If Not PublicVariables.EpCom.IsAtLeastOneScaleForReading Then
            AllScalesReadyOrder = False
            MsgBox(PublicVariables.EpCom.MUI.UiText(1490), MsgBoxStyle.Exclamation, PublicVariables.EpCom.MUI.UiText(1492))
        Else
            If AllScalesReadyOrder Then
                PublicVariables.EpCom.StartReadingTickets()
            Else
                ' The general warning text, then a blank line, then one line per scale that is not
                ' ready.
                MsgBox(PublicVariables.EpCom.MUI.UiText(1491) & vbCrLf & vbCrLf & msgstr, MsgBoxStyle.Exclamation, PublicVariables.EpCom.MUI.UiText(1492))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the clear buttons and Apply from the text boxes that the current mode uses. Of the
    ''' four flag combinations, exactly one block below runs. Each clear button is enabled when its
    ''' box is non-empty, and Apply is enabled only when both boxes in use are non-empty.
    ''' </summary>
    Private Sub OrderOrBatch_TextChanged(sender As System.Object, e As System.EventArgs) Handles tsTxtOrderLocal.TextChanged, tsTxtBatchLocal.TextChanged, tsTxtOrderGlobal.TextChanged, tsTxtBatchGlobal.TextChanged

        ' Both numbers are global: only the two global boxes count, and the local boxes are
        ' ignored.
        If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            If tsTxtOrderGlobal.Text.Length > 0 Then
                tsBtnClearOrderGlobal.Enabled = True
            Else
                tsBtnClearOrderGlobal.Enabled = False
            End If
            If tsTxtBatchGlobal.Text.Length > 0 Then
                tsBtnClearBatchGlobal.Enabled = True
            Else
                tsBtnClearBatchGlobal.Enabled = False
            End If
            If tsTxtOrderGlobal.Text.Length > 0 And tsTxtBatchGlobal.Text.Length > 0 Then
                tsBtnApply.Enabled = True
            Else
                tsBtnApply.Enabled = False
            End If
        End If

        ' Both numbers are per scale: only the two local boxes count.
        If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber And Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            If tsTxtOrderLocal.Text.Length > 0 Then
                tsBtnClearOrderLocal.Enabled = True
            Else
                tsBtnClearOrderLocal.Enabled = False
            End If
            If tsTxtBatchLocal.Text.Length > 0 Then
                tsBtnClearBatchLocal.Enabled = True
            Else
                tsBtnClearBatchLocal.Enabled = False
            End If
            If tsTxtOrderLocal.Text.Length > 0 And tsTxtBatchLocal.Text.Length > 0 Then
                tsBtnApply.Enabled = True
            Else
                tsBtnApply.Enabled = False
            End If
        End If

        ' Batch is global and order is per scale: Apply needs the local order box and the global
        ' batch box.
        If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            If tsTxtOrderLocal.Text.Length > 0 Then
                tsBtnClearOrderLocal.Enabled = True
            Else
                tsBtnClearOrderLocal.Enabled = False
            End If
            If tsTxtBatchGlobal.Text.Length > 0 Then
                tsBtnClearBatchGlobal.Enabled = True
            Else
                tsBtnClearBatchGlobal.Enabled = False
            End If
            If tsTxtOrderLocal.Text.Length > 0 And tsTxtBatchGlobal.Text.Length > 0 Then
                tsBtnApply.Enabled = True
            Else
                tsBtnApply.Enabled = False
            End If
        End If

        ' Order is global and batch is per scale: Apply needs the global order box and the local
        ' batch box.
        If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            If tsTxtOrderGlobal.Text.Length > 0 Then
                tsBtnClearOrderGlobal.Enabled = True
            Else
                tsBtnClearOrderGlobal.Enabled = False
            End If
            If tsTxtBatchLocal.Text.Length > 0 Then
                tsBtnClearBatchLocal.Enabled = True
            Else
                tsBtnClearBatchLocal.Enabled = False
            End If
            If tsTxtOrderGlobal.Text.Length > 0 And tsTxtBatchLocal.Text.Length > 0 Then
                tsBtnApply.Enabled = True
            Else
                tsBtnApply.Enabled = False
            End If
        End If

    End Sub

    Private Sub tsBtnClearOrderLocal_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnClearOrderLocal.Click
        ' Clearing the text raises TextChanged, which then disables this clear button and Apply.
        tsTxtOrderLocal.Text = ""
    End Sub

    Private Sub tsBtnClearBatchLocal_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnClearBatchLocal.Click
        tsTxtBatchLocal.Text = ""
    End Sub

    Private Sub tsBtnClearOrderGlobal_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnClearOrderGlobal.Click
        tsTxtOrderGlobal.Text = ""
    End Sub

    Private Sub tsBtnClearBatchGlobal_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnClearBatchGlobal.Click
        tsTxtBatchGlobal.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the entered order and batch numbers to the place the current mode uses: global
    ''' settings for global numbers, and the selected scale for per-scale numbers. The handler
    ''' disables Apply at the end.
    ''' </summary>
    Private Sub tsBtnApplyGlobal_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnApply.Click

        Dim ex As Exception

        ' With both numbers global, no scale has to be selected; only the settings are written.
        If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then

            PublicVariables.EpCom.Settings.LastGlobalBatchNumber = tsTxtBatchGlobal.Text
            PublicVariables.EpCom.Settings.LastGlobalOrderNumber = tsTxtOrderGlobal.Text
        End If

        If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber And Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then

            ' ==== UPDATE PodlaDefinicie Objectu ==========================================================================================
            If PublicVariables.EpCom.SelectedScale.Id = 0 Then
                ' A selected scale Id of 0 means no scale is chosen. The handler leaves before
                ' saving anything, and Apply stays enabled.
                MsgBox("Nie je zvolená váha", MsgBoxStyle.Information, "Chyba zadania")
                Exit Sub
            End If

            ' Last Parameters Save
            PublicVariables.EpCom.SelectedScale.LastOrderNumber = tsTxtOrderLocal.Text
            PublicVariables.EpCom.SelectedScale.LastBatchNumber = tsTxtBatchLocal.Text
            ' Storage errors are swallowed, so the in-memory values below are updated even if
            ' UpdateScale fails.
            Try
                PublicVariables.DataStore.UpdateScale(PublicVariables.EpCom.SelectedScale)
            Catch ex
            End Try

            ' The same values are also written to the scale reached through Shops(ShopID),
            ' Sections(Section.Id) and Scales(Id). The start-reading check iterates this
            ' structure, so it sees the new numbers.
            PublicVariables.EpCom.Shops(PublicVariables.EpCom.SelectedScale.ShopID).Sections(PublicVariables.EpCom.SelectedScale.Section.Id).Scales(PublicVariables.EpCom.SelectedScale.Id).LastOrderNumber = tsTxtOrderLocal.Text
            PublicVariables.EpCom.Shops(PublicVariables.EpCom.SelectedScale.ShopID).Sections(PublicVariables.EpCom.SelectedScale.Section.Id).Scales(PublicVariables.EpCom.SelectedScale.Id).LastBatchNumber = tsTxtBatchLocal.Text
            ' ===================================================================================================================================================================================

        End If

        ' Mixed mode: the batch number goes to global settings from the global box, and the order
        ' number goes to the scale from the local box.
        If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            ' ==== UPDATE PodlaDefinicie Objectu == Local amd Global ======================================================================================================
            If PublicVariables.EpCom.SelectedScale.Id = 0 Then
                MsgBox("Nie je zvolená váha", MsgBoxStyle.Information, "Chyba zadania")
                Exit Sub
            End If

            PublicVariables.EpCom.Settings.LastGlobalBatchNumber = tsTxtBatchGlobal.Text
            ' Last Parameters Save
            PublicVariables.EpCom.SelectedScale.LastOrderNumber = tsTxtOrderLocal.Text
            Try
                PublicVariables.DataStore.UpdateScale(PublicVariables.EpCom.SelectedScale)
            Catch ex
            End Try

            ' Only the order number is mirrored into the hierarchy here, because the batch number
            ' in this mode is global.
            PublicVariables.EpCom.Shops(PublicVariables.EpCom.SelectedScale.ShopID).Sections(PublicVariables.EpCom.SelectedScale.Section.Id).Scales(PublicVariables.EpCom.SelectedScale.Id).LastOrderNumber = tsTxtOrderLocal.Text
            ' ===================================================================================================================================================================================

        End If

        ' The reverse mixed mode: the order number is global and the batch number is stored per
        ' scale.
        If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
            ' ==== UPDATE PodlaDefinicie Objectu = Local and Global =======================================================================================================
            If PublicVariables.EpCom.SelectedScale.Id = 0 Then
                MsgBox("Nie je zvolená váha", MsgBoxStyle.Information, "Chyba zadania")
                Exit Sub
            End If

            PublicVariables.EpCom.Settings.LastGlobalOrderNumber = tsTxtOrderGlobal.Text
            ' Last Parameters Save
            PublicVariables.EpCom.SelectedScale.LastBatchNumber = tsTxtBatchLocal.Text
            Try
                PublicVariables.DataStore.UpdateScale(PublicVariables.EpCom.SelectedScale)
            Catch ex
            End Try

            PublicVariables.EpCom.Shops(PublicVariables.EpCom.SelectedScale.ShopID).Sections(PublicVariables.EpCom.SelectedScale.Section.Id).Scales(PublicVariables.EpCom.SelectedScale.Id).LastBatchNumber = tsTxtBatchLocal.Text

            ' ===================================================================================================================================================================================

        End If

        ' Apply stays disabled until a later text change re-enables it through
        ' OrderOrBatch_TextChanged.
        tsBtnApply.Enabled = False

    End Sub

    ''' <summary>
    ''' Stores the clicked mouse button, a flag that the selection came from a click, and the node
    ''' in form fields, then passes the node to HandleNavigatorSelection, which can read these
    ''' fields.
    ''' </summary>
    Private Sub tvNavigator_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvNavigator.NodeMouseClick
        ' 16.05.2017 - Uplne vytvoreny PHATCH
        ' ======================================================================================================================================================
        MoseButtonClickedTvNavigator = e.Button
        NodeSelectedByClick = True
        NavigatorSelectedNode = e.Node
        HandleNavigatorSelection(NavigatorSelectedNode)
        ' ======================================================================================================================================================

    End Sub ' tvNavigator_NodeMouseClick


    Private Sub tsBtnManualReadTickets2_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnManualReadTickets2.Click

        ' The wait cursor is set before the read starts; this handler does not reset it.
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.ReadTicketsOfSelectedScale()
        Exit Sub

    End Sub ' tsBtnManualReadTickets2_Click

    Private Sub tsBtnManualClearTickets2_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnManualClearTickets2.Click
        Dim msgresult As MsgBoxResult

        ' Asks for confirmation, because the erase clears the scale's ticket memory and resets its
        ' numbering.
        msgresult = MsgBox("Chcete naozaj zmazať pamäť a vynulovať číslovanie ?", MsgBoxStyle.YesNo, "Lístky")

        If msgresult = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' Tickets are read before erasing, so their contents are fetched before the memory is
            ' cleared.
            PublicVariables.EpCom.ReadTicketsOfSelectedScale()
            ' A second click while the timer runs does not restart it; the pending erase simply
            ' continues.
            If Not EraseTicketsTimer.Enabled Then
                EraseTicketsTimer.Interval = 1000
                EraseTicketsTimer.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls once per second until every scale has stopped reading and the read before erasing has
    ''' finished. Only then does it stop itself, erase the selected scale's tickets and restore the
    ''' cursor.
    ''' </summary>
    Private Sub EraseTicketsTimer_Tick(sender As System.Object, e As System.EventArgs) Handles EraseTicketsTimer.Tick

        '09.05.2016 - Kontorla bola upravena.
        ' ================================================================================================================================
        If AllScalesStoppedReadingTickets() And PublicVariables.EpCom.ReadingBeforeErasingFinished Then

            ' The timer is stopped before erasing so the erase runs only once, even if a later
            ' tick would also pass the check.
            EraseTicketsTimer.Stop()
            PublicVariables.EpCom.EraseTicketsOfSelectedScale()
            Me.Cursor = Cursors.Default

        End If
        ' ================================================================================================================================

    End Sub ' EraseTicketsTimer_Tick

    ''' <summary>
    ''' Lets through only the digits 0 to 9 and backspace (character code 8). Marking any other key
    ''' as Handled drops it, so a decimal point or minus sign cannot be typed.
    ''' </summary>
    Private Sub txtDPWeight_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDPWeight.KeyPress
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDPPrice_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDPPrice.KeyPress
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtInterval_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterval.KeyPress
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub rbDPWeightLocalCheckedChanged(sender As Object, e As System.EventArgs) Handles rbDPWeightLocal.CheckedChanged
        ' The weight box can be edited only while the local option is selected.
        txtDPWeight.Enabled = rbDPWeightLocal.Checked
    End Sub

    Private Sub rbDPPriceLocal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbDPPriceLocal.CheckedChanged
        txtDPPrice.Enabled = rbDPPriceLocal.Checked
    End Sub

    Private Sub btnSetTicketFile_Click(sender As System.Object, e As System.EventArgs) Handles btnSetTicketFile.Click
        Dim FileBrowser As New FolderBrowserDialog
        Dim Response As DialogResult

        ' The dialog opens at the selected scale's current folder.
        FileBrowser.SelectedPath = PublicVariables.EpCom.SelectedScale.FolderPath

        Response = FileBrowser.ShowDialog()
        If (Response = DialogResult.OK) Then
            ' Only the text box changes here; a cancelled dialog leaves it as it was.
            txtTicketFolder.Text = FileBrowser.SelectedPath
        End If

    End Sub

    Private Sub chkStoreInFile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStoreInFile.CheckedChanged
        ' The whole file-settings group is enabled or disabled together with the checkbox.
        gbTicketsFile.Enabled = chkStoreInFile.Checked
    End Sub

    Private Sub tsmiBatchPluCode_Click(sender As System.Object, e As System.EventArgs) Handles tsmiBatchPluCode.Click
        PublicVariables.EpCom.BatchChangeArticleCode()
    End Sub

    ''' <summary>
    ''' Reverts a check change that is made while only Ctrl or only Shift is held; pressing both
    ''' together fails the equality tests.
    ''' </summary>
    Private Sub lvContent_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvContent.ItemChecked

        If (Control.ModifierKeys = Keys.Control Or Control.ModifierKeys = Keys.Shift) Then

            ' Setting Checked inside this handler raises ItemChecked again. The first call flips
            ' the item back and clears bFirstChange, and the nested call sets it True again. This
            ' relies on bFirstChange being True before the user's change.
            If bFirstChange Then
                bFirstChange = False
                e.Item.Checked = Not (e.Item.Checked)
            Else
                bFirstChange = True
            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' The same digit-and-backspace filter as the other numeric boxes.
    ''' </summary>
    Private Sub txtCheckDigits_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCheckDigits.KeyPress
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub chkUseCheckDigits_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseCheckDigits.CheckedChanged
        txtCheckDigits.Enabled = chkUseCheckDigits.Checked
    End Sub

    Private Sub tsmiBatchPluNumber_Click(sender As System.Object, e As System.EventArgs) Handles tsmiBatchPluNumber.Click
        PublicVariables.EpCom.BatchDeleteArticlePLU()

    End Sub

    Private Sub tsbtExportArticlesCsv_Click(sender As System.Object, e As System.EventArgs) Handles tsbtExportArticlesCsv.Click
        ' Wait cursor for the duration of the synchronous CSV export, then back to the default.
        Me.Cursor = Cursors.WaitCursor

        ExportPluTable()
        Me.Cursor = Cursors.Default
        Exit Sub

    End Sub

    Private Sub tsbtExportArticlesCsv_Extended_Click(sender As System.Object, e As System.EventArgs) Handles tsbtExportArticlesCsv_Extended.Click, cmsiScalePluSendCsvExt.Click
        Dim ExportFormular As New ExportPlusForm
        ' Opened without a dialog result, so the main form stays usable while it is open.
        ExportFormular.Show()
    End Sub

    Private Sub tsbtExportArticlesXml_Click(sender As System.Object, e As System.EventArgs) Handles tsbtExportArticlesXml.Click
        Me.Cursor = Cursors.WaitCursor

        PublicVariables.EpCom.ExportPLUToXML()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tsbtReadArticles2_Click(sender As System.Object, e As System.EventArgs) Handles tsbtReadArticles2.Click
        PublicVariables.EpCom.ReadScalesArticles()
    End Sub

    Private Sub tsbtImportArticlesFromXml_Click(sender As System.Object, e As System.EventArgs) Handles tsbtImportArticlesFromXml.Click
        PublicVariables.EpCom.ImportPLUFromXML()
    End Sub

    Private Sub tsBtnDebug_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnDebug.Click
        DebugForm.Show()
    End Sub

    Private Sub rbTextFileType_V1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTextFileType_V1.CheckedChanged
        ' Only the checked case is handled; unchecking leaves the panel visible, and bringing the
        ' other panel to the front is left to its own handler.
        If rbTextFileType_V1.Checked = True Then
            panelTextFiletypeV1.Visible = True
            panelTextFiletypeV1.BringToFront()
        End If
    End Sub

    Private Sub rbTextFileType_PDA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTextFileType_PDA.CheckedChanged
        If rbTextFileType_PDA.Checked = True Then
            panelTextFileTypePDA.Visible = True
            panelTextFileTypePDA.BringToFront()
        End If
    End Sub

    Private Sub tsbtImportArticlesFromExcel_Click(sender As System.Object, e As System.EventArgs) Handles tsbtImportArticlesFromExcel.Click
        Dim FormProduct As New ImportFormProduct
        ' Modal, so the main form waits until the import form closes.
        FormProduct.ShowDialog()
    End Sub

    Private Sub tsBtnClearAllPLUs_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnClearAllPLUs.Click
        PublicVariables.EpCom.ClearAllPlusInScale(PublicVariables.EpCom.SelectedScale)
    End Sub

    Private Sub tsmiBatchPluLabel_Click(sender As System.Object, e As System.EventArgs) Handles tsmiBatchPluLabel.Click

    End Sub


    ' 14.02.2017 - Zmena parametra na typ ePcom pretoze bezal pod eScale a namiesto getObjectu
    ' ktory bol uzosobeny rovno na nulovy objekt. Ajezepcom generalizovany objekt ktory je naklonovany
    ' ==============================================================================================================================
    Private Sub tvNavigator_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles tvNavigator.AfterExpand

        ' 1 marks the node as expanded; Save_NavigatorTree_Changed turns it into True with CBool.
        Save_NavigatorTree_Changed(e.Node.Name, 1)

    End Sub ' tvNavigator_AfterExpand
    ' ==============================================================================================================================

    ' 14.02.2017 - Zmena parametra na typ ePcom pretoze bezal pod eScale a namiesto getObjectu
    ' ktory bol uzosobeny rovno na nulovy objekt. Ajezepcom generalizovany objekt ktory je naklonovany
    ' ==============================================================================================================================
    Private Sub tvNavigator_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles tvNavigator.AfterCollapse

        ' 0 marks the node as collapsed and turns into False.
        Save_NavigatorTree_Changed(e.Node.Name, 0)

    End Sub ' tvNavigator_AfterCollapse
    ' ==============================================================================================================================

    ' 14.02.2017 - Zmena parametra na typ ePcom pretoze bezal pod eScale a namiesto getObjectu
    ' ktory bol uzosobeny rovno na nulovy objekt. Ajezepcom generalizovany objekt ktory je naklonovany
    ' ==============================================================================================================================
    Private Sub Save_NavigatorTree_Changed(HandledObject As String, ExpandStatus As Integer)

        Dim sTypeOfObject As String = ""
        Dim sIndexOfObject As String = ""

        Try
            ' A name shorter than three characters throws here. The catch ignores it, and the
            ' debug line still prints with an empty type.
            sTypeOfObject = HandledObject.Substring(0, 3)

            Dim x As Integer
            Dim y As Integer

            ' For example, "SHO<3>" gives x = 3 and y = 5, so Substring(4, 1) yields "3". A name
            ' with no brackets gives -1 and makes Substring throw, which is caught below.
            x = HandledObject.IndexOf("<")
            y = HandledObject.IndexOf(">")

            Select Case sTypeOfObject
                ' Nodes of type SHP change no stored state.
                Case "SHP"
                    ' ======================================================================================================================
                    ' TypeOfObject = "SHP"

                Case "SHO"
                    ' ======================================================================================================================
                    ' TypeOfObject = "SHO"

                    'Do zatvorky si posunem
                    sIndexOfObject = Trim(HandledObject.Substring(x + 1, y - x - 1))
                    PublicVariables.EpCom.Shops(sIndexOfObject).NodeExpanded = CBool(ExpandStatus)

                Case "SEC"
                    ' ======================================================================================================================
                    ' TypeOfObject = "SEC"

                    sIndexOfObject = Trim(HandledObject.Substring(x + 1, y - x - 1))
                    ' A section is found inside its parent shop, whose key NavigatorNodeId reads
                    ' from the same node name.
                    PublicVariables.EpCom.Shops(NavigatorNodeId(HandledObject, "SHO").ToString).Sections(sIndexOfObject).NodeExpanded = CBool(ExpandStatus)

                Case "SCA"
                    ' ======================================================================================================================
                    ' TypeOfObject = "SCA"

                    sIndexOfObject = Trim(HandledObject.Substring(x + 1, y - x - 1))
                    ' A scale needs both its shop key and its section key, which are read from the
                    ' node name the same way.
                    PublicVariables.EpCom.Shops(NavigatorNodeId(HandledObject, "SHO").ToString).Sections(NavigatorNodeId(HandledObject, "SEC").ToString).Scales(sIndexOfObject).NodeExpanded = CBool(ExpandStatus)

            End Select
        Catch ex As Exception
        End Try

        ' Runs whether or not the update succeeded and prints the status, type and key for
        ' tracing.
        Debug.Print(ExpandStatus & " Identifer > " & sTypeOfObject & "; INDEX = " & sIndexOfObject)

    End Sub ' Save_NavigatorTree_Changed
    ' ==============================================================================================================================

    Private Sub cmsiScalePluSelected_Click(sender As System.Object, e As System.EventArgs) Handles cmsiScalePluSelected.Click
        ' False deletes the selected PLUs, and True (below) deletes all of them.
        DeletePLU(False)
    End Sub

    Private Sub cmsiScalePluDeleteAll_Click(sender As System.Object, e As System.EventArgs) Handles cmsiScalePluDeleteAll.Click
        DeletePLU(True)
    End Sub

    Private Sub cmsiScalesFamilyEdit_Click(sender As System.Object, e As System.EventArgs) Handles cmsiScalesFamilyEdit.Click
        PublicVariables.EpCom.UpdateFamily()
    End Sub

    Private Sub cboDeviceType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged

        Try
            ' Item value 1 is EuroScale, 2 Pelravio, 3 DallazaArgeo and 4 CT12. Any other value changes
            ' nothing, and a missing selection throws and is ignored.
            Select Case CInt(cboDeviceType.SelectedItem.Value)
                Case 2
                    Call SetScaleType_Pelravio()
                Case 1
                    Call SetScaleType_EuroScale()
                Case 3
                    Call SetScaleType_DallazaArgeo()
                Case 4
                    Call SetScaleType_CT12()
            End Select
        Catch ex As Exception
        End Try
        Exit Sub

    End Sub

#Region "Check Controls Visibility when combobox ScalecboDeviceType changes"

    ''' <summary>
    ''' Sets up the settings tab for this scale type. It hides the character-removal options, ticket
    ''' settings and IP address, shows the serial port button, and hides the Dallaza controls.
    ''' </summary>
    Private Sub SetScaleType_Pelravio()
        '=================================
        'Tab EuroScale setting
        '=================================
        'chkRemoveChars
        'chkRemoveChars_Dlzne
        'chkRemoveChars_Makcene
        'panelEuroscaleTickets
        'gbTicketSettings
        'panelSendOptions
        'lblScaleIpAddress
        'txtScaleIpAdress
        'btnSetRSPort
        'txtScalePort
        'txtScalePort
        'lblScalePort

        'lblScaleIpAddress, txtScaleIpAdress Are hidden
        chkRemoveChars.Visible = False
        ' Hiding the option also clears the stored flag on the selected scale, so a scale switched
        ' to this type no longer removes characters.
        PublicVariables.EpCom.SelectedScale.RemoveNationalCharacters = False
        chkRemoveChars_Dlzne.Visible = False
        PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne = False
        chkRemoveChars_Makcene.Visible = False
        PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Makcene = False

        panelEuroscaleTickets.Visible = False
        gbTicketSettings.Visible = False
        panelSendOptions.Visible = False

        lblScaleIpAddress.Visible = False
        txtScaleIpAdress.Visible = False

        btnSetRSPort.Visible = True

        ' The port box holds a whole serial settings string here, so it allows up to 50
        ' characters.
        txtScalePort.MaxLength = 50
        txtScalePort.Visible = True
        lblScalePort.Visible = True

        txtScaleName.Text = PublicVariables.EpCom.SelectedScale.Name
        ' The section name, three spaces and the section number in brackets, for example "Meat
        ' [4]".
        txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
        txtScaleNumber.Text = PublicVariables.EpCom.SelectedScale.Number.ToString
        ' The serial string is built only when the combo value equals ScaleTypes.Pelravio;
        ' otherwise the network address and port are shown.
        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.Pelravio Then

            ' Builds the port name, baud rate, parity, data bits and stop bits, for example "COM3
            ' 19200, E, 7, 2".
            txtScalePort.Text = PublicVariables.EpCom.SelectedScale.RS232PortName & " "
            txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232BaudRate.ToString & ", "
            ' Parity is shown by the first letter of its enum name: N, E, O, M or S.
            txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232Parity.ToString.Substring(0, 1) & ", "
            txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232DataBits.ToString & ", "
            ' StopBits.None matches no case, so nothing is appended and the string ends with ", ".
            Select Case PublicVariables.EpCom.SelectedScale.RS232StopBits
                Case StopBits.One
                    txtScalePort.Text = txtScalePort.Text & "1"
                Case StopBits.OnePointFive
                    txtScalePort.Text = txtScalePort.Text & "1.5"
                Case StopBits.Two
                    txtScalePort.Text = txtScalePort.Text & "2"
            End Select
        Else
            txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
            txtScalePort.Text = PublicVariables.EpCom.SelectedScale.Port
        End If

        '=================================
        'Tab Dallaza settings
        '=================================
        'panelDallaza_Settings
        'gbDallaza_MemoryMode
        'txtCodePage
        'lblDallazaCodePage
        panelDallaza_Settings.Visible = False
        ' The Dallaza settings are hidden for this scale type.
        gbDallaza_MemoryMode.Visible = False
        txtCodePage.Visible = False
        lblDallazaCodePage.Visible = False


    End Sub

    ''' <summary>
    ''' Sets up the settings tab for the network scale type. It shows the character-removal options,
    ''' ticket settings, send options and IP address, hides the serial port button and the Dallaza
    ''' controls, and fills the address fields from the selected scale.
    ''' </summary>
    Private Sub SetScaleType_EuroScale()
        ' Any exception stops the remaining visibility changes and is ignored, so the tab can be
        ' left partly updated.
        Try

            '=================================
            'Tab EuroScale setting
            '=================================
            'chkRemoveChars
            'chkRemoveChars_Dlzne
            'chkRemoveChars_Makcene
            'panelEuroscaleTickets
            'gbTicketSettings
            'panelSendOptions
            'lblScaleIpAddress
            'txtScaleIpAdress
            'btnSetRSPort
            'txtScalePort
            'txtScalePort
            'lblScalePort

            chkRemoveChars.Visible = True
            ' Unlike Pelravio, EuroScale shows the removal options and loads their state from the
            ' scale.
            chkRemoveChars.Checked = PublicVariables.EpCom.SelectedScale.RemoveNationalCharacters
            chkRemoveChars_Dlzne.Visible = True
            chkRemoveChars_Dlzne.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne
            chkRemoveChars_Makcene.Visible = True
            chkRemoveChars_Makcene.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Makcene

            panelEuroscaleTickets.Visible = True
            gbTicketSettings.Visible = True
            panelSendOptions.Visible = True

            lblScaleIpAddress.Visible = True
            txtScaleIpAdress.Visible = True

            btnSetRSPort.Visible = False

            ' A network port is at most five digits (65535), so the box is limited to 5
            ' characters.
            txtScalePort.MaxLength = 5
            txtScalePort.Visible = True
            lblScalePort.Visible = True

            btnSetRSPort.Visible = False

            txtScaleName.Text = PublicVariables.EpCom.SelectedScale.Name
            txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
            txtScaleNumber.Text = PublicVariables.EpCom.SelectedScale.Number.ToString
            ' The IP address and port fill the boxes when the combo value is ScaleTypes.EuroScale;
            ' any other value falls back to the serial settings string.
            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then
                txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
                txtScalePort.Text = PublicVariables.EpCom.SelectedScale.Port
            Else
                ' Same serial settings string as for Pelravio, for example "COM1 9600, N, 8, 1".
                txtScalePort.Text = PublicVariables.EpCom.SelectedScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232DataBits.ToString & ", "
                Select Case PublicVariables.EpCom.SelectedScale.RS232StopBits
                    Case StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select
            End If

            '=================================
            'Tab Dallaza settings
            '=================================
            'panelDallaza_Settings
            'gbDallaza_MemoryMode
            'txtCodePage
            'lblDallazaCodePage
            panelDallaza_Settings.Visible = False
            gbDallaza_MemoryMode.Visible = False
            txtCodePage.Visible = False
            lblDallazaCodePage.Visible = False

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
