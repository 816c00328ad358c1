''' <summary>
''' Dialog for defining how PLU codes are reshaped in a batch: which slice of the existing code is
''' kept, and whether a prefix or suffix is added, changed or removed. On load it localizes the
''' captions and copies the sample code from the shared BatchOperation into txtSampleCode. From then
''' on, every edit of a box, check box or radio button reruns ChangeCode, which rebuilds the preview
''' in lblSampleCode and enables OK only when the kept part is not empty. OK writes the settings
''' back into BatchOperation and sets its OK flag, and Cancel clears that flag. BatchOperation must
''' be assigned before the form is shown, because Load reads it.
''' </summary>
Public Class BatchPLUCodeForm
    'Private Variables
    Private mId As Long
    ''' <summary>
    ''' The error handlers set this to False; the dialog's outcome is reported through
    ''' BatchOperation.OK and DialogResult instead.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Shared with the caller: Load reads PluCodeSample from it, and btnOk_Click writes the chosen
    ''' settings back into it.
    ''' </summary>
    Private mBatchOperation As BatchOperation


#Region "Properties"
    Public Property BatchOperation() As BatchOperation
        Get
            Return mBatchOperation
        End Get
        Set(ByVal value As BatchOperation)
            mBatchOperation = value

        End Set
    End Property
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
#End Region


#Region "Private Functions"
    Private Sub BatchPLUCodeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub
    ''' <summary>
    ''' Returns 0, or -1 after logging a failure; Load ignores the value. Captions are set before
    ''' the sample text because assigning txtSampleCode.Text raises TextChanged, which runs
    ''' ChangeCode to show the first preview.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()
            txtSampleCode.Text = BatchOperation.PluCodeSample
            Return 0
        Catch ex As Exception
            Dim lException As Exception = ex
            mOk = False
            iLog.SaveErrLog("BatchPLUCodeForm.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            lException = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Captions come from numeric text ids through EpCom.MUI.UiText, and the prefix and suffix
    ''' radio buttons reuse the same three ids.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try
            Text = EpCom.MUI.UiText(1510)
            ' The return value is set early and nothing after it changes it, so a full run returns
            ' 0 while a failure in any later caption returns -1.
            PerformLocalization = 0
            gbPreviousCode.Text = EpCom.MUI.UiText(1495)
            gbCodePart.Text = EpCom.MUI.UiText(1496)
            lblCodeLength.Text = EpCom.MUI.UiText(1498)
            lblCodeLocation.Text = EpCom.MUI.UiText(1497)
            chkPrefix.Text = EpCom.MUI.UiText(1499)
            chkSuffix.Text = EpCom.MUI.UiText(1500)
            rbPrefixAdd.Text = EpCom.MUI.UiText(1501)
            rbPrefixRemove.Text = EpCom.MUI.UiText(1502)
            rbPrefixChange.Text = EpCom.MUI.UiText(1503)
            rbSuffixAdd.Text = EpCom.MUI.UiText(1501)
            rbSuffixRemove.Text = EpCom.MUI.UiText(1502)
            rbSuffixChange.Text = EpCom.MUI.UiText(1503)
            lblPrefix.Text = EpCom.MUI.UiText(1504)
            lblSuffix.Text = EpCom.MUI.UiText(1505)
            gbNewCode.Text = EpCom.MUI.UiText(1506)
            btnCancel.Text = EpCom.MUI.UiText(1507)
            btnOk.Text = EpCom.MUI.UiText(1508)


        Catch ex As Exception
            Dim lException As Exception = ex
            mOk = False
            iLog.SaveErrLog("BatchPLUCodeForm.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            lException = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Splits the sample into a start part, a kept middle part and an end part, applies the prefix
    ''' and suffix options, and renders the result. A digit string too long for CInt throws an
    ''' overflow, which is logged and returns -1 with the preview left as it was.
    ''' </summary>
    Private Function ChangeCode() As Long
        Try
            Dim lSampleCode As String
            Dim lCodeStartPart As String = ""
            Dim lCodeEndPart As String = ""
            Dim lMiddlePart As String = ""

            ' An empty sample masks the preview and disables OK.
            If txtSampleCode.Text.Length > 0 Then
                lSampleCode = txtSampleCode.Text
                'Dlzka a cast zostavajuceho kodu **************************************************
                If txtActualCodeStart.Text.Length > 0 AndAlso txtActualCodeLength.Text.Length > 0 AndAlso CInt(txtActualCodeStart.Text) > 0 Then
                    ' Reached only when start and length are both filled in and the start is at
                    ' least 1, so all three parts are rebuilt from empty on each run.
                    lMiddlePart = ""
                    lCodeStartPart = ""
                    lCodeEndPart = ""
                    '*****Kod sa skrati na pozadovanu dlzku zostavajuceho kodu celia nulami
                    If CInt(txtActualCodeLength.Text) > lSampleCode.Length Then
                        ' A length longer than the sample keeps the whole sample, left-padded with
                        ' zeros: sample 123 with length 5 gives 00123, and the slice below cannot
                        ' then fit, so the start part stays empty.
                        lMiddlePart = lSampleCode.PadLeft(CInt(txtActualCodeLength.Text), "0"c)
                    End If
                    '*****Kodu ostava cele povodne cislo
                    If CInt(txtActualCodeLength.Text) = lSampleCode.Length Then
                        ' A shorter length leaves the middle empty unless the slice below fits:
                        ' sample 123456 with start 5 and length 3 needs position 7, so the preview
                        ' is masked and OK disabled.
                        lMiddlePart = lSampleCode
                    End If

                    ' Start is 1-based. With sample 123456, start 2 and length 3 this gives start
                    ' part 1, middle 234 and end part 56. If start plus length runs past the
                    ' sample, the middle set above is kept and the start part stays empty. A start
                    ' of 0 is handled like an empty start: no preview and OK disabled.
                    If CInt(txtActualCodeLength.Text) + CInt(txtActualCodeStart.Text) - 1 <= lSampleCode.Length Then
                        'Zostavajuca cast kodu
                        lMiddlePart = lSampleCode.Substring(CInt(txtActualCodeStart.Text) - 1, CInt(txtActualCodeLength.Text))
                        'Start cast kodu
                        lCodeStartPart = lSampleCode.Substring(0, CInt(txtActualCodeStart.Text) - 1)

                        'koniec cast kodu
                        If (lMiddlePart.Length + lCodeStartPart.Length) < lSampleCode.Length Then
                            ' Takes everything after the start and kept parts; when the slice
                            ' reaches the last character the condition is false and the end part
                            ' stays empty.
                            lCodeEndPart = lSampleCode.Substring(lMiddlePart.Length + lCodeStartPart.Length, (lSampleCode.Length - (lMiddlePart.Length + lCodeStartPart.Length)))
                        End If
                    End If

                    '*****************************************************************
                    'Kontrola zadaneho Prefixu
                    If chkPrefix.Checked Then
                        ' Add and Change behave the same in the preview: the typed prefix replaces
                        ' the original start part.
                        If rbPrefixAdd.Checked Then lCodeStartPart = txtPrefix.Text
                        If rbPrefixChange.Checked Then lCodeStartPart = txtPrefix.Text
                        If rbPrefixRemove.Checked Then
                            ' Remove puts the cut-off start part into txtPrefix, so that box shows
                            ' what will be dropped and is what btnOk later saves as Prefix. When
                            ' this changes the box, its TextChanged handler runs ChangeCode again.
                            txtPrefix.Text = lCodeStartPart
                            lCodeStartPart = ""
                        End If
                    End If

                    '*****************************************************************
                    'Kontrola zadaneho Suffixu
                    If chkSuffix.Checked Then
                        ' The suffix fills the code up to 6 characters in total. Start 1 plus
                        ' middle 234 leaves room for 2, so suffix 789 gives 78. If start plus
                        ' middle already has 6 or more characters, the original end part is kept.
                        If rbSuffixAdd.Checked Then
                            'ak sa prida suffix tak nech je kod vzdy dlhy 6 cisel
                            If lCodeStartPart.Length + lMiddlePart.Length < 6 Then
                                Dim lSuffixPart As Integer = 6 - (lCodeStartPart.Length + lMiddlePart.Length)
                                ' Caps the count at the suffix length so Substring stays in range;
                                ' an empty suffix gives an empty end part.
                                If txtSuffix.Text.Length < lSuffixPart Then lSuffixPart = txtSuffix.Text.Length
                                lCodeEndPart = txtSuffix.Text.Substring(0, lSuffixPart)
                            End If
                        End If
                        ' Uses the same 6-character fill rule as Add.
                        If rbSuffixChange.Checked Then
                            'ak prepisujem starý suffix novým tak nech je kod vzdy dlhy 6 cisel
                            If lCodeStartPart.Length + lMiddlePart.Length < 6 Then
                                Dim lSuffixPart As Integer = 6 - (lCodeStartPart.Length + lMiddlePart.Length)
                                If txtSuffix.Text.Length < lSuffixPart Then lSuffixPart = txtSuffix.Text.Length
                                lCodeEndPart = txtSuffix.Text.Substring(0, lSuffixPart)
                            End If
                        End If
                        If rbSuffixRemove.Checked Then
                            ' Mirrors prefix removal: the old end part is shown in txtSuffix and
                            ' left out of the preview.
                            txtSuffix.Text = lCodeEndPart
                            lCodeEndPart = ""
                        End If

                    End If
                    '***********************************************************


                    '*****Vypis celeho noveho kodu
                    If lCodeStartPart.Length > 0 Then
                        ' The markers exist only in the preview and show where the kept part
                        ' begins and ends, for example 1<234>56.
                        lblSampleCode.Text = lCodeStartPart & "<" & lMiddlePart
                    Else
                        lblSampleCode.Text = lMiddlePart
                    End If

                    If lCodeEndPart.Length > 0 Then
                        lblSampleCode.Text = lblSampleCode.Text & ">" & lCodeEndPart
                    End If

                    '*****Kontrola aby zostavajuci kod nebol prazdny
                    If lMiddlePart.Length = 0 Then
                        lblSampleCode.Text = "*******"
                        btnOk.Enabled = False
                    Else
                        btnOk.Enabled = True
                    End If

                Else
                    'Ak nieje zadana dlzka vypise *******
                    lblSampleCode.Text = "*******"
                    btnOk.Enabled = False
                End If
            Else
                'Ak nieje vzorova hodnota vypise *******
                lblSampleCode.Text = "*******"
                btnOk.Enabled = False
            End If
            Return 0
        Catch ex As Exception
            Dim lException As Exception = ex
            mOk = False
            iLog.SaveErrLog("BatchPLUCodeForm.vb", "ChangeCode", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            lException = Nothing
            Return -1
        Finally
        End Try
    End Function
#End Region

#Region "Control Events"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clears the shared flag so the caller sees that no settings were confirmed.
        Me.BatchOperation.OK = False
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Any exception is swallowed, so the dialog stays open and BatchOperation.OK keeps its
        ' previous value. OK is enabled only after ChangeCode has found a non-empty kept part,
        ' which needs both numeric boxes filled in.
        Try
            'Start pozicia zostavajuceho kodu
            Me.BatchOperation.PluCodeStart = CInt(txtActualCodeStart.Text)
            'Dlzka zostavajuceho kodu
            Me.BatchOperation.PluCodeLength = CInt(txtActualCodeLength.Text)
            'Ak bude prefix aj meneny
            Me.BatchOperation.ChangePrefix = chkPrefix.Checked
            'Ak bude suffix aj meneny
            Me.BatchOperation.ChangeSuffix = chkSuffix.Checked
            'Ak bude prefix prida, vymeni, vymaze
            If rbPrefixAdd.Checked = True Then Me.BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Add
            ' With the prefix check box off, all three radio buttons are cleared, so no branch
            ' matches and ChangeTypePrefix keeps the value BatchOperation already held; the same
            ' holds for the suffix lines below.
            If rbPrefixRemove.Checked = True Then Me.BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Delete
            If rbPrefixChange.Checked = True Then Me.BatchOperation.ChangeTypePrefix = BatchOperation.ChangeTypes.Change
            'Ak bude Suffix prida, vymeni, vymaze
            If rbSuffixAdd.Checked = True Then Me.BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Add
            If rbSuffixRemove.Checked = True Then Me.BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Delete
            If rbSuffixChange.Checked = True Then Me.BatchOperation.ChangeTypeSuffix = BatchOperation.ChangeTypes.Change
            'Definuj prefix ak bude meneny
            Me.BatchOperation.Prefix = txtPrefix.Text
            'Definuj suffix ak bude meneny
            Me.BatchOperation.Suffix = txtSuffix.Text
            'ok je true, aby nebola ukoncena funkcia v main form
            Me.BatchOperation.OK = True
            ' DialogResult is set before Close so the caller of ShowDialog receives OK.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtActualCodeLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtActualCodeLength.KeyPress

        ' Accepts only the ASCII digits 0–9 (codes 48–57) and Backspace (8); any other key is
        ' marked handled and never reaches the box.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtActualCodeStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtActualCodeStart.KeyPress

        ' Same digit-and-Backspace filter as the length box, so CInt normally sees only digits.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrefix.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtSuffix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuffix.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtSampleCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSampleCode.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shared by all three suffix radio buttons and raised for both the one being cleared and the
    ''' one being checked, so a switch can run ChangeCode twice. Only the checked one enables the
    ''' suffix box.
    ''' </summary>
    Private Sub rbSuffixAdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSuffixRemove.CheckedChanged, rbSuffixChange.CheckedChanged, rbSuffixAdd.CheckedChanged
        If sender.Checked Then txtSuffix.Enabled = True
        ChangeCode()
    End Sub
    ''' <summary>
    ''' Prefix counterpart of the suffix handler above, with the same double run on a switch.
    ''' </summary>
    Private Sub rbPrefixAdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPrefixRemove.CheckedChanged, rbPrefixChange.CheckedChanged, rbPrefixAdd.CheckedChanged
        If sender.Checked Then txtPrefix.Enabled = True
        ChangeCode()
    End Sub
    ''' <summary>
    ''' The sample, start and length boxes all refresh the preview through this one handler.
    ''' </summary>
    Private Sub txtActualCodeLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualCodeLength.TextChanged, txtActualCodeStart.TextChanged, txtSampleCode.TextChanged
        ChangeCode()

    End Sub

    Private Sub chkPrefix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrefix.CheckedChanged
        ' Unchecking disables the group and clears each radio button, which raises their
        ' CheckedChanged handlers. ChangeCode then skips the prefix branch because chkPrefix is
        ' off.
        gbPrefix.Enabled = chkPrefix.Checked
        If gbPrefix.Enabled = False Then
            rbPrefixAdd.Checked = False
            rbPrefixChange.Checked = False
            rbPrefixRemove.Checked = False
            txtPrefix.Enabled = False
        End If
        ChangeCode()
    End Sub


    Private Sub chkSuffix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuffix.CheckedChanged
        ' Suffix counterpart of chkPrefix_CheckedChanged, with the same clearing of the radio
        ' buttons and the suffix box.
        gbSuffix.Enabled = chkSuffix.Checked
        If gbSuffix.Enabled = False Then
            rbSuffixAdd.Checked = False
            rbSuffixChange.Checked = False
            rbSuffixRemove.Checked = False
            txtSuffix.Enabled = False
        End If
        ChangeCode()

    End Sub

    Private Sub txtPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrefix.TextChanged
        ' Typing a prefix refreshes the preview right away.
        ChangeCode()
    End Sub

    Private Sub txtSuffix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSuffix.TextChanged
        ' Typing a suffix refreshes the preview, which applies the 6-character fill rule again.
        ChangeCode()
    End Sub
#End Region

End Class
