' Builds a panel of text block editors for the selected scale's Dallaza text blocks and keeps six
' shared layout fields in step with every block: x position, start y, line spacing, font size,
' rotation and label height. ListTextBlocksDallaza disposes the old editors and loads the first
' block's layout values into the fields with each field's Tag set to 1. It then stacks one editor
' per block. Each field's change handler writes its value to all blocks of the scale, saves each
' with DataStore.UpdateScaleTextBlock, then rebuilds the print format with
' Create_PrintFormat_Dallaza. KeyPress handlers limit the numeric fields to digits and backspace.
Imports Pelbenix.Sw.Sms.PublicVariables
Imports isdo

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Textblocks GUI management"
    ''' <summary>
    ''' Rebuilds the editor list from scratch, so the panel shows
    ''' EpCom.SelectedScale.TextBlocks_Dallaza only as it stood at the last call; editors are never
    ''' added or removed in place.
    ''' </summary>
    Private Sub ListTextBlocksDallaza()
        Dim Offset As Integer
        Dim n As Integer
        Dim tbMan As TextBlockUIE
        Dim locPoint As New Point

        RemoveTextBlocksDallazaEventHandlers()
        ' The controls are copied to an array before Clear because Controls.Clear only detaches
        ' them without disposing them, and the array keeps the references needed to dispose each
        ' one afterwards.
        Dim oldControls(panelLabelsScaleTextBlocks.Controls.Count - 1) As System.Windows.Forms.Control
        panelLabelsScaleTextBlocks.Controls.CopyTo(oldControls, 0)
        panelLabelsScaleTextBlocks.Controls.Clear()
        For Each oldControl As System.Windows.Forms.Control In oldControls
            oldControl.Dispose()
        Next
        ' Only the Remove and ContentChanged handler fields are created here; the Add, MoveDown
        ' and MoveUp handler fields are attached as they stand without being assigned in this
        ' method.
        TextBlock_Remove_Handler = New EventHandler(AddressOf TextBlockUIE1_Remove)
        TextBlock_ContentChanged_Handler = New EventHandler(AddressOf TextBlockUIE1_ContentChanged)
        If EpCom.SelectedScale.TextBlocks_Dallaza.Count <> 0 Then
            Offset = 82
            n = 0
            ' Setting Text and Checked below raises TextChanged and CheckedChanged at once; with
            ' Tag at 1 those handlers skip, so loading neither saves to every block nor rebuilds
            ' the print format six times.
            txtXpos.Tag = 1
            txtSpacing.Tag = 1
            txtFontSize.Tag = 1
            txtYposStart.Tag = 1
            chkRotate90Deg.Tag = 1
            txtLabelHeight.Tag = 1

            ' Only the first block's values are shown, and the fields act as one setting for the
            ' whole scale because each handler writes its value to every block.
            txtXpos.Text = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).Xpos.ToString()
            txtYposStart.Text = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).YposStart.ToString()
            txtSpacing.Text = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).LinesSpacing.ToString()
            txtFontSize.Text = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).FontSizeFactor.X.ToString()
            chkRotate90Deg.Checked = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).RotateTsc90Deg
            txtLabelHeight.Text = EpCom.SelectedScale.TextBlocks_Dallaza.Item(0).PrinterLabelHeight.ToString()

            ' Tags go back to 0 so later edits are saved. When the collection is empty this whole
            ' branch is skipped, and the fields keep whatever text they held before.
            txtXpos.Tag = 0
            txtSpacing.Tag = 0
            txtFontSize.Tag = 0
            txtYposStart.Tag = 0
            chkRotate90Deg.Tag = 0
            txtLabelHeight.Tag = 0

            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                'Add NEW Texblock manager
                tbMan = New TextBlockUIE
                ' The counter grows on every rebuild and is not reset in this method, so editor
                ' names stay distinct across rebuilds; a counter of 7 becomes 8 and gives
                ' "tbui_008", and values from 1000 up print all their digits.
                EpCom.SelectedScale.TextBlocks_VirtualCounter += 1
                tbMan.Name = "tbui_" & EpCom.SelectedScale.TextBlocks_VirtualCounter.ToString("000")
                locPoint.X = 1
                ' Each editor is Offset pixels tall plus a 5 pixel gap, so with Offset 82 the tops
                ' fall at y = 5, 92, 179 for n = 0, 1, 2.
                locPoint.Y = 5 + n * (Offset + 5)
                tbMan.Location = locPoint
                Try
                    ' Events are attached by reflection. If GetEvent finds no event of that name
                    ' it returns Nothing and the call throws; the empty Catch ignores this, so the
                    ' editor is still added, just without that event wired.
                    tbMan.GetType.GetEvent("AddNewItem").AddEventHandler(tbMan, TextBlock_Add_Handler)
                Catch eex As Exception
                End Try
                Try
                    tbMan.GetType.GetEvent("Remove").AddEventHandler(tbMan, TextBlock_Remove_Handler)
                Catch eex As Exception
                End Try
                Try
                    tbMan.GetType.GetEvent("MoveDown").AddEventHandler(tbMan, TextBlock_MoveDown_Handler)
                Catch eex As Exception
                End Try
                Try
                    tbMan.GetType.GetEvent("MoveUp").AddEventHandler(tbMan, TextBlock_MoveUp_Handler)
                Catch eex As Exception
                End Try
                Try
                    tbMan.GetType.GetEvent("ContentChanged").AddEventHandler(tbMan, TextBlock_ContentChanged_Handler)
                Catch eex As Exception
                End Try
                tbMan.TextBlock = txb
                panelLabelsScaleTextBlocks.Controls.Add(tbMan)
                tbMan.UiMode = TextBlockUIE.UiModes.Scale
                tbMan.Width = 370
                tbMan.Height = Offset
                tbMan.Visible = True
                n += 1
            Next
        End If
        ' The print format is rebuilt even when the scale has no text blocks.
        Create_PrintFormat_Dallaza()
        panelLabelsScaleTextBlocks.Refresh()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        TextBlockUIE_AddNewItem()
    End Sub

    Private Sub chkRotate90Deg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRotate90Deg.CheckedChanged
        ' Tag is 1 only while ListTextBlocksDallaza loads values, so that loading does not save the
        ' same values back.
        If chkRotate90Deg.Tag <> 1 Then
            ' The rotation is applied to every block, and each block is saved on its own before
            ' the print format is rebuilt once.
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                    txb.RotateTsc90Deg = chkRotate90Deg.Checked
                    DataStore.UpdateScaleTextBlock(txb)
                Next
                Create_PrintFormat_Dallaza()
            End If
        End If

    End Sub

    Private Sub txtLabelHeight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelHeight.KeyPress
        ' Codes 48 to 57 are the digits "0" to "9" and 8 is backspace. And binds tighter than Or,
        ' so the test reads (digit) Or backspace. Pasted text does not pass through KeyPress,
        ' which is why TextChanged checks IsNumeric again.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Empty text stores 0 in every block. A numeric value is stored in every block, and either way
    ''' the print format is rebuilt.
    ''' </summary>
    Private Sub txtLabelHeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabelHeight.TextChanged
        If txtLabelHeight.Tag <> 1 Then
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                If txtLabelHeight.Text.Length = 0 Then
                    For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                        txb.PrinterLabelHeight = 0
                        DataStore.UpdateScaleTextBlock(txb)
                    Next
                Else
                    ' Non-numeric text saves nothing, but the print format below is still rebuilt.
                    ' Digit strings beyond the Integer range, for example "3000000000", also
                    ' save nothing.
                    If IsNumeric(txtLabelHeight.Text) Then
                        Try
                            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                                ' CInt runs before the first assignment, so an overflow is thrown
                                ' before any block changes and the loop leaves all blocks as they
                                ' were.
                                txb.PrinterLabelHeight = CInt(txtLabelHeight.Text)
                                DataStore.UpdateScaleTextBlock(txb)
                            Next
                        Catch ex As OverflowException
                        End Try
                    End If
                End If
                Create_PrintFormat_Dallaza()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit and backspace filter as txtLabelHeight_KeyPress.
    ''' </summary>
    Private Sub txtXpos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXpos.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as txtLabelHeight_TextChanged: empty text stores Xpos 0, numeric
    ''' text is stored in all blocks, then the print format is rebuilt.
    ''' </summary>
    Private Sub txtXpos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXpos.TextChanged
        If txtXpos.Tag <> 1 Then
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                If txtXpos.Text.Length = 0 Then
                    For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                        txb.Xpos = 0
                        DataStore.UpdateScaleTextBlock(txb)
                    Next
                Else
                    If IsNumeric(txtXpos.Text) Then
                        Try
                            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                                txb.Xpos = CInt(txtXpos.Text)
                                DataStore.UpdateScaleTextBlock(txb)
                            Next
                        Catch ex As OverflowException
                        End Try
                    End If
                End If
                Create_PrintFormat_Dallaza()
            End If
        End If
    End Sub

    Private Sub txtSpacing_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpacing.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern applied to LinesSpacing: empty stores 0, numeric text goes to all blocks, and
    ''' the print format is rebuilt.
    ''' </summary>
    Private Sub txtSpacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpacing.TextChanged
        If txtSpacing.Tag <> 1 Then
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                If txtSpacing.Text.Length = 0 Then
                    For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                        txb.LinesSpacing = 0
                        DataStore.UpdateScaleTextBlock(txb)
                    Next
                Else
                    If IsNumeric(txtSpacing.Text) Then
                        Try
                            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                                txb.LinesSpacing = CInt(txtSpacing.Text)
                                DataStore.UpdateScaleTextBlock(txb)
                            Next
                        Catch ex As OverflowException
                        End Try
                    End If
                End If
                Create_PrintFormat_Dallaza()
            End If
        End If
    End Sub

    Private Sub txtFontSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFontSize.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFontSize.TextChanged
        If txtFontSize.Tag <> 1 Then
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                If txtFontSize.Text.Length = 0 Then
                    For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                        ' FontSizeFactor is a Point; clearing the field sets both axes to 0.
                        txb.FontSizeFactor = New System.Drawing.Point(0, 0)
                        DataStore.UpdateScaleTextBlock(txb)
                    Next
                Else
                    If IsNumeric(txtFontSize.Text) Then
                        Try
                            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                                ' The one typed value sets both axes, so typing 3 gives (3, 3).
                                ' Only the X part is read back into the field when the list is
                                ' loaded.
                                txb.FontSizeFactor = New System.Drawing.Point(CInt(txtFontSize.Text), CInt(txtFontSize.Text))
                                DataStore.UpdateScaleTextBlock(txb)
                            Next
                        Catch ex As OverflowException
                        End Try
                    End If
                End If
                Create_PrintFormat_Dallaza()
            End If
        End If
    End Sub

    Private Sub txtYposStart_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYposStart.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern applied to YposStart: empty stores 0, numeric text goes to all blocks, and the
    ''' print format is rebuilt.
    ''' </summary>
    Private Sub txtYposStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYposStart.TextChanged
        If txtYposStart.Tag <> 1 Then
            If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                If txtYposStart.Text.Length = 0 Then
                    For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                        txb.YposStart = 0
                        DataStore.UpdateScaleTextBlock(txb)
                    Next
                Else
                    If IsNumeric(txtYposStart.Text) Then
                        Try
                            For Each txb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
                                txb.YposStart = CInt(txtYposStart.Text)
                                DataStore.UpdateScaleTextBlock(txb)
                            Next
                        Catch ex As OverflowException
                        End Try
                    End If
                End If
                Create_PrintFormat_Dallaza()
            End If
        End If
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is disposed only on an explicit Dispose (disposing True),
            ' not when called from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
