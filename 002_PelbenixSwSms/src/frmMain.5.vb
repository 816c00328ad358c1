' Sets up and runs the main window of a scale-management editor. The load handler fills the
' navigator tree from EpCom.Shops, builds the list-view columns, docks the content panels, selects
' the default scale and picks Agenda or Tickets mode from the EpCom feature flags, with
' Initializing raised for the whole sequence. The lvContent handlers route double-clicks and check
' changes by the EpCom.SelectedType code, then use EpCom.OK to decide whether to refresh the list
' or recolour the row. Selection and focus events switch the edit, delete, send and copy commands
' on and off. Two routines write CSV files: one from the visible list, one from fresh article data
' for the selected scale.
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Initializing stays True until every step below has finished, and the Catch block lowers it
    ''' too, so a failure cannot leave it stuck. Any error is logged, and the form still opens with
    ''' whatever setup had been done before the fault.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Control.CheckForIllegalCrossThreadCalls = False
            Me.Text = "Contoso EP Edit"
            ' Minor is padded to two digits and Build is appended with no separator, so version
            ' 2.5.13 gives the suffix " - 2.0513".
            Me.Text += " - " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & CStr(My.Application.Info.Version.Build)
            Initializing = True

            tvNavigator.Nodes.Add(EpCom.Shops.Node)

            If EpCom.Settings.ExpandShopTree Then tvNavigator.ExpandAll()

            With lvProgress
                .Clear()
                .Columns.Clear()
                .View = View.Details
                .LabelEdit = False
                .AllowColumnReorder = True
                .CheckBoxes = False
                .FullRowSelect = True
                .GridLines = False
                .HideSelection = False
                .MultiSelect = False
                ' The first two columns split Panel1's width, and the third takes Panel2's width.
                ' CInt rounds halves to even: a width of 301 gives 150 (150.5), and 303 gives 152
                ' (151.5).
                .Columns.Add(EpCom.MUI.UiText(1470), CInt(SplitContainer1.Panel1.Width / 2))
                .Columns.Add(EpCom.MUI.UiText(1471), CInt(SplitContainer1.Panel1.Width / 2))
                .Columns.Add(EpCom.MUI.UiText(1472), SplitContainer1.Panel2.Width)
            End With

            With lvLastTickets
                .Clear()
                .Columns.Clear()
                .View = View.Details
                .LabelEdit = False
                .AllowColumnReorder = True
                .CheckBoxes = False
                .FullRowSelect = True
                .GridLines = True
                .HideSelection = False
                .MultiSelect = False
                .Columns.Add(EpCom.MUI.UiText(1470), 100)
                .Columns.Add(EpCom.MUI.UiText(1473), 80)
                .Columns.Add(EpCom.MUI.UiText(1474), 100)
                .Columns.Add(EpCom.MUI.UiText(1475), 100)
                .Columns.Add(EpCom.MUI.UiText(1476), 80)
                .Columns.Add(EpCom.MUI.UiText(1477), 80)
                .Columns.Add(EpCom.MUI.UiText(1478), 100)
                .Columns.Add(EpCom.MUI.UiText(1479), 100)

            End With

            With lvPdaTickets
                .Clear()
                .Columns.Clear()
                .View = View.Details
                .LabelEdit = False
                .AllowColumnReorder = True
                .CheckBoxes = False
                .FullRowSelect = True
                .GridLines = True
                .HideSelection = False
                .MultiSelect = False

                .Columns.Add(EpCom.MUI.UiText(1470), 100)
                .Columns.Add(EpCom.MUI.UiText(1476), 80)
                .Columns.Add(EpCom.MUI.UiText(1477), 80)

                ' From here the headers are literal strings rather than UiText entries, so
                ' ApplyMUITexts leaves them untranslated. The numeric columns are right-aligned.
                .Columns.Add("Lístok č.", 100)
                .Columns.Add("Položka č.", 100)
                .Columns.Add(EpCom.MUI.UiText(1478), 200)

                .Columns.Add("J.cena", 50, HorizontalAlignment.Right)
                .Columns.Add("J", 40, HorizontalAlignment.Left)

                .Columns.Add("Množstvo", 60, HorizontalAlignment.Right)
                .Columns.Add("Celkom", 50, HorizontalAlignment.Right)
                .Columns.Add("J", 40, HorizontalAlignment.Left)
            End With

            ' Every content panel is docked Fill in the same area, so the panel brought to the
            ' front last is the one the user sees.
            With panelLvContent
                .Dock = DockStyle.Fill
                .BringToFront()
                .Visible = True
            End With

            With panelPackingData
                .Dock = DockStyle.Fill
            End With

            With panelDirectKeysEuroscale
                .Dock = DockStyle.Fill
            End With

            With panelDirectKeysPelravio
                .Dock = DockStyle.Fill
            End With

            With panelScaleSettings
                .Dock = DockStyle.Fill
            End With

            Dim ScaleShop As cShop
            Dim ScaleSection As cSection
            Dim ScaleItem As cScale

            ' Exit For leaves only the innermost loop, so each section hands over its first
            ' default scale. When several sections or shops contain one, HandleNavigatorSelection
            ' runs for each of them, and the last one found stays in EpCom.SelectedScale.
            For Each ScaleShop In EpCom.Shops

                For Each ScaleSection In ScaleShop.Sections

                    For Each ScaleItem In ScaleSection.Scales

                        If ScaleItem.DefaultScale Then

                            EpCom.SelectedScale = ScaleItem

                            HandleNavigatorSelection(ScaleItem.Node)

                            Exit For
                        End If

                    Next

                Next

            Next

            With tvNavigator
                .Visible = True
                .Dock = DockStyle.Fill
            End With

            With panelAgenda
                .Visible = True
                .Dock = DockStyle.Fill
            End With
            With panelTickets
                .Visible = True
                .Dock = DockStyle.Fill
            End With
            With panelTicketsNavigator
                .Visible = True
                .Dock = DockStyle.Fill
            End With

            tvNavigator.BringToFront()

            ApplyMUITexts()

            NewTicketsTimer.Interval = 1000
            NewTicketsTimer.Start()

            ' This timer only gets its interval here and is not started.
            MemoryAllocationErrorTimer.Interval = 1000

            tvNavigator.BringToFront()

            ' Tickets mode is kept only when both EoEuroscale and EoTickets are set. Without
            ' EoTicketsPda, the selected scale is switched to the V1 text file type. If either
            ' flag is missing, the mode is forced to Agenda and the Tickets button is hidden.
            If EpCom.EoEuroscale Then
                If EpCom.EoTickets Then
                    If EpCom.EoTicketsPda Then

                    Else
                        EpCom.SelectedScale.TextFileType = cScale.TextFileTypes.FileType_V1

                    End If
                Else
                    EpCom.WorkingMode = cApplication.WorkingModes.Agenda
                    tsBtnTickets.Visible = False
                End If
            Else
                EpCom.WorkingMode = cApplication.WorkingModes.Agenda
                tsBtnTickets.Visible = False
            End If


            ' Any stored mode other than Agenda or Tickets falls back to Agenda, so one content
            ' panel is always brought to the front.
            Select Case EpCom.WorkingMode
                Case cApplication.WorkingModes.Agenda
                    lblContent.Text = EpCom.MUI.UiText(1485)
                    panelAgenda.BringToFront()
                Case cApplication.WorkingModes.Tickets
                    lblContent.Text = EpCom.MUI.UiText(1486)
                    panelTickets.BringToFront()
                Case Else
                    EpCom.WorkingMode = cApplication.WorkingModes.Agenda
                    lblContent.Text = EpCom.MUI.UiText(1485)
                    panelAgenda.BringToFront()
            End Select

            If My.Application.CommandLineArgs.Contains("-debug") Then tsBtnDebug.Visible = True

            If EpCom.EoEuroscale And EpCom.EoPelravio Then
                If EpCom.EoTickets Then
                    If EpCom.EoTicketsPda Then

                    Else

                    End If
                Else

                End If
            Else
                If EpCom.EoPelravio And Not EpCom.EoEuroscale Then
                ElseIf EpCom.EoEuroscale And Not EpCom.EoPelravio Then
                    If EpCom.EoTickets Then
                        If EpCom.EoTicketsPda Then

                        Else

                        End If
                    Else

                    End If
                End If
            End If


            Initializing = False
        Catch ex As Exception
            Initializing = False
            Debug.Print(ex.Message)
            Debug.Print(ex.StackTrace)
            iLog.SaveErrLog("frmMain.vb", "frmMain_Load", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' In tray mode the window is only hidden after a one-second balloon, and the process keeps
    ''' running. Other start modes besides TrayIcon and Window do nothing.
    ''' </summary>
    Private Sub tsBtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBtnExit.Click
        If EpCom.StartMode = cApplication.StartModes.TrayIcon Then
            mainNotifyIcon.ShowBalloonTip(1000, EpCom.MUI.UiText(1549), EpCom.MUI.UiText(1554), ToolTipIcon.None)
            Me.Hide()
        End If
        If EpCom.StartMode = cApplication.StartModes.Window Then
            ClosingStatusForm.Show()
            ' DoEvents lets the closing-status form paint before the wait cursor appears and the
            ' exit timer takes over the shutdown.
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            ' The Enabled check means a second click while shutdown is pending does not restart
            ' the timer's one-second countdown.
            If Not ProgramExitTimer.Enabled Then
                ProgramExitTimer.Interval = 1000
                ProgramExitTimer.Start()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Only article (PLU, PLUC), traceability (TRA) and label (LAB) lists react to a double-click.
    ''' A label is edited through its Tag id, and the list is reloaded only when EpCom.OK reports
    ''' success.
    ''' </summary>
    Private Sub lvContent_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvContent.DoubleClick
        Dim s As String = EpCom.SelectedType

        Select Case s
            Case "SHP"

            Case "SHO"

            Case "SEC"

            Case "SCA"

            Case "FAM"

            Case "BAR"

            Case "PLU", "PLUC"
                Edit(False)

            Case "LAB"
                If lvContent.SelectedItems.Count > 0 Then
                    EpCom.UpdateLabel(CLng(lvContent.SelectedItems(0).Tag))
                    If EpCom.OK Then EpCom.ListLabels(lvContent)
                End If

            Case "TRA"
                Edit(False)

        End Select
    End Sub
    ''' <summary>
    ''' Returns 0 both after a write and when the dialog is cancelled, and returns -1 after logging
    ''' any exception.
    ''' </summary>
    Private Function ExportPluTable() As Long

        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.InitialDirectory = ThisApplicationPath & "\export\"
            saveFileDialog1.Filter = "Csv súbory (*.csv)|*.csv|Všetky súbory (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim i As String = saveFileDialog1.FileName

                Dim delimiter As String = ";"
                Dim csv As String = ""
                Dim col As ColumnHeader

                ' The header row and every data row end with a trailing delimiter, because each
                ' field is followed by ";". Two columns "PLU" and "Name" become "PLU;Name;".
                For Each col In lvContent.Columns
                    csv += col.Text & delimiter
                Next
                csv += vbNewLine

                Dim lvi As ListViewItem
                For Each lvi In lvContent.Items
                    For Each col In lvContent.Columns
                        ' SubItems is indexed by the column's position, so every row needs at
                        ' least as many subitems as there are columns. A shorter row throws, and
                        ' the export ends in the Catch block. Cell text is written unchanged.
                        csv += lvi.SubItems(col.Index).Text + delimiter
                    Next
                    csv += vbNewLine
                Next

                Dim sb As New Text.StringBuilder
                sb.Append(csv)

                ' Overwrite mode: choosing an existing file replaces its current content.
                ' Encoding.Default is the system ANSI code page on .NET Framework.
                Using streamwriterCtr As New IO.StreamWriter(i, False, System.Text.Encoding.Default)
                    streamwriterCtr.Write(sb.ToString)
                End Using
            End If

            Return 0
        Catch ex As Exception
            Dim inEx As Exception = ex
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ExportPluTable", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            inEx = Nothing
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Reads article data for the selected scale from DataStore instead of from the list view. A
    ''' new cScale carrying only the Id is filled by GetScale and then by GetAllScalesPLUs with
    ''' PluToSend.All.
    ''' </summary>
    Private Function ExportPluTable_Extended() As Long

        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.InitialDirectory = ThisApplicationPath & "\export\"
            saveFileDialog1.Filter = "Csv súbory (*.csv)|*.csv|Všetky súbory (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor

                Dim scaleProxy As New cScale
                scaleProxy.Id = EpCom.SelectedScale.Id
                DataStore.GetScale(scaleProxy)
                DataStore.GetAllScalesPLUs(scaleProxy, cApplication.PluToSend.All)


                Dim delimiter As String = ";"
                Dim columnNames As New List(Of String)

                ' The header has 7 fixed columns, 40 text columns named "Text 01" to "Text 40",
                ' and 5 more, 52 in all. Each article row below writes exactly 52 fields in the
                ' same order.
                columnNames.Add("PLU")
                columnNames.Add("KOD")
                columnNames.Add("Nazov")
                columnNames.Add("EAN 13")
                columnNames.Add("J CENA")
                columnNames.Add("SPOTREBA")
                columnNames.Add("EXPIRACIA")
                For i = 1 To 40
                    columnNames.Add("Text " & i.ToString("00"))
                Next
                columnNames.Add("Dlhy text")
                columnNames.Add("Vazene/Nevazene")
                columnNames.Add("TARA")
                columnNames.Add("TARA ID")
                columnNames.Add("SKUPINA PLU")

                Dim exportFileName As String = saveFileDialog1.FileName

                Dim csv As String = ""

                For Each col As String In columnNames
                    csv += col & delimiter
                Next
                csv += vbNewLine

                For Each article As cArticle In scaleProxy.Articles

                    csv += article.PLU_Number.ToString & delimiter
                    csv += article.Code.ToString & delimiter
                    ' Free-text fields have the delimiter replaced by a space so they cannot split
                    ' a column: "Ham;smoked" becomes "Ham smoked".
                    csv += article.Name.Replace(delimiter, " ") & delimiter
                    csv += article.EAN13 & delimiter
                    csv += article.Price.ToString & delimiter
                    csv += article.BestBefore.ToString & delimiter
                    csv += article.Expiration.ToString & delimiter
                    For j = 1 To 40
                        ' Any failure reading one text slot, such as a missing index or a Nothing
                        ' entry, still writes an empty field, so later columns stay aligned.
                        Try
                            csv += article.Texts(j).Replace(delimiter, " ") & delimiter
                        Catch ex As Exception
                            csv += delimiter
                        End Try

                    Next
                    csv += article.LongText.Replace(delimiter, " ") & delimiter
                    ' The weighed flag is written as 1 or 0 rather than True or False.
                    csv += If(article.Weighed, "1", "0") & delimiter
                    csv += article.Tare.ToString & delimiter
                    csv += article.TareNumber.ToString & delimiter
                    csv += article.Family.Name.Replace(delimiter, " ") & delimiter
                    csv += vbNewLine
                Next

                Dim sb As New Text.StringBuilder
                sb.Append(csv)

                ' Same overwrite and ANSI encoding behaviour as the plain export.
                Using streamwriterCtr As New IO.StreamWriter(exportFileName, False, System.Text.Encoding.Default)
                    streamwriterCtr.Write(sb.ToString)
                End Using

            End If
            ' The cursor is reset on every path, including a cancelled dialog, where it was never
            ' changed.
            Me.Cursor = Cursors.Default
            Return 0
        Catch ex As Exception
            Me.Cursor = Cursors.Default

            mOk = False
            Dim inEx As Exception = ex
            ' The innermost exception is found before logging, so the log records the root cause
            ' rather than a wrapper.
            While inEx.InnerException IsNot Nothing
                inEx = inEx.InnerException
            End While
            iLog.SaveErrLog("frmMain.vb", "ExportPluTable_Extended", My.Computer.Name, My.User.Name, "0", "0", inEx.Source, inEx.Message, Nothing)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Unlike the selection-change handler, this one also enables the toolbar Edit and Delete
    ''' buttons. It only ever enables, leaves tsBtnBatchOperations alone, and does nothing when no
    ''' row is selected.
    ''' </summary>
    Private Sub lvContent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvContent.GotFocus
        If lvContent.SelectedItems.Count > 0 Then
            tsBtnDelete.Enabled = True
            tsBtnEdit.Enabled = True
            tsmiListViewEdit.Enabled = True
            tsmiListViewDelete.Enabled = True
            tsmiListViewDeleteInScale.Enabled = True
            tsmiListViewSend.Enabled = True
            tsmiListViewCopy.Enabled = True
            tsmiListViewCopySection.Enabled = True
            tsmiListViewCopyScale.Enabled = True
            tsmiListViewCopyShop.Enabled = True
            tsmiListViewCopyFamily.Enabled = True
            tsmiListViewCopyScaleItem.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so the new state comes from e.NewValue
    ''' rather than the item. CUInt passes the CheckState number (Unchecked 0, Checked 1,
    ''' Indeterminate 2) to the EpCom select methods.
    ''' </summary>
    Private Sub lvContent_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvContent.ItemCheck
        Select Case EpCom.SelectedType

            Case "SHP"

            Case "SHO"

            Case "SEC"

            Case "SCA"

                ' For scales, the row's Tag id first makes that scale current, and then
                ' SelectScale records the new state for it.
                EpCom.SelectActualScale(CInt(CLng(lvContent.Items(e.Index).Tag)))
                EpCom.SelectScale(CUInt(e.NewValue))
                ' The row is recoloured only when EpCom reports success. The check change itself
                ' is not cancelled when EpCom.OK is False, so the checkbox and the colour can
                ' disagree.
                If EpCom.OK Then
                    If e.NewValue = Windows.Forms.CheckState.Checked Then
                        lvContent.Items(e.Index).BackColor = Color.YellowGreen
                    Else
                        lvContent.Items(e.Index).BackColor = Color.WhiteSmoke
                    End If
                End If

            Case "FAM"

            Case "BAR"

            Case "PLU", "PLUC"
                ' For articles and traceability records, the row's Tag id is written into the
                ' shared EpCom selection object before its select method is called.
                EpCom.SelectedArticle.Id = CLng(lvContent.Items(e.Index).Tag)
                EpCom.SelectArticle(CUInt(e.NewValue))
                If EpCom.OK Then
                    If e.NewValue = Windows.Forms.CheckState.Checked Then
                        lvContent.Items(e.Index).BackColor = Color.YellowGreen
                    Else
                        lvContent.Items(e.Index).BackColor = Color.WhiteSmoke
                    End If
                End If

            Case "TRA"
                EpCom.SelectedTraceability.Id = CLng(lvContent.Items(e.Index).Tag)
                EpCom.SelectTraceability(CUInt(e.NewValue))
                If EpCom.OK Then
                    If e.NewValue = Windows.Forms.CheckState.Checked Then
                        lvContent.Items(e.Index).BackColor = Color.YellowGreen
                    Else
                        lvContent.Items(e.Index).BackColor = Color.WhiteSmoke
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Menu items follow whether any row is selected, and tsBtnBatchOperations follows the same
    ''' rule. The toolbar Edit and Delete buttons are handled by the focus events instead.
    ''' </summary>
    Private Sub lvContent_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvContent.ItemSelectionChanged
        If lvContent.SelectedItems.Count > 0 Then
            tsmiListViewEdit.Enabled = True
            tsmiListViewDelete.Enabled = True
            tsmiListViewDeleteInScale.Enabled = True
            tsmiListViewSend.Enabled = True
            tsmiListViewCopy.Enabled = True
            tsmiListViewCopySection.Enabled = True
            tsmiListViewCopyScale.Enabled = True
            tsmiListViewCopyShop.Enabled = True
            tsmiListViewCopyFamily.Enabled = True
            tsmiListViewCopyScaleItem.Enabled = True
            tsBtnBatchOperations.Enabled = True
        Else
            tsmiListViewEdit.Enabled = False
            tsmiListViewDelete.Enabled = False
            tsmiListViewDeleteInScale.Enabled = False
            tsmiListViewSend.Enabled = False
            tsmiListViewCopy.Enabled = False
            tsmiListViewCopySection.Enabled = False
            tsmiListViewCopyScale.Enabled = False
            tsmiListViewCopyShop.Enabled = False
            tsmiListViewCopyFamily.Enabled = False
            tsmiListViewCopyScaleItem.Enabled = False
            tsBtnBatchOperations.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Losing focus disables the toolbar buttons and the menu commands whatever the selection is,
    ''' but tsBtnBatchOperations keeps its current state.
    ''' </summary>
    Private Sub lvContent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvContent.LostFocus
        tsBtnEdit.Enabled = False
        tsBtnDelete.Enabled = False

        tsmiListViewEdit.Enabled = False
        tsmiListViewDelete.Enabled = False
        tsmiListViewDeleteInScale.Enabled = False
        tsmiListViewSend.Enabled = False
        tsmiListViewCopy.Enabled = False
        tsmiListViewCopySection.Enabled = False
        tsmiListViewCopyScale.Enabled = False
        tsmiListViewCopyShop.Enabled = False
        tsmiListViewCopyFamily.Enabled = False
        tsmiListViewCopyScaleItem.Enabled = False

    End Sub
End Class
