' Event handlers of the main form for scale labels, switching between the agenda and tickets
' views, saving a scale's settings, and starting and stopping ticket reading. The OK handler
' checks the edit boxes against the device type chosen in cboDeviceType and writes them into
' EpCom.SelectedScale. It saves that scale through DataStore.UpdateScale and, for EuroScale,
' copies the values onto the matching scale in the EpCom.Shops tree. Stopping ticket reading and
' closing the program both show ClosingStatusForm and start a one-second timer. That timer polls
' AllScalesStoppedReadingTickets until no EuroScale is still reading. NewTicketsTimer moves ticket
' items queued in EpCom.TicketListViewItems into the list view that matches the selected scale's
' text file type.
#Region "Imports"

Imports A = Pelbenix.Sw.Sms.frmMain
Imports Pelbenix.Sw.Sms.travelsService
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Windows.Forms.ImageList
Imports System.ComponentModel
Imports ADOX
Imports Pelbenix.Sw.Sms.Shared.Constants.Server
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Threading.Thread
#End Region 'Imports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds one label through EpCom and refreshes lvContent only when EpCom.OK reports success; on
    ''' failure the list is left as it was.
    ''' </summary>
    Private Sub cmsiScaleLabelsAddOne_Click(sender As System.Object, e As System.EventArgs) Handles cmsiScaleLabelsAddOne.Click
        EpCom.AddLabel()
        If (EpCom.OK) Then
            EpCom.ListLabels(lvContent)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as adding one label, but for the default label set.
    ''' </summary>
    Private Sub cmsiScaleLabelsAddDefaults_Click(sender As System.Object, e As System.EventArgs) Handles cmsiScaleLabelsAddDefaults.Click
        EpCom.AddDefaultLabels()
        If (EpCom.OK) Then
            EpCom.ListLabels(lvContent)
        End If
    End Sub
    ''' <summary>
    ''' Switches to agenda mode; the navigator is brought to the front after the agenda panel so it
    ''' stays visible over it.
    ''' </summary>
    Private Sub tsBtnAgenda_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnAgenda.Click
        EpCom.WorkingMode = cApplication.WorkingModes.Agenda
        panelAgenda.BringToFront()
        tvNavigator.BringToFront()
        ' Replaying the navigator's current node fills the agenda view for it; with no node
        ' selected, the content list panel is shown on top instead.
        If Not IsNothing(NavigatorSelectedNode) Then
            HandleNavigatorSelection(NavigatorSelectedNode)
        Else
            panelLvContent.BringToFront()
        End If
    End Sub
    Private Sub tsBtnTickets_Click(sender As System.Object, e As System.EventArgs) Handles tsBtnTickets.Click
        EpCom.WorkingMode = cApplication.WorkingModes.Tickets
        panelTickets.BringToFront()
        ' The content caption is restored from the text kept in its Tag.
        lblContent.Text = lblContent.Tag
    End Sub
    ''' <summary>
    ''' Validates the scale settings for the chosen device type, then copies them into
    ''' EpCom.SelectedScale and saves it. Two flags collect problems: TextBoxError for missing or
    ''' non-numeric input and IpError for a malformed address. Nothing is saved while either flag is
    ''' set.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click

        Dim t As Integer = 0
        Dim IpError As Boolean = False

        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then 'Euro38
            EpCom.SelectedScale.Type = cScale.ScaleType.EuroScale
            ' InStr is 1-based and returns 0 when no dot is found, so a missing dot also ends in
            ' IpError.
            t = InStr(t + 1, txtScaleIpAdress.Text, ".")
            If t = 4 Then
                t = InStr(t + 1, txtScaleIpAdress.Text, ".")
                If t = 8 Then
                    t = InStr(t + 1, txtScaleIpAdress.Text, ".")
                    If t = 12 Then
                        If txtScaleIpAdress.Text.Length <> 15 Then
                            IpError = True
                        Else
                            For Each lGroup As String In txtScaleIpAdress.Text.Split("."c)
                                ' Val reads each group as a number; a group such as 300 sets
                                ' IpError even when the dot positions fit.
                                If Val(lGroup) > 255 Then IpError = True
                            Next
                        End If
                    Else
                        IpError = True
                    End If
                Else
                    IpError = True
                End If
            Else
                IpError = True
            End If
        ElseIf CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.Pelravio Then 'Pelravio
            ' Pelravio and Dallaza Argeo get no address check, so IpError stays False for them.
            EpCom.SelectedScale.Type = cScale.ScaleType.Pelravio
            ' Pelravio, Dallaza Argeo and CT12 make the port box read-only.
            txtScalePort.ReadOnly = True
        ElseIf CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.DallazaArgeo Then 'Dallaza Argeo
            EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo
            txtScalePort.ReadOnly = True
        ElseIf CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.CT12 Then 'CT12
            EpCom.SelectedScale.Type = cScale.ScaleType.CT12
            txtScalePort.ReadOnly = True
            ' Same fixed-width address check as for EuroScale.
            t = InStr(t + 1, txtScaleIpAdress.Text, ".")
            If t = 4 Then
                t = InStr(t + 1, txtScaleIpAdress.Text, ".")
                If t = 8 Then
                    t = InStr(t + 1, txtScaleIpAdress.Text, ".")
                    If t = 12 Then
                        If txtScaleIpAdress.Text.Length <> 15 Then
                            IpError = True
                        Else
                            For Each lGroup As String In txtScaleIpAdress.Text.Split("."c)
                                If Val(lGroup) > 255 Then IpError = True
                            Next
                        End If
                    Else
                        IpError = True
                    End If
                Else
                    IpError = True
                End If
            Else
                IpError = True
            End If
        End If

        Dim TextBoxError As Boolean = False

        ' EuroScale needs name, number, port, section and address, and its ticket options are
        ' checked only while automatic reading is on. For any other device type, the item check
        ' option is unchecked before any validation, so it is cleared even when saving then fails.
        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then

            If txtScaleName.Text = "" Or txtScaleNumber.Text = "" Or txtScalePort.Text = "" _
            Or txtScaleSection.Text = "" Or txtScaleIpAdress.Text = "" _
            Then
                TextBoxError = True
            End If

            If chkAutomaticTicketReading.Checked Then
                If chkInterval.Checked Then
                    ' The interval must be a non-empty number only when reading by interval;
                    ' otherwise the box may hold anything.
                    If txtInterval.Text.Length = 0 Or Not (IsNumeric(txtInterval.Text)) Then
                        TextBoxError = True
                    End If
                End If

                ' Storing tickets in a file needs a folder, a file name structure and a separator.
                If chkStoreInFile.Checked Then
                    If txtTicketFolder.Text.Length = 0 Then
                        TextBoxError = True
                    End If
                    If txtFileStructure.Text.Length = 0 Then
                        TextBoxError = True
                    End If
                    If txtSeparator.Text.Length = 0 Then
                        TextBoxError = True
                    End If
                End If
            End If

            ' If "PDA" type file is selected, all textbox must be filled
            If rbTextFileType_PDA.Checked Then
                If txtTextFileName.Text.Length = 0 Then
                    TextBoxError = True
                End If
            End If

            ' A local decimal place must be given as a number; with the global option chosen, the
            ' box is not checked.
            If rbDPWeightLocal.Checked Then
                If txtDPWeight.Text.Length = 0 Then
                    TextBoxError = True
                Else
                    If Not (IsNumeric(txtDPWeight.Text)) Then
                        TextBoxError = True
                    End If
                End If
            End If

            If rbDPPriceLocal.Checked Then
                If txtDPPrice.Text.Length = 0 Then
                    TextBoxError = True
                Else
                    If Not (IsNumeric(txtDPPrice.Text)) Then
                        TextBoxError = True
                    End If
                End If
            End If

            ' Check digits must be numeric only when the option to use them is on.
            If chkUseCheckDigits.Checked Then
                If txtCheckDigits.Text.Length = 0 Then
                    TextBoxError = True
                Else
                    If Not (IsNumeric(txtCheckDigits.Text)) Then
                        TextBoxError = True
                    End If
                End If
            End If
        Else
            'otherwise reset the tickets check
            chkCheckItemBeforeSend.Checked = False
        End If

        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.Pelravio Then 'Pelravio
            ' Pelravio needs name, number, section and port; no address is required.
            If txtScaleName.Text = "" Or txtScaleNumber.Text = "" Or txtScaleSection.Text = "" Or txtScalePort.Text = "" _
            Then
                TextBoxError = True
            End If
        End If

        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.DallazaArgeo Then 'Dallaza Argeo

            ' At least one of the four memory modes must be chosen.
            If Not rbDallazaMemoryProductsOnly.Checked _
                And Not rbDallazaMemoryFixedProducts.Checked _
                And Not rbDallazaMemoryFixedIngredients.Checked _
                And Not rbDallazaMemoryDynamic.Checked _
            Then
                TextBoxError = True
            End If

            If txtDallazaMemoryProductsCount.Text.Length = 0 Or txtDallazaMemoryIngredientsCount.Text.Length = 0 Then
                TextBoxError = True
            End If

            ' Code page and printer line length must be non-blank numbers, which is what lets the
            ' save step pass them straight to CInt.
            If Trim(txtCodePage.Text).Length = 0 Or Not (IsNumeric(txtCodePage.Text)) Then
                TextBoxError = True
            End If

            If Trim(txtPrinterLineLength.Text).Length = 0 Or Not (IsNumeric(txtPrinterLineLength.Text)) Then
                TextBoxError = True
            End If

        End If

        ' CT12 needs an address but no port.
        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.CT12 Then 'CT12
            If txtScaleName.Text = "" Or txtScaleNumber.Text = "" Or txtScaleSection.Text = "" Or txtScaleIpAdress.Text = "" _
            Then
                TextBoxError = True
            End If
        End If

        ' Missing input is reported before a bad address, so only one message is shown; in both
        ' cases the scale is left untouched.
        If TextBoxError Then
            MsgBox("Zadajte všetky údaje !")
        ElseIf IpError Then
            MsgBox("IP adresa je zadaná nesprávne !" & vbCrLf & "Zadajte vo formáte: xxx.xxx.xxx.xxx ")
        Else
            'ma aj update scale in list with section name and link so the selection is shown
            EpCom.SelectedScale.UpdateNode = True 'This insert only the scale and not all structure
            ' Name, number and address are copied for every device type. Val reads leading digits,
            ' so 12a gives 12 and text with no digits gives 0.
            EpCom.SelectedScale.Name = txtScaleName.Text
            EpCom.SelectedScale.Number = Val(txtScaleNumber.Text)
            EpCom.SelectedScale.IpAdress = txtScaleIpAdress.Text
            ' Type was set in the address checks above, so only EuroScale takes the port from the
            ' box; other types keep the port they had.
            If EpCom.SelectedScale.Type = cScale.ScaleType.EuroScale Then
                EpCom.SelectedScale.Port = txtScalePort.Text
            End If

            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then
                EpCom.SelectedScale.RemoveNationalCharacters = chkRemoveChars.Checked
                EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne = chkRemoveChars_Dlzne.Checked
                EpCom.SelectedScale.RemoveOnlyCharacters_Makcene = chkRemoveChars_Makcene.Checked
                EpCom.SelectedScale.AutoTicketReading = chkAutomaticTicketReading.Checked
                EpCom.SelectedScale.UseIntervalForTickets = chkInterval.Checked
                ' A non-numeric interval leaves the previous UpdateInterval, since validation only
                ' demands a number when the interval option is on.
                If IsNumeric(txtInterval.Text) Then
                    EpCom.SelectedScale.UpdateInterval = CInt(txtInterval.Text)
                End If
                EpCom.SelectedScale.StoreTicketsInFile = chkStoreInFile.Checked
                EpCom.SelectedScale.FolderPath = txtTicketFolder.Text
                EpCom.SelectedScale.FileNameStructure = txtFileStructure.Text
                EpCom.SelectedScale.NumberFiles = chkNumberFiles.Checked
                EpCom.SelectedScale.UseEAN13InsteadOfPLU = chkUseEan13.Checked
                EpCom.SelectedScale.UseOnlyCodeNumbers = chkUseOnlyCodeNumbers.Checked
                EpCom.SelectedScale.CheckItemBeforSend = chkCheckItemBeforeSend.Checked
                EpCom.SelectedScale.DefaultScale = chkDefaultScale.Checked
                ' EuroScale tickets are always stored with the packing ticket type.
                EpCom.SelectedScale.TicketType = cScale.TicketTypes.Packing
                EpCom.SelectedScale.EraseTotals = chkResetTotals.Checked
                ' When neither radio is checked, the file type falls back to V1.
                If rbTextFileType_V1.Checked Then
                    EpCom.SelectedScale.TextFileType = cScale.TextFileTypes.FileType_V1
                ElseIf rbTextFileType_PDA.Checked Then
                    EpCom.SelectedScale.TextFileType = cScale.TextFileTypes.FileType_PDA
                Else
                    EpCom.SelectedScale.TextFileType = cScale.TextFileTypes.FileType_V1
                End If
                EpCom.SelectedScale.TextFileName = txtTextFileName.Text
                EpCom.SelectedScale.UseGlobalDecPlaceForPrice = rbDPPriceGlobal.Checked
                EpCom.SelectedScale.UseGlobalDecPlaceForWeight = rbDPWeightGlobal.Checked
                If rbDPWeightLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlaceWeight = txtDPWeight.Text
                End If
                If rbDPPriceLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlacePrice = txtDPPrice.Text
                End If
                ' The check digits text is stored even when the option to apply them is off.
                EpCom.SelectedScale.CheckDigits = txtCheckDigits.Text
                EpCom.SelectedScale.ApplyCheckDigits = chkUseCheckDigits.Checked
            End If

            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.Pelravio Then
                ' Pelravio always removes national characters as a whole, with both partial
                ' removal options turned off.
                EpCom.SelectedScale.RemoveNationalCharacters = True
                EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne = False
                EpCom.SelectedScale.RemoveOnlyCharacters_Makcene = False
            End If

            ' The memory mode is set for every device type, not only Dallaza Argeo. If several of
            ' these are checked, the last one wins.
            If rbDallazaMemoryProductsOnly.Checked Then
                EpCom.SelectedScale.MemoryMode = DallazaScale.MemoryAllocationModes.ProductsOnly
            End If

            If rbDallazaMemoryFixedProducts.Checked Then
                EpCom.SelectedScale.MemoryMode = DallazaScale.MemoryAllocationModes.FixedProducts
            End If

            If rbDallazaMemoryFixedIngredients.Checked Then
                EpCom.SelectedScale.MemoryMode = DallazaScale.MemoryAllocationModes.FixedIngredients
            End If

            If rbDallazaMemoryDynamic.Checked Then
                EpCom.SelectedScale.MemoryMode = DallazaScale.MemoryAllocationModes.Dynamic
            End If

            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.DallazaArgeo Then
                EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne = chkRemoveChars_Dlzne.Checked
                EpCom.SelectedScale.RemoveOnlyCharacters_Makcene = chkRemoveChars_Makcene.Checked

                ' A non-numeric count is stored as -1. Validation has already rejected empty
                ' counts for this device type, so the text is non-empty when this is reached.
                If txtDallazaMemoryProductsCount.Text.Length > 0 Then
                    If IsNumeric(txtDallazaMemoryProductsCount.Text) Then
                        EpCom.SelectedScale.ProductsCount = CInt(txtDallazaMemoryProductsCount.Text)
                    Else
                        EpCom.SelectedScale.ProductsCount = -1
                    End If
                End If

                If txtDallazaMemoryIngredientsCount.Text.Length > 0 Then
                    If IsNumeric(txtDallazaMemoryIngredientsCount.Text) Then
                        EpCom.SelectedScale.IngredientsPerPLUCount = CInt(txtDallazaMemoryIngredientsCount.Text)
                    Else
                        EpCom.SelectedScale.IngredientsPerPLUCount = -1
                    End If
                End If

                ' CInt gets text that validation has checked as non-blank and numeric.
                EpCom.SelectedScale.CodePage = CInt(txtCodePage.Text)
                EpCom.SelectedScale.DecodeIngredientsToWords = chkDecodeIngredientsToWords.Checked
                EpCom.SelectedScale.PrinterLineLength = CInt(txtPrinterLineLength.Text)
                EpCom.SelectedScale.DontCreateIngredientsSpaces = chkDontCreateIngredientsSpaces.Checked
                EpCom.SelectedScale.UseGlobalDecPlaceForPrice = rbDPPriceGlobal.Checked
                EpCom.SelectedScale.UseGlobalDecPlaceForWeight = rbDPWeightGlobal.Checked
                If rbDPWeightLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlaceWeight = txtDPWeight.Text
                End If

                If rbDPPriceLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlacePrice = txtDPPrice.Text
                End If

                EpCom.SelectedScale.ReAssignPluNumbers = chkReassignPluNumbers.Checked
            End If

            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.CT12 Then ' CT12
                ' CT12 keeps national characters: all three removal options are switched off.
                EpCom.SelectedScale.RemoveNationalCharacters = False
                EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne = False
                EpCom.SelectedScale.RemoveOnlyCharacters_Makcene = False
                EpCom.SelectedScale.UseGlobalDecPlaceForPrice = rbDPPriceGlobal.Checked
                EpCom.SelectedScale.UseGlobalDecPlaceForWeight = rbDPWeightGlobal.Checked
                If rbDPWeightLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlaceWeight = txtDPWeight.Text
                End If
                If rbDPPriceLocal.Checked Then
                    EpCom.SelectedScale.DecimalPlacePrice = txtDPPrice.Text
                End If
            End If
            ' The selected scale is saved with its device type's values before the copy in the
            ' Shops tree is touched.
            DataStore.UpdateScale(EpCom.SelectedScale)

            If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then
                'update list view scale
                Dim Scale As cScale

                ' The scale in the Shops tree is found by shop, section and scale id; the section
                ' is the tree's, which a scale moved to another section here has left. Its fields
                ' are set so the list view shows the new values.
                Scale = EpCom.Shops(EpCom.SelectedScale.ShopID).Sections(EpCom.SelectedSection.Id).Scales(EpCom.SelectedScale.id)

                'For updating list view selected scale fields; the tree's node shows the new
                'number and name, as UpdateNode asks above of the selection, which is apart
                Scale.Number = Val(txtScaleNumber.Text)
                Scale.UpdateNode = True
                Scale.Name = txtScaleName.Text
                Scale.IpAdress = txtScaleIpAdress.Text
                ' The tree copy takes every shown field from the form boxes, including the port,
                ' rather than from SelectedScale.
                Scale.Port = txtScalePort.Text
                Scale.AutoTicketReading = chkAutomaticTicketReading.Checked
                If rbDPWeightLocal.Checked Then
                    Scale.DecimalPlaceWeight = txtDPWeight.Text
                End If
                If rbDPPriceLocal.Checked Then
                    Scale.DecimalPlacePrice = txtDPPrice.Text
                End If
                Scale.UseIntervalForTickets = chkInterval.Checked
                If IsNumeric(txtInterval.Text) Then
                    Scale.UpdateInterval = CInt(txtInterval.Text)
                End If
                Scale.StoreTicketsInFile = chkStoreInFile.Checked
                Scale.FolderPath = txtTicketFolder.Text
                Scale.FileNameStructure = txtFileStructure.Text
                Scale.NumberFiles = chkNumberFiles.Checked
                Scale.UseEAN13InsteadOfPLU = chkUseEan13.Checked
                Scale.TicketType = cScale.TicketTypes.Packing
                Scale.EraseTotals = chkResetTotals.Checked
                Scale.UseOnlyCodeNumbers = chkUseOnlyCodeNumbers.Checked
                Scale.CheckItemBeforSend = chkCheckItemBeforeSend.Checked
                ' Ticket reading and its files work on this scale, so it takes the new file type and check
                ' digits at once.
                Scale.TextFileType = EpCom.SelectedScale.TextFileType
                Scale.CheckDigits = txtCheckDigits.Text
                Scale.ApplyCheckDigits = chkUseCheckDigits.Checked
                Scale.DefaultScale = chkDefaultScale.Checked
                ' Only the local reference is dropped; the scale stays in the Shops tree.
                Scale = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' The interval option can only be used while automatic reading is on; txtInterval follows
    ''' chkInterval on its own.
    ''' </summary>
    Private Sub chkAutomaticTicketReading_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutomaticTicketReading.CheckedChanged
        chkInterval.Enabled = chkAutomaticTicketReading.Checked
    End Sub
    ''' <summary>
    ''' Text block handlers for Dallaza are removed before the wait, so they no longer react while the
    ''' form waits to close.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling keeps the form open; the program ends later from ProgramExitTimer once ticket
        ' reading has stopped.
        e.Cancel = True

        RemoveTextBlocksDallazaEventHandlers()

        ClosingStatusForm.Owner = Me
        ClosingStatusForm.Show()
        ' DoEvents lets the status form paint before the wait starts.
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        ' A second close request while the timer is already running does not restart it, so
        ' polling keeps its one-second interval.
        If Not ProgramExitTimer.Enabled Then
            ProgramExitTimer.Interval = 1000
            ProgramExitTimer.Start()
        End If

    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        ' Starts ticket reading on each scale with automatic reading enabled, of any device type,
        ' across every shop and section.
        For Each Shop As cShop In EpCom.Shops
            For Each Section As cSection In Shop.Sections
                For Each Scale As cScale In Section.Scales
                    If Scale.AutoTicketReading Then
                        Scale.StartReadingTickets()
                    End If
                Next
            Next
        Next

    End Sub


    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Only raises the stop flag; nothing here waits for reading to end.
        EpCom.AutoTicketReading_Handler_StopAwait = True
    End Sub
    Private Sub ProgramExitTimer_Tick(sender As System.Object, e As System.EventArgs) Handles ProgramExitTimer.Tick

        ' The program exits on the first tick that finds no EuroScale still reading; otherwise the
        ' timer keeps ticking each second.
        If AllScalesStoppedReadingTickets() Then
            ClosingStatusForm.Close()
            mMain.ExitProgram()
        End If

    End Sub
    Private Sub StopReadingTicketsTimer_Tick(sender As System.Object, e As System.EventArgs) Handles StopReadingTicketsTimer.Tick
        ' Once all readers have stopped, the timer stops itself and the toolbar returns to idle.
        ' Start is enabled and stop is disabled. Manual read and clear are enabled only if EpCom
        ' reports no automatic reading running.
        If AllScalesStoppedReadingTickets() Then
            ClosingStatusForm.Close()
            StopReadingTicketsTimer.Stop()
            tsBtnStartAutomaticTicketReading2.Enabled = True
            tsBtnStopAutomaticTicketReading2.Enabled = False
            tsBtnManualReadTickets2.Enabled = Not EpCom.AutomaticTicketReadingRunning
            tsBtnManualClearTickets2.Enabled = Not EpCom.AutomaticTicketReadingRunning
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Reports whether no EuroScale is reading tickets; other device types are not counted. The
    ''' stop flag is raised for the scan and lowered only when the result is True, so it stays
    ''' raised between polls while any reader is still busy.
    ''' </summary>
    Private Function AllScalesStoppedReadingTickets() As Boolean

        Try
            EpCom.AutoTicketReading_Handler_StopAwait = True
            For Each Shop As cShop In EpCom.Shops
                For Each Section As cSection In Shop.Sections
                    For Each Scale As cScale In Section.Scales
                        If Scale.ReadingTickets And Scale.Type = cScale.ScaleType.EuroScale Then
                            Return False
                        End If
                    Next
                Next
            Next
            EpCom.AutoTicketReading_Handler_StopAwait = False
            Return True
        Catch ex As Exception
            ' On an error, the scan clears mOk, logs the error and returns False, so a polling
            ' timer keeps waiting and tries again on its next tick.
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "AllScalesStoppedReadingTickets", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return False
        Finally

        End Try

    End Function
    Private Sub chkInterval_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkInterval.CheckedChanged
        txtInterval.Enabled = chkInterval.Checked
    End Sub
    ''' <summary>
    ''' Moves queued tickets into the list that matches the selected scale's file type, inserting
    ''' each at the top so the newest show first; with queue A then B, B ends above A. Each item
    ''' leaves the queue by the key kept in its second subitem's Tag. For any other file type, the
    ''' queue is left as it is.
    ''' </summary>
    Private Sub NewTicketsTimer_Tick(sender As System.Object, e As System.EventArgs) Handles NewTicketsTimer.Tick
        If EpCom.TicketListViewItems.Count > 0 Then
            Select Case EpCom.SelectedScale.TextFileType
                Case cScale.TextFileTypes.FileType_V1
                    For Each Ticket As System.Windows.Forms.ListViewItem In EpCom.TicketListViewItems
                        lvLastTickets.Items.Insert(0, Ticket)
                        EpCom.TicketListViewItems.Remove(Ticket.SubItems(1).Tag)
                    Next
                Case cScale.TextFileTypes.FileType_PDA
                    For Each Ticket As System.Windows.Forms.ListViewItem In EpCom.TicketListViewItems
                        lvPdaTickets.Items.Insert(0, Ticket)
                        EpCom.TicketListViewItems.Remove(Ticket.SubItems(1).Tag)
                    Next
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Asks EpCom to stop reading, then polls with StopReadingTicketsTimer, which restores the
    ''' toolbar once every EuroScale has stopped.
    ''' </summary>
    Private Sub tsBtnStopAutomaticTicketReading2_Click(sender As Object, e As EventArgs) Handles tsBtnStopAutomaticTicketReading2.Click

        ' The status form is shown and painted before the stop call, so it is visible while the
        ' stop runs.
        ClosingStatusForm.Owner = Me
        ClosingStatusForm.Show()
        System.Windows.Forms.Application.DoEvents()

        EpCom.StopReadingTickets()

        Me.Cursor = Cursors.WaitCursor
        If Not StopReadingTicketsTimer.Enabled Then
            StopReadingTicketsTimer.Interval = 1000
            StopReadingTicketsTimer.Start()
        End If


    End Sub

End Class
