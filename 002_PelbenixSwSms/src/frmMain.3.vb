' Fills parts of the main form from the selected scale and the global settings held in
' PublicVariables.EpCom. These parts are the ticket toolbar and list views, the scale editor
' fields, and the device type list, which is filtered by the Eo option flags. Each Handle method
' and each alert method reads that shared state and writes control properties. On an exception
' each one clears mOk, logs through iLog and returns -1 instead of 0. StartAllocationAlert and
' StopAllocationAlert share LabelBeforeAlert and MemoryAllocationErrorTimer, so a stop restores
' the text saved by the last start.
Imports System.IO.File
Imports System.Data.OleDb
Imports Pelbenix.Sw.Sms.cFolders
Imports System.Math
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Private methods"
	''' <summary>
	''' Sets up the ticket tab for the selected scale: which list view is shown, whether the global
	''' or local order and batch boxes appear, and which buttons each scale type allows. Returns 0
	''' on success and -1 after logging an exception; controls changed before the failure keep their
	''' new state.
	''' </summary>
	Private Function HandleScaleTicketsSettings() As Long
		Try
			' The PDA layout shows lvPdaTickets, hides the tsTicketsData strip and shows the PDA
			' scale label. V1 and any unknown file type share the same list-view layout.
			Select Case PublicVariables.EpCom.SelectedScale.TextFileType
				Case cScale.TextFileTypes.FileType_V1
					lvLastTickets.Dock = DockStyle.Fill
					lvLastTickets.BringToFront()
					lvLastTickets.Visible = True
					tsTicketsData.Visible = True

					tsLblScaleNameTicketsPDA.Visible = False
					tsSeparatorPDA.Visible = False

				Case cScale.TextFileTypes.FileType_PDA
					lvPdaTickets.Dock = DockStyle.Fill
					lvPdaTickets.BringToFront()
					lvPdaTickets.Visible = True
					tsTicketsData.Visible = False

					tsLblScaleNameTicketsPDA.Visible = True
					tsSeparatorPDA.Visible = True

				Case Else
					lvLastTickets.Dock = DockStyle.Fill
					lvLastTickets.BringToFront()
					lvLastTickets.Visible = True
					tsTicketsData.Visible = True

					tsLblScaleNameTicketsPDA.Visible = False
					tsSeparatorPDA.Visible = False
			End Select


			' Remembered global numbers are loaded into the global boxes only when both the global
			' mode and its matching remember flag are on.
			If PublicVariables.EpCom.Settings.UseGlobalOrderNumber And PublicVariables.EpCom.Settings.RememberLastOrderNumber Then tsTxtOrderGlobal.Text = PublicVariables.EpCom.Settings.LastGlobalOrderNumber
			If PublicVariables.EpCom.Settings.UseGlobalBatchNumber And PublicVariables.EpCom.Settings.RememberLastBatchNumber Then tsTxtBatchGlobal.Text = PublicVariables.EpCom.Settings.LastGlobalBatchNumber

			' Apply depends on the boxes only when both order and batch are global. With both
			' boxes filled, e.g. order "12" and batch "A3", Apply is disabled; if either box is
			' empty it is enabled. In any other mode its Enabled state is left as it was.
			If PublicVariables.EpCom.Settings.UseGlobalOrderNumber And PublicVariables.EpCom.Settings.UseGlobalBatchNumber Then
				If tsTxtOrderGlobal.Text.Length > 0 And tsTxtBatchGlobal.Text.Length > 0 Then
					tsBtnApply.Enabled = False
				Else
					tsBtnApply.Enabled = True
				End If
			End If

			' Each of the order and batch groups shows exactly one set: either its global label,
			' box, clear button and separator, or its local ones.
			If PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
				tsLblOrderGlobal.Visible = True
				tsTxtOrderGlobal.Visible = True
				tsBtnClearOrderGlobal.Visible = True
				tsSeparatorOrderGlobal.Visible = True

				tsLblOrderLocal.Visible = False
				tsTxtOrderLocal.Visible = False
				tsBtnClearOrderLocal.Visible = False
				tsSeparatorOrderLocal.Visible = False
			Else
				tsLblOrderLocal.Visible = True
				tsTxtOrderLocal.Visible = True
				tsBtnClearOrderLocal.Visible = True
				tsSeparatorOrderLocal.Visible = True

				tsLblOrderGlobal.Visible = False
				tsTxtOrderGlobal.Visible = False
				tsBtnClearOrderGlobal.Visible = False
				tsSeparatorOrderGlobal.Visible = False
			End If

			If PublicVariables.EpCom.Settings.UseGlobalBatchNumber Then
				tsLblBatchGlobal.Visible = True
				tsTxtBatchGlobal.Visible = True
				tsBtnClearBatchGlobal.Visible = True
				tsSeparatorBatchGlobal.Visible = True

				tsLblBatchLocal.Visible = False
				tsTxtBatchLocal.Visible = False
				tsBtnClearBatchLocal.Visible = False
				tsSeparatorBatchLocal.Visible = False
			Else
				tsLblBatchLocal.Visible = True
				tsTxtBatchLocal.Visible = True
				tsBtnClearBatchLocal.Visible = True
				tsSeparatorBatchLocal.Visible = True

				tsLblBatchGlobal.Visible = False
				tsTxtBatchGlobal.Visible = False
				tsBtnClearBatchGlobal.Visible = False
				tsSeparatorBatchGlobal.Visible = False
			End If

			tsLblScaleNameAgenda.Text = PublicVariables.EpCom.SelectedScale.Name
			tsLblScaleNameTickets.Text = PublicVariables.EpCom.SelectedScale.Name
			tsLblScaleNameTicketsPDA.Text = PublicVariables.EpCom.SelectedScale.Name

			' EuroScale keeps manual read and clear usable and may restore the local remembered
			' numbers. The other listed types disable manual ticket handling and blank the local
			' boxes. A type not listed here leaves all these controls unchanged.
			Select Case PublicVariables.EpCom.SelectedScale.Type
				Case cScale.ScaleType.EuroScale
					' While automatic reading runs, the manual buttons are not enabled here, so
					' they keep whatever state they already had.
					If Not PublicVariables.EpCom.AutomaticTicketReadingRunning Then
						tsBtnManualReadTickets2.Enabled = True
						tsBtnManualClearTickets2.Enabled = True
					End If

					If Not PublicVariables.EpCom.Settings.UseGlobalBatchNumber Then
						If PublicVariables.EpCom.Settings.RememberLastBatchNumber Then tsTxtBatchLocal.Text = PublicVariables.EpCom.SelectedScale.LastBatchNumber
					End If

					If Not PublicVariables.EpCom.Settings.UseGlobalOrderNumber Then
						If PublicVariables.EpCom.Settings.RememberLastOrderNumber Then tsTxtOrderLocal.Text = PublicVariables.EpCom.SelectedScale.LastOrderNumber
					End If
					tsbtReadArticles.Visible = True
					tsSeparatorReadPLu.Visible = True
				Case cScale.ScaleType.Pelravio
					tsBtnManualReadTickets2.Enabled = False
					tsBtnManualClearTickets2.Enabled = False

					tsTxtBatchLocal.Text = ""
					tsTxtOrderLocal.Text = ""
					tsbtReadArticles.Visible = True
					tsSeparatorReadPLu.Visible = True
				Case cScale.ScaleType.DallazaArgeo
					tsBtnManualReadTickets2.Enabled = False
					tsBtnManualClearTickets2.Enabled = False
					tsTxtBatchLocal.Text = ""
					tsTxtOrderLocal.Text = ""
					tsbtReadArticles.Visible = True
					tsSeparatorReadPLu.Visible = True
				Case cScale.ScaleType.CT12
					tsBtnManualReadTickets2.Enabled = False
					tsBtnManualClearTickets2.Enabled = False
					tsTxtBatchLocal.Text = ""
					tsTxtOrderLocal.Text = ""
					tsbtReadArticles.Visible = True
					tsSeparatorReadPLu.Visible = True
			End Select

			' Batch operations appear only when the selected type is "PLU" or "PLUC"; any other
			' value hides them along with the export button.
			If PublicVariables.EpCom.SelectedType = "PLU" Or PublicVariables.EpCom.SelectedType = "PLUC" Then
				tsBtnBatchOperations.Visible = True
				tsSeparatorBatchOper.Visible = True
				' For DallazaArgeo the export button's visibility is left unchanged in this branch.
				If Not PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then tsbtExportArticles.Visible = True
			Else
				tsBtnBatchOperations.Visible = False
				tsSeparatorBatchOper.Visible = False
				tsbtExportArticles.Visible = False
			End If


			Return 0
		Catch ex As Exception
			' Any exception clears mOk and logs its source and message with the machine and user
			' names. The -1 return lets callers tell this apart from the 0 success value.
			Dim ex2 As Exception = ex
			Me.mOk = False
			iLog.SaveErrLog("frmMain.vb", "HandleScaleTicketsSettings", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			ex2 = Nothing
			Return -1
		Finally

		End Try
	End Function

	''' <summary>
	''' Saves the current agenda label text in LabelBeforeAlert, turns the label red and starts
	''' MemoryAllocationErrorTimer. Calling it twice without a stop overwrites the saved text with
	''' whatever the label shows at the second call.
	''' </summary>
	Public Function StartAllocationAlert() As Long
		Try
			LabelBeforeAlert = tsLblScaleNameAgenda.Text
			tsLblScaleNameAgenda.ForeColor = Color.Red
			MemoryAllocationErrorTimer.Start()

			' Return Nothing in a Long function yields 0, the same success value the other methods
			' return.
			Return Nothing
		Catch ex As Exception
			Dim ex2 As Exception = ex
			Me.mOk = False
			iLog.SaveErrLog("frmMain.vb", "StartAllocationAlert", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			ex2 = Nothing
			Return -1
		Finally

		End Try
	End Function
	''' <summary>
	''' Stops the timer, clears AllocationErrorSwitched and puts the agenda label back to black with
	''' the text saved by StartAllocationAlert. It also empties the label's tooltip and hides
	''' picDallazaError. If no start came before it, the label takes whatever LabelBeforeAlert
	''' currently holds.
	''' </summary>
	Public Function StopAllocationAlert() As Long

		Try
			MemoryAllocationErrorTimer.Stop()
			AllocationErrorSwitched = False
			tsLblScaleNameAgenda.ForeColor = Color.Black
			tsLblScaleNameAgenda.Text = LabelBeforeAlert
			tsLblScaleNameAgenda.ToolTipText = ""
			picDallazaError.Visible = False

			Return Nothing
		Catch ex As Exception
			Dim ex2 As Exception = ex
			Me.mOk = False
			iLog.SaveErrLog("frmMain.vb", "StartAllocationAlert", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			ex2 = Nothing
			Return -1
		Finally

		End Try
	End Function

	''' <summary>
	''' Loads the scale editor from the selected scale: builds the device type list, selects the
	''' scale's type, fills captions from MUI texts and copies the scale's properties into their
	''' controls. It writes to SelectedScale in two places, so calling it can change the stored
	''' scale, not only the form.
	''' </summary>
	Private Function HandleScaleSettings() As Long

		Try


			' One ScaleType item is added per enum member. The zero member gets an empty name, and
			' a member without a case here is shown by its enum name.
			Dim eScaleType As ScaleTypes
			cboDeviceType.Items.Clear()
			For Each eScaleType In [Enum].GetValues(GetType(ScaleTypes))
				Dim oScale As New ScaleType
				Select Case eScaleType
					Case 0
						oScale.Name = ""
					Case PublicVariables.ScaleTypes.EuroScale
						oScale.Name = "EPELSA - :EuroScale"
					Case PublicVariables.ScaleTypes.Pelravio
						oScale.Name = "EPELSA - :Pelravio"
					Case PublicVariables.ScaleTypes.DallazaArgeo
						oScale.Name = "Dallaza Argeo:E(GT)-AF05"
					Case PublicVariables.ScaleTypes.CT12
						oScale.Name = "EPELSA - :CT12"
					Case Else
						oScale.Name = eScaleType.ToString
				End Select
				oScale.Value = eScaleType
				cboDeviceType.Items.Add(oScale)
			Next
			' The Dallaza Argeo entry stays in the list only when its option flag is set.
			If Not PublicVariables.EpCom.EoDallazaArgeo Then
				' Items are removed by their Value, as each RemoveAt shifts the later entries down
				' by one, and the selection below finds its entry by Value too.
				cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.DallazaArgeo))
			End If
			' With both the EuroScale and Pelravio options, no type is removed here. If tickets
			' are enabled but the PDA option is absent, V1 is chosen and the PDA choice is hidden.
			' If tickets are not enabled, the ticket group and panel are hidden and automatic
			' reading is unchecked.
			If PublicVariables.EpCom.EoEuroscale And PublicVariables.EpCom.EoPelravio Then 'Both eoEuroScale and eoPelravio
				If PublicVariables.EpCom.EoTickets Then
					If Not PublicVariables.EpCom.EoTicketsPda Then
						rbTextFileType_V1.Checked = True
						rbTextFileType_PDA.Visible = False
					End If
				Else
					gbTicketSettings.Visible = False
					panelEuroscaleTickets.Visible = False
					chkAutomaticTicketReading.Checked = False
				End If
			Else
				' CT12 goes with EuroScale, whose option also gates it in GetShopStructure.
				If PublicVariables.EpCom.EoPelravio And Not PublicVariables.EpCom.EoEuroscale Then
					cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.EuroScale))
					cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.CT12))
				End If
				' With EuroScale but not Pelravio, only Pelravio is dropped, and the ticket
				' controls follow the same rules as the both-options case. When neither option is
				' set, no type is removed in this block.
				If PublicVariables.EpCom.EoEuroscale And Not PublicVariables.EpCom.EoPelravio Then
					cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.Pelravio))
					If PublicVariables.EpCom.EoTickets Then
						If Not PublicVariables.EpCom.EoTicketsPda Then
							rbTextFileType_V1.Checked = True
							rbTextFileType_PDA.Visible = False
						End If
					Else
						gbTicketSettings.Visible = False
						panelEuroscaleTickets.Visible = False
						chkAutomaticTicketReading.Checked = False
					End If
				End If
			End If
			' Each type is found again by its Value, so the selection is right after the removals
			' above. A type outside these cases selects index 0. Since Enum.GetValues returns
			' members sorted by value, index 0 is the blank zero entry when the enum has one.
			Select Case PublicVariables.EpCom.SelectedScale.Type
				Case cScale.ScaleType.EuroScale
					cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.EuroScale)
				Case cScale.ScaleType.Pelravio
					cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.Pelravio)
				Case cScale.ScaleType.DallazaArgeo
					cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.DallazaArgeo)
				Case cScale.ScaleType.CT12
					cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, PublicVariables.ScaleTypes.CT12)
				Case Else
					cboDeviceType.SelectedIndex = 0
			End Select

			' Captions come from the MUI text table by numeric id, so they follow the current
			' interface language.
			lblScaleSection.Text = PublicVariables.EpCom.MUI.UiText(1213)
			lblScaleType.Text = PublicVariables.EpCom.MUI.UiText(1214)
			lblScaleName.Text = PublicVariables.EpCom.MUI.UiText(1215)
			lblScaleNumber.Text = PublicVariables.EpCom.MUI.UiText(1216)
			lblScaleIpAddress.Text = PublicVariables.EpCom.MUI.UiText(1217)
			lblScalePort.Text = PublicVariables.EpCom.MUI.UiText(1218)
			btnOk.Text = PublicVariables.EpCom.MUI.UiText(1220)
			' For Pelravio scales this forces CheckItemBeforSend to False before the checkbox further
			' down reads it, so the box always shows unchecked for that type.
			If PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.Pelravio Then
				PublicVariables.EpCom.SelectedScale.CheckItemBeforSend = False
			End If
			txtScaleName.Text = PublicVariables.EpCom.SelectedScale.Name
			txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
			txtScaleNumber.Text = PublicVariables.EpCom.SelectedScale.Number.ToString
			txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
			' EuroScale shows its network port. Pelravio and Dallaza Argeo show their serial
			' settings as "name baud, parity letter, data bits, stop bits". For example, COM1,
			' 9600, Parity.None, 8 data bits and StopBits.One give "COM1 9600, N, 8, 1". A
			' stop-bits value other than the three handled leaves the text ending in ", ".
			Select Case PublicVariables.EpCom.SelectedScale.Type
				Case cScale.ScaleType.EuroScale
					txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
					txtScalePort.Text = PublicVariables.EpCom.SelectedScale.Port
					' EuroScale shows the ticket group only with the tickets option. Serial types
					' always hide it, and other types keep the visibility set above.
					gbTicketSettings.Visible = PublicVariables.EpCom.EoTickets
				Case cScale.ScaleType.Pelravio, cScale.ScaleType.DallazaArgeo
					txtScalePort.Text = PublicVariables.EpCom.SelectedScale.RS232PortName & " "
					txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232BaudRate.ToString & ", "
					txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232Parity.ToString.Substring(0, 1) & ", "
					txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232DataBits.ToString & ", "
					Select Case PublicVariables.EpCom.SelectedScale.RS232StopBits
						Case System.IO.Ports.StopBits.One
							txtScalePort.Text = txtScalePort.Text & "1"
						Case System.IO.Ports.StopBits.OnePointFive
							txtScalePort.Text = txtScalePort.Text & "1.5"
						Case System.IO.Ports.StopBits.Two
							txtScalePort.Text = txtScalePort.Text & "2"
					End Select
					gbTicketSettings.Visible = False
				Case Else
					txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
					txtScalePort.Text = PublicVariables.EpCom.SelectedScale.Port
			End Select
			Select Case PublicVariables.EpCom.SelectedScale.Type
				Case cScale.ScaleType.DallazaArgeo
					chkReassignPluNumbers.Checked = PublicVariables.EpCom.SelectedScale.ReAssignPluNumbers
					' A memory mode outside the four handled is shown as ProductsOnly in the
					' editor, but the scale's own value is not changed.
					Select Case PublicVariables.EpCom.SelectedScale.MemoryMode
						Case DallazaScale.MemoryAllocationModes.ProductsOnly
							rbDallazaMemoryProductsOnly.Checked = True
						Case DallazaScale.MemoryAllocationModes.FixedProducts
							rbDallazaMemoryFixedProducts.Checked = True
						Case DallazaScale.MemoryAllocationModes.FixedIngredients
							rbDallazaMemoryFixedIngredients.Checked = True
						Case DallazaScale.MemoryAllocationModes.Dynamic
							rbDallazaMemoryDynamic.Checked = True
						Case Else
							rbDallazaMemoryProductsOnly.Checked = True
					End Select
					txtCodePage.Text = PublicVariables.EpCom.SelectedScale.CodePage.ToString
					chkDecodeIngredientsToWords.Checked = PublicVariables.EpCom.SelectedScale.DecodeIngredientsToWords
					txtPrinterLineLength.Text = PublicVariables.EpCom.SelectedScale.PrinterLineLength.ToString
					chkDontCreateIngredientsSpaces.Checked = PublicVariables.EpCom.SelectedScale.DontCreateIngredientsSpaces
			End Select

			' Section text is written in the same "Name   [Number]" form that
			' btnGetScaleSection_Click uses.
			txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
			chkRemoveChars.Checked = PublicVariables.EpCom.SelectedScale.RemoveNationalCharacters
			chkRemoveChars_Dlzne.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne
			chkRemoveChars_Makcene.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Makcene
			chkAutomaticTicketReading.Checked = PublicVariables.EpCom.SelectedScale.AutoTicketReading
			chkInterval.Checked = PublicVariables.EpCom.SelectedScale.UseIntervalForTickets
			txtInterval.Text = PublicVariables.EpCom.SelectedScale.UpdateInterval.ToString
			chkStoreInFile.Checked = PublicVariables.EpCom.SelectedScale.StoreTicketsInFile
			txtTicketFolder.Text = PublicVariables.EpCom.SelectedScale.FolderPath
			txtFileStructure.Text = PublicVariables.EpCom.SelectedScale.FileNameStructure
			chkNumberFiles.Checked = PublicVariables.EpCom.SelectedScale.NumberFiles
			chkUseEan13.Checked = PublicVariables.EpCom.SelectedScale.UseEAN13InsteadOfPLU
			chkUseOnlyCodeNumbers.Checked = PublicVariables.EpCom.SelectedScale.UseOnlyCodeNumbers
			chkCheckItemBeforeSend.Checked = PublicVariables.EpCom.SelectedScale.CheckItemBeforSend
			chkDefaultScale.Checked = PublicVariables.EpCom.SelectedScale.DefaultScale
			txtSeparator.Text = PublicVariables.EpCom.SelectedScale.FieldSeparator
			txtCheckDigits.Text = PublicVariables.EpCom.SelectedScale.CheckDigits
			chkUseCheckDigits.Checked = PublicVariables.EpCom.SelectedScale.ApplyCheckDigits
			chkResetTotals.Checked = PublicVariables.EpCom.SelectedScale.EraseTotals

			' Both the global decimal places and the scale's own are shown; the radio buttons
			' record which of the two the scale uses.
			lblDPWeightGlobal.Text = PublicVariables.EpCom.Settings.WeightDecimalPoint.ToString
			lblDPPriceGlobal.Text = PublicVariables.EpCom.Settings.PriceDecimalPoints.ToString
			txtDPWeight.Text = PublicVariables.EpCom.SelectedScale.DecimalPlaceWeight.ToString
			txtDPPrice.Text = PublicVariables.EpCom.SelectedScale.DecimalPlacePrice.ToString
			If PublicVariables.EpCom.SelectedScale.UseGlobalDecPlaceForWeight Then
				rbDPWeightGlobal.Checked = True
			Else
				rbDPWeightLocal.Checked = True
			End If
			If PublicVariables.EpCom.SelectedScale.UseGlobalDecPlaceForPrice Then
				rbDPPriceGlobal.Checked = True
			Else
				rbDPPriceLocal.Checked = True
			End If

			' The PDA panel is placed exactly over the V1 panel, so the two file type panels
			' occupy the same spot.
			panelTextFileTypePDA.Left = panelTextFiletypeV1.Left
			panelTextFileTypePDA.Top = panelTextFiletypeV1.Top
			' With the EuroScale option and tickets but no PDA option, the scale's TextFileType
			' itself is set to V1, so the stored scale changes, not only the radio button. Without
			' the EuroScale option the stored type is left alone.
			If Not PublicVariables.EpCom.EoEuroscale Then
			Else
				If PublicVariables.EpCom.EoTickets Then
					If Not PublicVariables.EpCom.EoTicketsPda Then
						PublicVariables.EpCom.SelectedScale.TextFileType = cScale.TextFileTypes.FileType_V1
					End If
				Else
				End If

			End If
			' Any file type other than PDA checks the V1 button.
			Select Case PublicVariables.EpCom.SelectedScale.TextFileType
				Case cScale.TextFileTypes.FileType_V1
					rbTextFileType_V1.Checked = True
				Case cScale.TextFileTypes.FileType_PDA
					rbTextFileType_PDA.Checked = True
				Case Else
					rbTextFileType_V1.Checked = True
			End Select
			txtTextFileName.Text = PublicVariables.EpCom.SelectedScale.TextFileName

			Return 0
		Catch ex As Exception
			Dim ex2 As Exception = ex
			Me.mOk = False
			iLog.SaveErrLog("frmMain.vb", "HandleScaleSettings", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			ex2 = Nothing
			Return -1
		Finally

		End Try

	End Function


#End Region

#Region "Scale Editor private methods"

	''' <summary>
	''' Hands the selected scale to frmRsPort and shows that form modally. The port text is rebuilt
	''' only if the scale reports OK afterwards. It uses the same format as HandleScaleSettings, so
	''' the two must change together.
	''' </summary>
	Private Sub btnSetRSPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRSPort.Click
		frmRsPort.RSScale = PublicVariables.EpCom.SelectedScale
		frmRsPort.ShowDialog()
		If PublicVariables.EpCom.SelectedScale.OK Then
			txtScalePort.Text = PublicVariables.EpCom.SelectedScale.RS232PortName & " "
			txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232BaudRate.ToString & ", "
			txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232Parity.ToString.Substring(0, 1) & ", "
			txtScalePort.Text = txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232DataBits.ToString & ", "
			Select Case PublicVariables.EpCom.SelectedScale.RS232StopBits
				Case System.IO.Ports.StopBits.One
					txtScalePort.Text = txtScalePort.Text & "1"
				Case System.IO.Ports.StopBits.OnePointFive
					txtScalePort.Text = txtScalePort.Text & "1.5"
				Case System.IO.Ports.StopBits.Two
					txtScalePort.Text = txtScalePort.Text & "2"
			End Select
		End If
	End Sub

	''' <summary>
	''' SelectSection runs on the scale first. The section box is updated only when the scale then
	''' reports OK; otherwise it keeps its old text.
	''' </summary>
	Private Sub btnGetScaleSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetScaleSection.Click
		PublicVariables.EpCom.SelectedScale.SelectSection()
		If PublicVariables.EpCom.SelectedScale.OK Then txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
	End Sub
#End Region

	''' <summary>
	''' NodeSelectedByClick is a one-shot flag: when it is set, this selection is ignored and the
	''' flag is cleared. When it is not set, the node is stored in NavigatorSelectedNode and then
	''' passed to HandleNavigatorSelection.
	''' </summary>
	Private Sub tvNavigator_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvNavigator.AfterSelect
		If Not NodeSelectedByClick Then
			NavigatorSelectedNode = e.Node
			HandleNavigatorSelection(NavigatorSelectedNode)
		Else
			NodeSelectedByClick = False
		End If
	End Sub


End Class
