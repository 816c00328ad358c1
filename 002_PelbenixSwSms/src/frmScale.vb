' Lets the user create or edit one scale record. The caller passes "ADD" or "UPDATE" to the
' constructor, sets Balance and shows the form. Load builds the device-type list from the
' ScaleTypes enum, trims it by the EpCom options, seeds defaults for a new scale, copies mScale
' into the controls and applies the captions last. A change of device type runs ResetScaleType and
' then one SetScaleType_ method, which shows or hides controls and writes mScale.Type at once. OK
' validates the boxes, writes them into mScale, sets mScale.OK and closes. mScale.OK also carries
' the answer of the section and port dialogs, so the handlers that open those dialogs clear it
' afterwards.
Imports System.IO.Ports

Public Class frmScale

    ''' <summary>
    ''' Id and OK are only stored here for the caller. In this form's code, mOk changes only when
    ''' ApplyMUITexts fails. The user's confirmation is reported through the scale's own OK flag,
    ''' not through this field.
    ''' </summary>
    Private mId As Long
    Private mOk As Boolean = False
    Dim mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' The scale being edited. It must be set through Balance before the form loads, because Load
    ''' reads its fields and its Section with no check for Nothing. btnOk_Click writes the accepted
    ''' values into it.
    ''' </summary>
    Private mScale As cScale
    ''' <summary>
    ''' Set once by the constructor. Load compares it with "ADD" and "UPDATE"; any other string
    ''' takes neither branch, so the controls just show mScale as given.
    ''' </summary>
    Private FormularAction As String

#Region " Properties "

    Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' The caller reads the edited scale back through this property and tests its OK flag to learn
    ''' whether the user confirmed.
    ''' </summary>
    Public Property Balance() As cScale
        Get
            Return mScale
        End Get
        Set(ByVal Value As cScale)
            mScale = Value
        End Set
    End Property

#End Region

#Region " Form Functions "

    ''' <summary>
    ''' Sets every caption from EpCom.MUI.UiText by numeric text id. The Global and Local radio
    ''' buttons of the weight and price rows share one id per pair. If a lookup throws, the error is
    ''' logged, mOk is cleared and -1 is returned. The Finally turns any other value into 0.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1212)
            lblScaleSection.Text = EpCom.MUI.UiText(1213)
            lblScaleType.Text = EpCom.MUI.UiText(1214)
            lblScaleName.Text = EpCom.MUI.UiText(1215)
            lblScaleNumber.Text = EpCom.MUI.UiText(1216)
            lblScaleIpAddress.Text = EpCom.MUI.UiText(1217)
            lblScalePort.Text = EpCom.MUI.UiText(1218)
            gbDecimalPlaces.Text = EpCom.MUI.UiText(1454)
            lblDPWeight.Text = EpCom.MUI.UiText(1457)
            rbDPWeightGlobal.Text = EpCom.MUI.UiText(1455)
            rbDPWeightLocal.Text = EpCom.MUI.UiText(1456)
            lblDPPrice.Text = EpCom.MUI.UiText(1458)
            rbDPPriceGlobal.Text = EpCom.MUI.UiText(1455)
            rbDPPriceLocal.Text = EpCom.MUI.UiText(1456)
            chkAutomaticTicketReading.Text = EpCom.MUI.UiText(1459)
            chkInterval.Text = EpCom.MUI.UiText(1460)
            chkStoreInFile.Text = EpCom.MUI.UiText(1461)
            lblTicketsFolder.Text = EpCom.MUI.UiText(1462)
            lblFileStructure.Text = EpCom.MUI.UiText(1463)
            chkNumberFiles.Text = EpCom.MUI.UiText(1464)
            lblFieldSeparator.Text = EpCom.MUI.UiText(1465)
            lblTicketType.Text = EpCom.MUI.UiText(1466)
            rbTicketsPacking.Text = EpCom.MUI.UiText(1467)
            btnCancel.Text = EpCom.MUI.UiText(1219)
            btnOk.Text = EpCom.MUI.UiText(1220)
        Catch e1 As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", e1.Source, e1.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    ''' <summary>
    ''' The interval check box is enabled only while automatic reading is on. Turning automatic
    ''' reading off does not clear chkInterval, and btnOk_Click still saves its Checked state for
    ''' EuroScale.
    ''' </summary>
    Private Sub chkAutomaticTicketReading_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutomaticTicketReading.CheckedChanged
        chkInterval.Enabled = chkAutomaticTicketReading.Checked
    End Sub

    Private Sub chkInterval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInterval.CheckedChanged
        txtInterval.Enabled = chkInterval.Checked
    End Sub

    ''' <summary>
    ''' The whole tickets-file group is usable only while storing in files is on. btnOk_Click checks
    ''' the folder, file structure and separator boxes only in that case.
    ''' </summary>
    Private Sub chkStoreInFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStoreInFile.CheckedChanged
        gbTicketsFile.Enabled = chkStoreInFile.Checked
    End Sub

    ''' <summary>
    ''' The folder picker starts at the folder of EpCom.SelectedScale, not at the folder of mScale.
    ''' Only an OK answer replaces txtTicketFolder. The scale itself changes only later, in
    ''' btnOk_Click.
    ''' </summary>
    Private Sub btnSetTicketFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTicketFile.Click
        Dim result As DialogResult
        Dim FolderBrowser As New System.Windows.Forms.FolderBrowserDialog()
        FolderBrowser.SelectedPath = EpCom.SelectedScale.FolderPath
        result = FolderBrowser.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtTicketFolder.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Lets through only ASCII digits 48 to 57 and backspace (8); setting Handled swallows any
    ''' other key. KeyPress does not see pasted text, so btnOk_Click still tests this box with
    ''' IsNumeric before CLng.
    ''' </summary>
    Private Sub txtDPWeight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDPWeight.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit-and-backspace filter as the weight box. An empty box still fails the checks in
    ''' btnOk_Click when Local is chosen.
    ''' </summary>
    Private Sub txtDPPrice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDPPrice.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Digits and backspace only. btnOk_Click reads this text with CInt, and only when IsNumeric
    ''' accepts it.
    ''' </summary>
    Private Sub txtInterval_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterval.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' mScale.SelectSection opens the section picker and reports success through mScale.OK. The box
    ''' shows the section as its name, three spaces and its number in brackets, the format Load and
    ''' the SetScaleType_ methods also use. For example, a section "Meat" with number 3 shows as
    ''' "Meat   [3]". This text is never parsed back; btnOk_Click only tests that it is not empty.
    ''' </summary>
    Private Sub btnGetScaleSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetScaleSection.Click
        mScale.SelectSection()
        If mScale.OK Then
            txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        End If
        ' The section dialog's answer is not this form's: only OK confirms the scale.
        mScale.OK = False
    End Sub

    Private Sub frmScale_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Adds one ScaleType item per enum value, taking its name from the Select below. An item
        ' is added only when its name is not empty, so the 0 value never appears. Enum values not
        ' named in the Select use their enum name as text.
        cboDeviceType.Items.Clear()
        For Each eType As ScaleTypes In [Enum].GetValues(GetType(ScaleTypes))
            Dim oScaleType As New ScaleType
            Select Case eType
                Case 0
                    oScaleType.Name = ""
                Case ScaleTypes.EuroScale
                    oScaleType.Name = "EuroScale"
                Case ScaleTypes.Pelravio
                    oScaleType.Name = "Pelravio"
                Case ScaleTypes.DallazaArgeo
                    oScaleType.Name = "Dallaza Argeo:E(GT)-AF05"
                Case ScaleTypes.CT12
                    oScaleType.Name = "CT12"

                Case Else
                    oScaleType.Name = eType.ToString
            End Select
            oScaleType.Value = eType
            If oScaleType.Name <> "" Then
                cboDeviceType.Items.Add(oScaleType)
            End If
        Next
        ' Both options on keeps both types. With only one on, the other's entry is dropped; CT12
        ' goes with EuroScale, whose option also gates it in GetShopStructure. Items are removed by
        ' their Value, as a removal shifts every later item down by one.
        If EpCom.EoEuroscale = True And EpCom.EoPelravio = True Then

        Else
            If EpCom.EoPelravio = True And EpCom.EoEuroscale = False Then
                cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.EuroScale))
                cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.CT12))
            Else
                If EpCom.EoEuroscale = True And EpCom.EoPelravio = False Then
                    cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.Pelravio))
                End If
            End If
        End If
        ' Dallaza Argeo depends only on its own option, separate from the EuroScale and Pelravio
        ' options above.
        If EpCom.EoDallazaArgeo = False Then
            cboDeviceType.Items.RemoveAt(ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.DallazaArgeo))
        End If

        Select Case FormularAction
            Case "ADD"
                ' A new scale starts as Pelravio named "Vaha 1" with number 1.
                mScale.Type = cScale.ScaleType.Pelravio
                mScale.Name = "Vaha 1"
                txtScaleSection.Text = ""
                mScale.Number = 1

                ' The IP address is seeded from the IPPrefix of the section already attached to
                ' mScale, so a new scale needs its Section set before Load.
                mScale.IpAdress = mScale.Section.IPPrefix

                ' In the ADD case this text has no stop bits. The type switch below rebuilds it
                ' for Pelravio, Dallaza Argeo and EuroScale; for CT12 it is left as is.
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "

            Case "UPDATE"

        End Select

        ' Name, number and IP are copied for both actions. The section text is written here and
        ' again after the type switch, so the later write is the one that shows.
        txtScaleName.Text = mScale.Name
        txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        txtScaleNumber.Text = mScale.Number.ToString
        txtScaleIpAdress.Text = mScale.IpAdress

        ' Only when exactly one of the two options is on does this force mScale.Type, and only
        ' over a type the list does not offer (a new scale's Pelravio with EuroScale alone).
        If (EpCom.EoEuroscale = True And EpCom.EoPelravio = True) Then
            If EpCom.EoTickets Then
                If EpCom.EoTicketsPda Then
                Else
                End If
            Else
            End If
        Else
            If (EpCom.EoPelravio = True And EpCom.EoEuroscale = False) Then
                ' IndexOf returns -1 when the stored type has no entry in the list. Only then is
                ' the type replaced by the fallback.
                If ScaleType.IndexOf(cboDeviceType.Items, CInt(mScale.Type)) = -1 Then mScale.Type = cScale.ScaleType.Pelravio
            Else
                If (EpCom.EoEuroscale = True And EpCom.EoPelravio = False) Then
                    If ScaleType.IndexOf(cboDeviceType.Items, CInt(mScale.Type)) = -1 Then mScale.Type = cScale.ScaleType.EuroScale
                    If EpCom.EoTickets Then
                        If EpCom.EoTicketsPda Then
                        Else
                        End If
                    Else
                    End If
                End If
            End If
        End If

        ' Selects the list entry for the type and fills the port box in that type's format.
        ' Setting SelectedIndex raises cboDeviceType_SelectedIndexChanged at once if the index
        ' changes. That handler runs ResetScaleType and a SetScaleType_ method before the rest of
        ' the branch, and the lines after it overwrite the port text again.
        Select Case mScale.Type
            Case cScale.ScaleType.EuroScale
                cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.EuroScale)

                txtScaleIpAdress.Text = mScale.IpAdress

                txtScalePort.Text = mScale.Port
                ' Only this branch makes the ticket settings group visible.
                gbTicketSettings.Visible = True

            Case cScale.ScaleType.Pelravio
                cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.Pelravio)

                ' Serial settings are shown as port name, baud rate, parity initial, data bits and
                ' stop bits. For example, COM1 with 9600, None, 8 and One gives "COM1 9600, N, 8,
                ' 1". The parity initial is the first letter of the enum name. StopBits.None
                ' matches no case, so the text then ends with ", ".
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
                Select Case mScale.RS232StopBits
                    Case System.IO.Ports.StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case System.IO.Ports.StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case System.IO.Ports.StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select


            Case cScale.ScaleType.DallazaArgeo
                cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.DallazaArgeo)
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
                Select Case mScale.RS232StopBits
                    Case System.IO.Ports.StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case System.IO.Ports.StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case System.IO.Ports.StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select

            ' CT12 fills no port text. Its port box was already hidden by SetScaleType_CT12, which
            ' the selection change has run.
            Case cScale.ScaleType.CT12
                cboDeviceType.SelectedIndex = ScaleType.IndexOf(cboDeviceType.Items, ScaleTypes.CT12)

            Case Else
                ' Any other type selects the first list entry. This can fire the change handler,
                ' which sets mScale.Type to that entry's type. The IP and port boxes are then
                ' filled from mScale.
                cboDeviceType.SelectedIndex = 0
                txtScaleIpAdress.Text = mScale.IpAdress
                txtScalePort.Text = mScale.Port

        End Select

        txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        ' Ticket, file and decimal settings are loaded for every type, but btnOk_Click writes them
        ' back only for EuroScale.
        chkAutomaticTicketReading.Checked = mScale.AutoTicketReading
        chkInterval.Checked = mScale.UseIntervalForTickets
        txtInterval.Text = mScale.UpdateInterval.ToString
        chkStoreInFile.Checked = mScale.StoreTicketsInFile
        txtTicketFolder.Text = mScale.FolderPath
        txtFileStructure.Text = mScale.FileNameStructure
        chkNumberFiles.Checked = mScale.NumberFiles
        txtSeparator.Text = mScale.FieldSeparator
        chkResetTotals.Checked = mScale.EraseTotals
        ' The global decimal places come from EpCom.Settings and appear next to the Global
        ' options. The local boxes show the scale's own values.
        lblDPWeightGlobal.Text = EpCom.Settings.WeightDecimalPoint.ToString
        lblDPPriceGlobal.Text = EpCom.Settings.PriceDecimalPoints.ToString
        txtDPWeight.Text = mScale.DecimalPlaceWeight.ToString
        txtDPPrice.Text = mScale.DecimalPlacePrice.ToString
        If mScale.UseGlobalDecPlaceForWeight = True Then
            rbDPWeightGlobal.Checked = True
        Else
            rbDPWeightLocal.Checked = True
        End If
        If mScale.UseGlobalDecPlaceForPrice = True Then
            rbDPPriceGlobal.Checked = True
        Else
            rbDPPriceLocal.Checked = True
        End If
        ' Captions are applied after all values are filled. The return code is not checked here.
        ApplyMUITexts()

    End Sub

    ''' <summary>
    ''' Reads the chosen type from the selected item's Value: 1 is EuroScale, 2 Pelravio, 3 Dallaza
    ''' Argeo and 4 CT12. Only when both the field check and the IP check pass are the boxes copied
    ''' into mScale, mScale.OK set and the form closed. A failed check shows a message and leaves
    ''' the form open. By then mScale.Type has already been assigned.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim index As Integer = 0
        Dim MyOtherIP As Boolean = False

        Select Case CInt(cboDeviceType.SelectedItem.Value)
            Case 1
                mScale.Type = cScale.ScaleType.EuroScale
                index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                If index = 4 Then
                    index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                    If index = 8 Then
                        index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                        If index = 12 Then
                            If txtScaleIpAdress.Text.Length = 15 Then
                            Else
                                MyOtherIP = True
                            End If
                        Else
                            MyOtherIP = True
                        End If
                    Else
                        MyOtherIP = True
                    End If
                Else
                    MyOtherIP = True
                End If

            Case 2
                mScale.Type = cScale.ScaleType.Pelravio
                ' From here on the port box cannot be typed into, even if validation below fails.
                ' Its text for serial types is built from the RS232 fields.
                txtScalePort.ReadOnly = True

            Case 3
                mScale.Type = cScale.ScaleType.DallazaArgeo
                txtScalePort.ReadOnly = True

            Case 4
                mScale.Type = cScale.ScaleType.CT12
                ' CT12 goes through the same dot-position and length test as EuroScale.
                index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                If index = 4 Then
                    index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                    If index = 8 Then
                        index = InStr(index + 1, txtScaleIpAdress.Text, ".")
                        If index = 12 Then
                            If txtScaleIpAdress.Text.Length = 15 Then
                            Else
                                MyOtherIP = True
                            End If
                        Else
                            MyOtherIP = True
                        End If
                    Else
                        MyOtherIP = True
                    End If
                Else
                    MyOtherIP = True
                End If
        End Select

        ' Set by any missing or non-numeric field. It is tested before the IP result, so a form
        ' with both problems shows only the missing-data message.
        Dim MyNullText As Boolean = False
        ' Full validation runs only for EuroScale. It covers tickets, interval, file settings and
        ' local decimal places. Every other type checks only name, number, section and port.
        If CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale Then
            If (txtScaleName.Text = "" Or txtScaleNumber.Text = "" Or txtScalePort.Text = "") _
            Or (txtScaleSection.Text = "" Or txtScaleIpAdress.Text = "") Then
                MyNullText = True
            End If
            If chkAutomaticTicketReading.Checked Then
                If chkInterval.Checked Then
                    ' The interval text is checked only when automatic reading and interval are
                    ' both on.
                    If txtInterval.Text.Length = 0 Or Not (IsNumeric(txtInterval.Text)) Then
                        MyNullText = True
                    End If
                End If

                If chkStoreInFile.Checked Then
                    If txtTicketFolder.Text.Length = 0 Then
                        MyNullText = True
                    End If

                    If txtFileStructure.Text.Length = 0 Then
                        MyNullText = True
                    End If

                    If txtSeparator.Text.Length = 0 Then
                        MyNullText = True
                    End If
                End If
            End If

            ' A local decimal-place box is checked only when its Local option is chosen. With
            ' Global selected, the box may stay empty.
            If rbDPWeightLocal.Checked Then
                If txtDPWeight.Text.Length = 0 Then
                    MyNullText = True
                Else
                    If Not IsNumeric(txtDPWeight.Text) Then
                        MyNullText = True
                    End If
                End If
            End If

            If rbDPPriceLocal.Checked Then
                If txtDPPrice.Text.Length = 0 Then
                    MyNullText = True
                Else
                    If Not IsNumeric(txtDPPrice.Text) Then
                        MyNullText = True
                    End If
                End If
            End If
        Else
            ' CT12 hides the port box, so no port is asked of it.
            If (txtScaleName.Text = "" Or txtScaleNumber.Text = "" Or txtScaleSection.Text = "" Or (txtScalePort.Text = "" And mScale.Type <> cScale.ScaleType.CT12)) Then
                MyNullText = True
            End If
        End If

        ' Missing data is reported first. The IP message shows the expected xxx.xxx.xxx.xxx form.
        If MyNullText Then
            MsgBox("Zadajte všetky údaje !")
        Else
            If MyOtherIP Then
                MsgBox("IP adresa je zadaná nesprávne !" & vbNewLine & "Zadajte vo formáte: xxx.xxx.xxx.xxx ")
            Else
                mScale.Name = txtScaleName.Text
                ' Val converts the number text. The KeyPress filter leaves only digits in typed
                ' text, so "12" gives 12.
                mScale.Number = Val(txtScaleNumber.Text)
                ' The IP is written for every type, including serial types whose IP box is hidden.
                ' The hidden box still holds what Load put there.
                mScale.IpAdress = txtScaleIpAdress.Text

                If mScale.Type = cScale.ScaleType.EuroScale Then
                    ' Only EuroScale stores the typed port. Serial types keep the RS232 fields set
                    ' through the port dialog, and the port text is never parsed back.
                    mScale.Port = txtScalePort.Text
                End If

                If (CInt(cboDeviceType.SelectedItem.Value) = ScaleTypes.EuroScale) Then
                    mScale.AutoTicketReading = chkAutomaticTicketReading.Checked
                    mScale.UseIntervalForTickets = chkInterval.Checked
                    ' When the interval text is not numeric, UpdateInterval keeps its previous
                    ' value.
                    If IsNumeric(txtInterval.Text) Then
                        mScale.UpdateInterval = CInt(txtInterval.Text)
                    End If
                    mScale.StoreTicketsInFile = chkStoreInFile.Checked
                    mScale.FolderPath = txtTicketFolder.Text
                    mScale.FileNameStructure = txtFileStructure.Text
                    mScale.NumberFiles = chkNumberFiles.Checked
                    ' TicketType is set to Packing on every EuroScale save.
                    mScale.TicketType = cScale.TicketTypes.Packing
                    mScale.EraseTotals = CBool(chkResetTotals.Checked)
                    mScale.UseGlobalDecPlaceForPrice = rbDPPriceGlobal.Checked
                    mScale.UseGlobalDecPlaceForWeight = rbDPWeightGlobal.Checked
                    ' A local value is stored only when Local is chosen. With Global chosen, the
                    ' scale keeps its last local value.
                    If rbDPWeightLocal.Checked Then
                        mScale.DecimalPlaceWeight = CLng(txtDPWeight.Text)
                    End If

                    If rbDPPriceLocal.Checked Then
                        mScale.DecimalPlacePrice = CLng(txtDPPrice.Text)
                    End If

                End If
                ' The caller learns of the confirmation by reading mScale.OK after the form has
                ' closed.
                mScale.OK = True
                Me.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Digits and backspace only, so Val in btnOk_Click sees no signs or separators in typed text.
    ''' </summary>
    Private Sub txtScaleNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleNumber.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Takes digits and backspace, and turns both comma (44) and period (46) into a period. Either
    ''' key then types the dot that the position test in btnOk_Click counts.
    ''' </summary>
    Private Sub txtScaleIpAdress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleIpAdress.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) Then
                e.KeyChar = "."
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digits and backspace pass because Handled keeps its default of False; every other key is
    ''' dropped. EuroScale and CT12 limit this box to 5 characters. Serial types allow 50, since
    ''' their text is built by code.
    ''' </summary>
    Private Sub txtScalePort_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScalePort.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the confirmation flag is cleared. Values the form has already written, such as Type
        ' from the device-type handler, stay in mScale.
        mScale.OK = False
        Me.Close()
    End Sub

#End Region

#Region " Område pre Vahy - Device type Change "

    ''' <summary>
    ''' Shows the IP box, hides the RS232 button and limits the port box to 5 characters, then sets
    ''' mScale.Type. Because the type is set first, only the EuroScale branch of the switch below
    ''' runs, filling the IP and port boxes from mScale.
    ''' </summary>
    Private Sub SetScaleType_EuroScale()
        lblScaleIpAddress.Visible = True
        txtScaleIpAdress.Visible = True
        btnSetRSPort.Visible = False
        txtScalePort.MaxLength = 5
        btnSetRSPort.Visible = False


        mScale.Type = cScale.ScaleType.EuroScale
        txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        txtScaleNumber.Text = mScale.Number.ToString

        Select Case mScale.Type
            Case cScale.ScaleType.Pelravio
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
                Select Case mScale.RS232StopBits
                    Case System.IO.Ports.StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case System.IO.Ports.StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case System.IO.Ports.StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select

            Case cScale.ScaleType.EuroScale
                txtScaleIpAdress.Text = mScale.IpAdress
                txtScalePort.Text = mScale.Port


            Case Else
        End Select
    End Sub
    Private Sub SetScaleType_Pelravio()
        lblScaleIpAddress.Visible = False
        txtScaleIpAdress.Visible = False
        btnSetRSPort.Visible = True
        txtScalePort.MaxLength = 50

        ' Type is assigned before the switch below, so only its Pelravio branch can run.
        mScale.Type = cScale.ScaleType.Pelravio
        txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        txtScaleNumber.Text = mScale.Number.ToString

        Select Case mScale.Type
            Case cScale.ScaleType.Pelravio
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
                Select Case mScale.RS232StopBits
                    Case System.IO.Ports.StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case System.IO.Ports.StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case System.IO.Ports.StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select

            Case cScale.ScaleType.EuroScale
                txtScaleIpAdress.Text = mScale.IpAdress
                txtScalePort.Text = mScale.Port


            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' mScale.Type is set to Dallaza Argeo first, so the shared Dallaza Argeo and Pelravio branch
    ''' builds the serial text, in the same format Load uses.
    ''' </summary>
    Private Sub SetScaleType_DallazaArgeo()
        lblScaleIpAddress.Visible = False
        txtScaleIpAdress.Visible = False
        btnSetRSPort.Visible = True
        txtScalePort.MaxLength = 50

        mScale.Type = cScale.ScaleType.DallazaArgeo
        txtScaleSection.Text = mScale.Section.Name + "   [" + CStr(mScale.Section.Number) + "]"
        txtScaleNumber.Text = mScale.Number.ToString

        Select Case mScale.Type
            Case cScale.ScaleType.DallazaArgeo, cScale.ScaleType.Pelravio
                txtScalePort.Text = mScale.RS232PortName & " "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
                txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
                Select Case mScale.RS232StopBits
                    Case System.IO.Ports.StopBits.One
                        txtScalePort.Text = txtScalePort.Text & "1"
                    Case System.IO.Ports.StopBits.OnePointFive
                        txtScalePort.Text = txtScalePort.Text & "1.5"
                    Case System.IO.Ports.StopBits.Two
                        txtScalePort.Text = txtScalePort.Text & "2"
                End Select

            Case cScale.ScaleType.EuroScale
                txtScaleIpAdress.Text = mScale.IpAdress
                txtScalePort.Text = mScale.Port


            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Shows the IP box and hides the section, number and port boxes with their labels, plus the
    ''' RS232 button. The hidden boxes keep their text, which btnOk_Click still tests for the
    ''' section and number. ResetScaleType shows them again on the next type change.
    ''' </summary>
    Private Sub SetScaleType_CT12()
        lblScaleIpAddress.Visible = True
        txtScaleIpAdress.Visible = True
        btnSetRSPort.Visible = False
        txtScalePort.MaxLength = 5
        btnSetRSPort.Visible = False

        mScale.Type = cScale.ScaleType.CT12

        lblScaleSection.Visible = False
        txtScaleSection.Visible = False
        btnGetScaleSection.Visible = False
        lblScaleNumber.Visible = False
        txtScaleNumber.Visible = False
        lblScalePort.Visible = False
        txtScalePort.Visible = False
        btnSetRSPort.Visible = False

    End Sub

    ''' <summary>
    ''' Makes visible again every control that SetScaleType_CT12 or the serial methods hide, so each
    ''' type change starts from the full layout. It changes neither MaxLength nor any text.
    ''' </summary>
    Private Sub ResetScaleType()
        lblScaleIpAddress.Visible = True
        txtScaleIpAdress.Visible = True
        btnSetRSPort.Visible = True
        btnSetRSPort.Visible = True

        lblScaleSection.Visible = True
        txtScaleSection.Visible = True
        btnGetScaleSection.Visible = True
        lblScaleNumber.Visible = True
        txtScaleNumber.Visible = True
        lblScalePort.Visible = True
        txtScalePort.Visible = True
        btnSetRSPort.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those Load triggers by setting SelectedIndex. Any
    ''' exception inside is caught and dropped, so a switch that fails midway leaves the controls as
    ''' far as it got.
    ''' </summary>
    Private Sub cboDeviceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged

        Try
            ResetScaleType()

            ' The values 1 to 4 are the ScaleType.Value of the item. They map to EuroScale, Pelravio,
            ' Dallaza Argeo and CT12, the same mapping btnOk_Click uses.
            Select Case CInt(cboDeviceType.SelectedItem.Value)
                Case 2
                    SetScaleType_Pelravio()

                Case 1
                    SetScaleType_EuroScale()

                Case 3
                    SetScaleType_DallazaArgeo()

                Case 4 'CT12
                    SetScaleType_CT12()
                Case Else
            End Select

        Catch ex As Exception
        End Try


    End Sub

#End Region
    Public Sub New(ByVal Action As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Stored for Load, which seeds default values for a new scale only when the action is
        ' "ADD".
        FormularAction = Action


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Hands mScale to frmRsPort and shows it modally. The result is read from mScale.OK and the
    ''' scale's RS232 fields. On success, the port box is rebuilt in the same port, baud, parity,
    ''' data bits and stop bits text that Load uses.
    ''' </summary>
    Private Sub btnSetRSPort_Click(sender As System.Object, e As System.EventArgs) Handles btnSetRSPort.Click
        frmRsPort.RSScale = mScale
        frmRsPort.ShowDialog()

        If mScale.OK Then
            txtScalePort.Text = mScale.RS232PortName & " "
            txtScalePort.Text = txtScalePort.Text & mScale.RS232BaudRate.ToString & ", "
            txtScalePort.Text = txtScalePort.Text & mScale.RS232Parity.ToString.Substring(0, 1) & ", "
            txtScalePort.Text = txtScalePort.Text & mScale.RS232DataBits.ToString & ", "
            Select Case mScale.RS232StopBits
                Case System.IO.Ports.StopBits.One
                    txtScalePort.Text = txtScalePort.Text & "1"
                Case System.IO.Ports.StopBits.OnePointFive
                    txtScalePort.Text = txtScalePort.Text & "1.5"
                Case System.IO.Ports.StopBits.Two
                    txtScalePort.Text = txtScalePort.Text & "2"
            End Select

        End If
        ' The port dialog's answer is not this form's: only OK confirms the scale.
        mScale.OK = False

    End Sub

End Class
