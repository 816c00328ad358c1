' Sets up the scale-settings part of the main form for a DALLAZA Argeo or a CT12 scale, and drives
' the DALLAZA memory split between products and ingredients. The two SetScaleType routines show or
' hide the relevant controls and fill them from PublicVariables.EpCom.SelectedScale. The
' memory-mode radio buttons decide which count box is editable. Each count box filters keystrokes
' against the scale's maximum, keeps its parsed value in Tag, and in a fixed mode makes
' RecalculteDallaza* derive the other box. A timer blinks an allocation-error indicator, and the
' refresh buttons request memory status for the selected or all PLUs.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub SetScaleType_DallazaArgeo()
        ' The general removal checkbox is hidden here. Its place is taken by the two
        ' DALLAZA-specific checkboxes, which are loaded from the scale's own flags.
        Me.chkRemoveChars.Visible = False
        ' This writes to the selected scale itself, not only to the form. The general removal
        ' option is turned off for DALLAZA scales, and only the two specific checkboxes are offered.
        PublicVariables.EpCom.SelectedScale.RemoveNationalCharacters = False
        Me.chkRemoveChars_Dlzne.Visible = True
        Me.chkRemoveChars_Dlzne.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Dlzne
        Me.chkRemoveChars_Makcene.Visible = True
        Me.chkRemoveChars_Makcene.Checked = PublicVariables.EpCom.SelectedScale.RemoveOnlyCharacters_Makcene
        Me.panelEuroscaleTickets.Visible = False
        Me.gbTicketSettings.Visible = False
        Me.panelSendOptions.Visible = False
        Me.lblScaleIpAddress.Visible = False
        Me.txtScaleIpAdress.Visible = False
        Me.btnSetRSPort.Visible = True
        ' The port box can hold a full RS232 summary here, such as "COM1 9600, N, 8, 1", so it
        ' allows 50 characters, whereas the CT12 setup limits it to a 5-digit port number.
        Me.txtScalePort.MaxLength = 50
        Me.txtScaleName.Text = PublicVariables.EpCom.SelectedScale.Name
        ' Shows the section as its name followed by its number in brackets, e.g. "Meat   [3]".
        Me.txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
        Me.txtScaleNumber.Text = PublicVariables.EpCom.SelectedScale.Number.ToString
        ' Dallaza Argeo, a serial scale, shows the RS232 settings as a one-line summary; any other
        ' type shows the network address and port.
        If CInt(Me.cboDeviceType.SelectedItem.Value) = ScaleTypes.DallazaArgeo Then
            Me.txtScalePort.Text = PublicVariables.EpCom.SelectedScale.RS232PortName & " "
            Me.txtScalePort.Text = Me.txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232BaudRate.ToString & ", "
            ' Only the first letter of the Parity enum name is kept, so Parity.None gives "N" and
            ' Parity.Even gives "E".
            Me.txtScalePort.Text = Me.txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232Parity.ToString.Substring(0, 1) & ", "
            Me.txtScalePort.Text = Me.txtScalePort.Text & PublicVariables.EpCom.SelectedScale.RS232DataBits.ToString & ", "
            ' Any StopBits value other than One, OnePointFive or Two, such as StopBits.None,
            ' appends nothing, leaving the summary ending in ", ".
            Select Case PublicVariables.EpCom.SelectedScale.RS232StopBits
                Case StopBits.One : Me.txtScalePort.Text = Me.txtScalePort.Text & "1"
                Case StopBits.OnePointFive : Me.txtScalePort.Text = Me.txtScalePort.Text & "1.5"
                Case StopBits.Two : Me.txtScalePort.Text = Me.txtScalePort.Text & "2"
            End Select
        Else
            Me.txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress
            Me.txtScalePort.Text = PublicVariables.EpCom.SelectedScale.Port
        End If
        'DALLAZA Specific Options 
        Me.panelDallaza_Settings.Visible = True
        Me.gbDallaza_MemoryMode.Visible = True
        Me.txtCodePage.Visible = True
        Me.lblDallazaCodePage.Visible = True
    End Sub
    Private Sub SetScaleType_CT12()
        ' Any exception is caught and ignored, so the controls keep whatever state was reached
        ' before the failing line.
        Try

            Me.chkRemoveChars.Visible = False
            ' Hidden options are also cleared here, whereas the DALLAZA setup reloads them from the
            ' scale.
            Me.chkRemoveChars.Checked = False
            Me.chkRemoveChars_Dlzne.Visible = False
            Me.chkRemoveChars_Dlzne.Checked = False
            Me.chkRemoveChars_Makcene.Visible = False
            Me.chkRemoveChars_Makcene.Checked = False
            Me.panelEuroscaleTickets.Visible = False
            Me.gbTicketSettings.Visible = False
            Me.panelSendOptions.Visible = False
            Me.lblScaleIpAddress.Visible = True
            Me.txtScaleIpAdress.Visible = True
            Me.btnSetRSPort.Visible = False

            ' A TCP port number has at most 5 digits, unlike the longer RS232 summary allowed in
            ' the DALLAZA setup.
            Me.txtScalePort.MaxLength = 5

            Me.btnSetRSPort.Visible = False
            ' CT12 shows only the IP address; the port box and its label are hidden rather than
            ' filled.
            Me.txtScalePort.Visible = False

            Me.lblScalePort.Visible = False
            Me.txtScaleName.Text = PublicVariables.EpCom.SelectedScale.Name
            Me.txtScaleSection.Text = PublicVariables.EpCom.SelectedScale.Section.Name & "   [" & PublicVariables.EpCom.SelectedScale.Section.Number & "]"
            Me.txtScaleNumber.Text = PublicVariables.EpCom.SelectedScale.Number.ToString
            Me.txtScaleIpAdress.Text = PublicVariables.EpCom.SelectedScale.IpAdress

            'DALLAZA Specific Options 
            Me.panelDallaza_Settings.Visible = False
            Me.gbDallaza_MemoryMode.Visible = False
            Me.txtCodePage.Visible = False
            Me.lblDallazaCodePage.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtDallazaMemoryProductsCount_TextChanged(sender As Object, e As EventArgs) Handles txtDallazaMemoryProductsCount.TextChanged
        If IsNumeric(Me.txtDallazaMemoryProductsCount.Text) Then
            ' Tag holds the parsed count used by RecalculteDallazaIngredients and
            ' RecalculteDallazaProducts. Text such as the "?" set by dynamic mode is not numeric
            ' and stores 0.
            Me.txtDallazaMemoryProductsCount.Tag = CInt(Me.txtDallazaMemoryProductsCount.Text)
        Else
            Me.txtDallazaMemoryProductsCount.Tag = 0
        End If
        ' Only fixed-products mode derives the ingredients box from this one. Setting that box
        ' raises its own TextChanged, which recalculates products only in fixed-ingredients mode,
        ' so the two handlers do not call each other in a loop.
        If Me.rbDallazaMemoryFixedProducts.Checked Then
            RecalculteDallazaIngredients()
        End If
    End Sub
    Private Sub txtDallazaMemoryProductsCount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDallazaMemoryProductsCount.KeyPress
        ' Only digits and Backspace get through. Backspace is never checked against the maximum,
        ' because IsNumeric is false for it.
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = Asc(vbBack) Then
            e.Handled = False
            ' The check below builds the text that would result from the keystroke and rejects the
            ' key when that number exceeds MAXValue. For example, with max 150 and text "12",
            ' typing 5 at the end gives 125 and is accepted, while typing 9 at the start gives 912
            ' and is rejected.
            Dim MAXValue As Integer = PublicVariables.EpCom.SelectedScale.MAXProductsCount

            If IsNumeric(e.KeyChar) Then
                ' With a selection, the typed digit replaces the selected characters. The branches
                ' differ only in whether the selection starts at the beginning, runs to the end,
                ' or lies in the middle.
                If Me.txtDallazaMemoryProductsCount.SelectionLength > 0 Then 'Text is marked and will be removed
                    If Me.txtDallazaMemoryProductsCount.SelectionStart = 0 Then
                        If Me.txtDallazaMemoryProductsCount.SelectionStart + Me.txtDallazaMemoryProductsCount.SelectionLength < Me.txtDallazaMemoryProductsCount.Text.Length Then 'Going to be replaced FIRST char
                            If CInt(e.KeyChar & Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, Me.txtDallazaMemoryProductsCount.SelectionLength + 1, Me.txtDallazaMemoryProductsCount.Text.Length - Me.txtDallazaMemoryProductsCount.SelectionLength)) > MAXValue Then e.Handled = True
                        Else 'Going EVERY single char in the TB
                            ' The whole text is selected, so the result is just the typed digit.
                            If CInt(CStr(e.KeyChar)) > MAXValue Then e.Handled = True
                        End If
                    Else
                        If Me.txtDallazaMemoryProductsCount.SelectionStart + Me.txtDallazaMemoryProductsCount.SelectionLength < Me.txtDallazaMemoryProductsCount.Text.Length Then 'Going to be replaced MIDDLE of TB
                            If CInt(Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, 1, Me.txtDallazaMemoryProductsCount.SelectionStart) & e.KeyChar & Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, Me.txtDallazaMemoryProductsCount.SelectionStart + Me.txtDallazaMemoryProductsCount.SelectionLength + 1, Me.txtDallazaMemoryProductsCount.Text.Length - Me.txtDallazaMemoryProductsCount.SelectionStart + Me.txtDallazaMemoryProductsCount.SelectionLength)) > MAXValue Then e.Handled = True
                        Else 'Going LAST char in the TB
                            If CInt(Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, 1, Me.txtDallazaMemoryProductsCount.SelectionStart) & e.KeyChar) > MAXValue Then e.Handled = True
                        End If
                    End If
                Else 'Nothing is marked
                    ' Without a selection, the digit is inserted at the caret position: before the
                    ' text, after it, or between the characters on each side of SelectionStart.
                    If Me.txtDallazaMemoryProductsCount.SelectionStart = 0 Then 'Adding at the begining
                        If CInt(e.KeyChar & Me.txtDallazaMemoryProductsCount.Text) > MAXValue Then e.Handled = True
                    Else
                        If Me.txtDallazaMemoryProductsCount.SelectionStart = Me.txtDallazaMemoryProductsCount.Text.Length Then 'Adding at the end
                            If CInt(Me.txtDallazaMemoryProductsCount.Text & e.KeyChar) > MAXValue Then e.Handled = True
                        Else
                            If CInt(Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, 1, Me.txtDallazaMemoryProductsCount.SelectionStart) & e.KeyChar & Strings.Mid(Me.txtDallazaMemoryProductsCount.Text, Me.txtDallazaMemoryProductsCount.SelectionStart + 1, Me.txtDallazaMemoryProductsCount.Text.Length - Me.txtDallazaMemoryProductsCount.SelectionStart)) > MAXValue Then e.Handled = True
                        End If
                    End If
                End If
            End If
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtDallazaMemoryIngredientsCount_TextChanged(sender As Object, e As EventArgs) Handles txtDallazaMemoryIngredientsCount.TextChanged
        If IsNumeric(Me.txtDallazaMemoryIngredientsCount.Text) Then
            ' Same Tag rule as the products box: the parsed count, or 0 for non-numeric text.
            Me.txtDallazaMemoryIngredientsCount.Tag = CInt(Me.txtDallazaMemoryIngredientsCount.Text)
        Else
            Me.txtDallazaMemoryIngredientsCount.Tag = 0
        End If
        If Me.rbDallazaMemoryFixedIngredients.Checked Then
            RecalculteDallazaProducts()
        End If
    End Sub
    Private Sub txtDallazaMemoryIngredientsCount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDallazaMemoryIngredientsCount.KeyPress
        ' Same keystroke filter as the products box, but the limit is the scale's maximum
        ' ingredients per PLU.
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = Asc(vbBack) Then
            e.Handled = False
            Dim MAXValue As Integer = PublicVariables.EpCom.SelectedScale.MAXIngredientsPerPLUCount
            If IsNumeric(e.KeyChar) Then
                If Me.txtDallazaMemoryIngredientsCount.SelectionLength > 0 Then 'Text is marked and will be removed
                    If Me.txtDallazaMemoryIngredientsCount.SelectionStart = 0 Then
                        If Me.txtDallazaMemoryIngredientsCount.SelectionStart + Me.txtDallazaMemoryIngredientsCount.SelectionLength < Me.txtDallazaMemoryIngredientsCount.Text.Length Then 'Going to be replaced FIRST char
                            If CInt(e.KeyChar & Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, Me.txtDallazaMemoryIngredientsCount.SelectionLength + 1, Me.txtDallazaMemoryIngredientsCount.Text.Length - Me.txtDallazaMemoryIngredientsCount.SelectionLength)) > MAXValue Then e.Handled = True
                        Else 'Going EVERY single char in the TB
                            If CInt(CStr(e.KeyChar)) > MAXValue Then e.Handled = True
                        End If
                    Else
                        If Me.txtDallazaMemoryIngredientsCount.SelectionStart + Me.txtDallazaMemoryIngredientsCount.SelectionLength < Me.txtDallazaMemoryIngredientsCount.Text.Length Then 'Going to be replaced MIDDLE of TB
                            If CInt(Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, 1, Me.txtDallazaMemoryIngredientsCount.SelectionStart) & e.KeyChar & Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, Me.txtDallazaMemoryIngredientsCount.SelectionStart + Me.txtDallazaMemoryIngredientsCount.SelectionLength + 1, Me.txtDallazaMemoryIngredientsCount.Text.Length - Me.txtDallazaMemoryIngredientsCount.SelectionStart + Me.txtDallazaMemoryIngredientsCount.SelectionLength)) > MAXValue Then e.Handled = True
                        Else 'Going LAST char in the TB
                            If CInt(Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, 1, Me.txtDallazaMemoryIngredientsCount.SelectionStart) & e.KeyChar) > MAXValue Then e.Handled = True
                        End If
                    End If
                Else 'Nothing is marked
                    If Me.txtDallazaMemoryIngredientsCount.SelectionStart = 0 Then 'Adding at the begining
                        If CInt(e.KeyChar & Me.txtDallazaMemoryIngredientsCount.Text) > MAXValue Then e.Handled = True
                    Else
                        If Me.txtDallazaMemoryIngredientsCount.SelectionStart = Me.txtDallazaMemoryIngredientsCount.Text.Length Then 'Adding at the end
                            If CInt(Me.txtDallazaMemoryIngredientsCount.Text & e.KeyChar) > MAXValue Then e.Handled = True
                        Else
                            If CInt(Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, 1, Me.txtDallazaMemoryIngredientsCount.SelectionStart) & e.KeyChar & Strings.Mid(Me.txtDallazaMemoryIngredientsCount.Text, Me.txtDallazaMemoryIngredientsCount.SelectionStart + 1, Me.txtDallazaMemoryIngredientsCount.Text.Length - Me.txtDallazaMemoryIngredientsCount.SelectionStart)) > MAXValue Then e.Handled = True
                        End If
                    End If
                End If
            End If
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub rbDallazaMemoryProductsOnly_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaMemoryProductsOnly.CheckedChanged
        If Me.rbDallazaMemoryProductsOnly.Checked Then
            Me.lblDallazaIngredientsCaption.Enabled = False
            Me.txtDallazaMemoryIngredientsCount.Enabled = False
            Me.lblDallazaProductsCaption.Enabled = True
            Me.txtDallazaMemoryProductsCount.Enabled = True

            ' Products-only mode fills the products box with the scale maximum and zeroes
            ' ingredients. Each assignment raises TextChanged and updates the Tags, but neither
            ' fixed mode is checked, so nothing is recalculated.
            txtDallazaMemoryProductsCount.Text = PublicVariables.EpCom.SelectedScale.MAXProductsCount.ToString
            txtDallazaMemoryIngredientsCount.Text = "0"
        End If
    End Sub
    Private Sub rbDallazaMemoryFixedProducts_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaMemoryFixedProducts.CheckedChanged
        If Me.rbDallazaMemoryFixedProducts.Checked Then
            Me.lblDallazaIngredientsCaption.Enabled = False
            Me.txtDallazaMemoryIngredientsCount.Enabled = False
            Me.lblDallazaProductsCaption.Enabled = True
            Me.txtDallazaMemoryProductsCount.Enabled = True

            ' Setting Text to its current value raises no TextChanged event. The explicit
            ' recalculation below covers the case where the box already held ProductsCount.
            Dim previous As String = Me.txtDallazaMemoryProductsCount.Text
            Me.txtDallazaMemoryProductsCount.Text = PublicVariables.EpCom.SelectedScale.ProductsCount.ToString

            If previous = PublicVariables.EpCom.SelectedScale.ProductsCount.ToString Then
                RecalculteDallazaIngredients()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The box values are left as they are; products are recalculated only when the user edits the
    ''' ingredients count.
    ''' </summary>
    Private Sub rbDallazaMemoryFixedIngredients_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaMemoryFixedIngredients.CheckedChanged
        If Me.rbDallazaMemoryFixedIngredients.Checked Then
            Me.lblDallazaProductsCaption.Enabled = False
            Me.txtDallazaMemoryProductsCount.Enabled = False
            Me.lblDallazaIngredientsCaption.Enabled = True
            Me.txtDallazaMemoryIngredientsCount.Enabled = True
        End If
    End Sub
    Private Sub rbDallazaMemoryDynamic_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaMemoryDynamic.CheckedChanged
        If Me.rbDallazaMemoryDynamic.Checked Then
            Me.lblDallazaIngredientsCaption.Enabled = False
            Me.txtDallazaMemoryIngredientsCount.Enabled = False
            Me.lblDallazaProductsCaption.Enabled = False
            Me.txtDallazaMemoryProductsCount.Enabled = False

            ' "?" marks both counts as decided dynamically. Both Tags become 0 through the
            ' TextChanged handlers.
            Me.txtDallazaMemoryProductsCount.Text = "?"
            Me.txtDallazaMemoryIngredientsCount.Text = "?"
            ' In dynamic mode, the ingredients caption carries the global ingredient maximum.
            Me.lblDallazaIngredientsCaption.Text = PublicVariables.EpCom.MUI.UiText(1591) & " [Max " & PublicVariables.EpCom.MaxIngredientsCount.ToString & "]"
        Else
            ' This branch runs when dynamic mode is unchecked, which restores the plain caption.
            Me.lblDallazaIngredientsCaption.Text = PublicVariables.EpCom.MUI.UiText(1591)
        End If
        ' The spaces option can be changed only in dynamic mode.
        Me.chkDontCreateIngredientsSpaces.Enabled = Me.rbDallazaMemoryDynamic.Checked
    End Sub
    ''' <summary>
    ''' Fixed-products mode derives the ingredients box from the product count in
    ''' txtDallazaMemoryProductsCount.Tag, so that Tag must be current before this runs. Any failure
    ''' sets the box to "0".
    ''' </summary>
    Private Sub RecalculteDallazaIngredients()
        Try
            Dim MAXIngredientsPerPLUCount As Integer = PublicVariables.EpCom.SelectedScale.MAXIngredientsPerPLUCount
            Dim MAXProductsCount As Integer = PublicVariables.EpCom.SelectedScale.MAXProductsCount
            Dim MAXIngredientsCount As Integer = PublicVariables.EpCom.SelectedScale.MAXIngredientsCount
            ' Example: with 10 ingredients per PLU and 1000 ingredients in total, 80 products need
            ' 800, which fits, so the box shows 10. With 200 products, 2000 does not fit, so the
            ' box shows Int(1000 / 200) = 5. A Tag of 0 always takes the first branch, so the
            ' division never sees zero here.
            If (Me.txtDallazaMemoryProductsCount.Tag * MAXIngredientsPerPLUCount) <= MAXIngredientsCount Then
                Me.txtDallazaMemoryIngredientsCount.Text = MAXIngredientsPerPLUCount.ToString
            Else
                Me.txtDallazaMemoryIngredientsCount.Text = Int(MAXIngredientsCount / Me.txtDallazaMemoryProductsCount.Tag)
            End If
        Catch ex As Exception
            Me.txtDallazaMemoryIngredientsCount.Text = "0"
        End Try
    End Sub
    Private Sub RecalculteDallazaProducts()
        Try
            Dim MAXIngredientsPerPLUCount As Integer = PublicVariables.EpCom.SelectedScale.MAXIngredientsPerPLUCount
            Dim MAXProductsCount As Integer = PublicVariables.EpCom.SelectedScale.MAXProductsCount
            Dim MAXIngredientsCount As Integer = PublicVariables.EpCom.SelectedScale.MAXIngredientsCount
            ' The mirror of RecalculteDallazaIngredients. If count times the maximum product count
            ' fits in total ingredient memory, the products box gets the maximum product count.
            ' Otherwise it gets the total divided by the count, rounded down.
            If (Me.txtDallazaMemoryIngredientsCount.Tag * MAXProductsCount) <= MAXIngredientsCount Then
                Me.txtDallazaMemoryProductsCount.Text = MAXProductsCount.ToString
            Else
                ' Example: with 200 maximum products and 1000 ingredients in total, an ingredients
                ' count of 8 needs 1600, which does not fit, so the box shows Int(1000 / 8) = 125.
                Me.txtDallazaMemoryProductsCount.Text = Int(MAXIngredientsCount / Me.txtDallazaMemoryIngredientsCount.Tag)
            End If
        Catch ex As Exception
            Me.txtDallazaMemoryProductsCount.Text = "0"
        End Try
    End Sub

    Private Sub MemoryAllocationErrorTimer_Tick(sender As Object, e As EventArgs) Handles MemoryAllocationErrorTimer.Tick
        ' The flag flips on every tick, so the scale label and the error picture blink together.
        ' LabelBeforeAlert supplies the label text on the visible half of the cycle.
        Me.AllocationErrorSwitched = Not Me.AllocationErrorSwitched
        If Me.AllocationErrorSwitched Then
            Me.tsLblScaleNameAgenda.Text = ""
            Me.picDallazaError.Visible = False
        Else
            Me.tsLblScaleNameAgenda.Text = Me.LabelBeforeAlert
            Me.picDallazaError.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The code page box accepts only digits and Backspace. There is no upper bound, unlike the
    ''' memory count boxes.
    ''' </summary>
    Private Sub txtEncoding_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodePage.KeyPress
        If (Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or Asc(e.KeyChar) = Asc(vbBack) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both refresh buttons share this handler. The memory status is requested for the selected
    ''' PLUs or for all PLUs according to the mode radio buttons. If neither radio button is
    ''' checked, nothing is requested.
    ''' </summary>
    Private Sub btnRefreshDallazaMemoryStatus_Click(sender As Object, e As EventArgs) Handles btnRefreshDallazaMemoryStatus.Click, btnRefreshDallazaMemoryStatus2.Click
        If Me.rbDallazaModeSelected.Checked Then
            Me.Cursor = Cursors.WaitCursor
            DoDallazaScaleMemoryStatus(cApplication.PluToSend.Selected, True)
            Me.Cursor = Cursors.Default
        End If
        If Me.rbDallazaModeAll.Checked Then
            Me.Cursor = Cursors.WaitCursor
            DoDallazaScaleMemoryStatus(cApplication.PluToSend.All, True)
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
