Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Navigator"
	''' <summary>The navigator node that lvContent and the panels show.</summary>
	Private ListedNode As TreeNode

	''' <summary>
	''' Shows what a navigator node holds. The node's name carries its own id and its parents' ids:
	''' "SHP" is the root, then "SHO&lt;shop&gt;", "SEC&lt;section&gt;SHO&lt;shop&gt;",
	''' "SCA&lt;scale&gt;SEC&lt;section&gt;SHO&lt;shop&gt;", a scale's data nodes
	''' "SCA&lt;scale&gt;SEC&lt;section&gt;SHO&lt;shop&gt;DTA&lt;code&gt;" and the families
	''' "FAM&lt;family&gt;SCA&lt;scale&gt;SEC&lt;section&gt;SHO&lt;shop&gt;". SelectedType names the
	''' kind of rows that lvContent then holds (shops under the root, sections under a shop...),
	''' which is what the Edit, Add, Delete, Copy and Paste handlers read. A scale node shows the
	''' scale's settings panel. Returns 0, or -1 after logging an exception.
	''' </summary>
	Private Function HandleNavigatorSelection(ByVal node As TreeNode) As Long
		Try
			If node Is Nothing Then Return 0
			' A right-click on the node whose rows are listed leaves the rows and their selection to
			' the node's context menu. The click's button is read once, as the calls after it are not clicks.
			Dim RightClick As Boolean = (MoseButtonClickedTvNavigator = MouseButtons.Right)
			MoseButtonClickedTvNavigator = MouseButtons.Left
			If RightClick And node Is ListedNode Then Return 0
			ListedNode = node
			Me.Cursor = Cursors.WaitCursor

			Dim NodeKind As String = node.Name.Substring(0, 3)
			Dim DataCode As String = ""
			If node.Name.IndexOf("DTA<") >= 0 Then DataCode = node.Name.Substring(node.Name.IndexOf("DTA<") + 4, 3)
			Dim ScaleSelected As Boolean = (NodeKind = "SCA" Or NodeKind = "FAM")
			Dim SectionSelected As Boolean = (NodeKind = "SEC" Or ScaleSelected)
			Dim ShopSelected As Boolean = (NodeKind <> "SHP")

			' Each Id setter loads its record from the store. New objects are taken so that the
			' handlers that later set SelectedX.Id from a list row never change the objects held by
			' the tree. A family is chosen only by a family node; elsewhere the scale's family 0 is
			' meant, as an empty family gives to AddArticle.
			If ShopSelected Then
				PublicVariables.EpCom.SelectedShop = New cShop
				PublicVariables.EpCom.SelectedShop.Id = NavigatorNodeId(node.Name, "SHO")
			End If
			If SectionSelected Then
				PublicVariables.EpCom.SelectedSection = New cSection
				PublicVariables.EpCom.SelectedSection.Id = NavigatorNodeId(node.Name, "SEC")
			End If
			If ScaleSelected Then
				PublicVariables.EpCom.SelectedScale = New cScale
				PublicVariables.EpCom.SelectedScale.Id = NavigatorNodeId(node.Name, "SCA")
				PublicVariables.EpCom.SelectedFamily = New cFamily
				If NodeKind = "FAM" Then PublicVariables.EpCom.SelectedFamily.Id = NavigatorNodeId(node.Name, "FAM")
			End If

			' Set before any list is filled: filling a list with check boxes raises ItemCheck, which
			' acts on the rows by this type.
			Select Case NodeKind
				Case "SHP"
					PublicVariables.EpCom.SelectedType = "SHO"
				Case "SHO"
					PublicVariables.EpCom.SelectedType = "SEC"
				Case "SEC"
					PublicVariables.EpCom.SelectedType = "SCA"
				Case "SCA"
					' A scale node shows the scale itself; its data nodes show their code's rows. The
					' articles of a section's common scale are kept by section.
					If DataCode.Length = 0 Then
						PublicVariables.EpCom.SelectedType = "SCA"
					ElseIf DataCode = "PLU" And PublicVariables.EpCom.SelectedScale.IsCommonScale Then
						PublicVariables.EpCom.SelectedType = "PLUC"
					Else
						PublicVariables.EpCom.SelectedType = DataCode
					End If
				Case "FAM"
					PublicVariables.EpCom.SelectedType = "PLU"
			End Select
			Dim SelectedType As String = PublicVariables.EpCom.SelectedType

			' Adds need the selection they add to; sends go to the selected scale.
			tsBtnAddSection.Enabled = ShopSelected
			tsBtnAddScale.Enabled = SectionSelected
			tsBtnAddFamily.Enabled = ScaleSelected
			tsBtnAddCustomer.Enabled = ScaleSelected
			tsBtnAddLabel.Enabled = ScaleSelected
			tsBtnAddPLU.Enabled = (SelectedType = "PLU" Or SelectedType = "PLUC")
			tsBtnSend.Enabled = ScaleSelected
			' The list is filled anew with no item selected; Edit and Delete act on the item
			' selected next (lvContent_SelectedIndexChanged).
			tsBtnEdit.Enabled = False
			tsBtnDelete.Enabled = False

			' The list's copy item that fits its rows; Paste reads the scale items VAT, BAR, HEL,
			' OFF, LAB and CLI.
			tsmiListViewCopyShop.Visible = (SelectedType = "SHO")
			tsmiListViewCopySection.Visible = (SelectedType = "SEC")
			tsmiListViewCopyScale.Visible = (SelectedType = "SCA")
			tsmiListViewCopy.Visible = (SelectedType = "PLU")
			Select Case SelectedType
				Case "VAT", "BAR", "HEL", "OFF", "LAB", "CLI"
					tsmiListViewCopyScaleItem.Visible = True
				Case Else
					tsmiListViewCopyScaleItem.Visible = False
			End Select

			Dim IsDallaza As Boolean = False
			If ScaleSelected Then
				IsDallaza = (PublicVariables.EpCom.SelectedScale.Type = cScale.ScaleType.DallazaArgeo)
				' A memory alert blinks the name of the scale it was raised for.
				If MemoryAllocationErrorTimer.Enabled Then StopAllocationAlert()
				HandleScaleTicketsSettings()
			Else
				tsBtnBatchOperations.Visible = False
				tsSeparatorBatchOper.Visible = False
				tsbtExportArticles.Visible = False
			End If
			panelMemoryDallaza.Visible = IsDallaza And (SelectedType = "PLU" Or SelectedType = "PLUC")
			panelLabelsDallaza.Visible = IsDallaza And SelectedType = "LAB"

			Select Case SelectedType
				Case "SHO"
					PublicVariables.EpCom.ListShops(lvContent)
				Case "SEC"
					PublicVariables.EpCom.ListSections(lvContent)
				Case "SCA"
					If NodeKind = "SEC" Then PublicVariables.EpCom.ListScales(lvContent)
				Case "PLU"
					If NodeKind = "FAM" Then
						PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
					Else
						PublicVariables.EpCom.ListArticles_Scale(lvContent, PublicVariables.EpCom.SelectedScale.Id)
					End If
				Case "PLUC"
					PublicVariables.EpCom.ListArticles_Section(lvContent, PublicVariables.EpCom.SelectedSection.Id)
				Case "VAT"
					PublicVariables.EpCom.ListVATs(lvContent)
				Case "BAR"
					PublicVariables.EpCom.ListBarcodes(lvContent)
				Case "HEL"
					PublicVariables.EpCom.ListHeadingsLegends(lvContent)
				Case "FTX"
					PublicVariables.EpCom.ListFreeTexts(lvContent)
				Case "OFF"
					PublicVariables.EpCom.ListOffers(lvContent)
				Case "TAR"
					PublicVariables.EpCom.ListTares(lvContent)
				Case "CLI"
					PublicVariables.EpCom.ListCustomers(lvContent)
				Case "TRA"
					PublicVariables.EpCom.ListTraceability(lvContent)
				Case "LAB"
					PublicVariables.EpCom.ListLabels(lvContent)
					If IsDallaza Then ListTextBlocksDallaza()
			End Select

			' The panel that shows the node comes to the front of the agenda.
			If NodeKind = "SCA" And DataCode.Length = 0 Then
				HandleScaleSettings()
				panelScaleSettings.Visible = True
				panelScaleSettings.BringToFront()
			ElseIf SelectedType = "KEY" Then
				' Fills the key labels and shows the keyboard panel itself.
				ListPelravioDirectKeys()
			ElseIf SelectedType = "PKD" Then
				panelPackingData.Visible = True
				panelPackingData.BringToFront()
			Else
				panelLvContent.Visible = True
				panelLvContent.BringToFront()
			End If
			' The Tickets button puts the reading text in the header; the agenda puts its own back.
			If PublicVariables.EpCom.WorkingMode = cApplication.WorkingModes.Agenda Then lblContent.Text = PublicVariables.EpCom.MUI.UiText(1485)

			Me.Cursor = Cursors.Default
			Return 0
		Catch ex As Exception
			Me.Cursor = Cursors.Default
			Me.mOk = False
			iLog.SaveErrLog("frmMain.vb", "HandleNavigatorSelection", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			Return -1
		End Try
	End Function

	''' <summary>
	''' The id that follows Key in a node name: "SEC" in "SCA&lt;5&gt;SEC&lt;2&gt;SHO&lt;1&gt;" gives 2.
	''' A name without Key gives 0.
	''' </summary>
	Private Function NavigatorNodeId(ByVal NodeName As String, ByVal Key As String) As Long
		Dim StartPos As Integer = NodeName.IndexOf(Key & "<")
		If StartPos < 0 Then Return 0
		StartPos = StartPos + Key.Length + 1
		Return CLng(NodeName.Substring(StartPos, NodeName.IndexOf(">", StartPos) - StartPos))
	End Function
#End Region

End Class
