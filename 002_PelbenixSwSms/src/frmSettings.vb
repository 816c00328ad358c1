''' <summary>
''' A dialog that edits a cSettings object passed in through the Settings property. Load copies each
''' setting into its control and then applies localized captions from epCom.MUI. OK checks the
''' required fields, writes the control values back, calls Save, sets mSettings.OK to True and
''' closes. Cancel only sets mSettings.OK to False. The caller must assign Settings before showing
''' the form, because Load reads mSettings without a null check.
''' </summary>
Public Class frmSettings

    Private mId As Int64
    ''' <summary>
    ''' This form-level flag is set to False only when ApplyMUITexts fails; the dialog's outcome is
    ''' reported on mSettings.OK instead.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Shared by Load, the OK and Cancel handlers and the language button, which reads and changes
    ''' its MUI member.
    ''' </summary>
    Private mSettings As cSettings

    Public Sub New()

        InitializeComponent()
    End Sub

    Public Property Settings() As cSettings
        Get
            Return mSettings
        End Get
        Set(ByVal Value As cSettings)
            mSettings = Value
        End Set
    End Property

    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal Value As Int64)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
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
    ''' Sets every caption from its numeric MUI text key. Returns 0 on success, or logs the
    ''' exception and returns -1; Load ignores the return value.
    ''' </summary>
    Private Function ApplyMUITexts() As Int64

        Try

            Me.Text = epCom.MUI.UiText(1255)
            Label5.Text = epCom.MUI.UiText(1256)
            Label11.Text = epCom.MUI.UiText(1257)
            Label8.Text = epCom.MUI.UiText(1258)
            Label7.Text = epCom.MUI.UiText(1259)
            Label6.Text = epCom.MUI.UiText(1260)
            btnCancel.Text = epCom.MUI.UiText(1261)
            btnOk.Text = epCom.MUI.UiText(1262)
            chkUseGlobalOrderNumber.Text = epCom.MUI.UiText(1451)
            chkUseGlobalBatchNumber.Text = epCom.MUI.UiText(1450)
            chkAutoTicketReadingAfterStartup.Text = epCom.MUI.UiText(1452)
            chkAutoEraseTickets.Text = epCom.MUI.UiText(1453)
            chkRememberLastOrderNumber.Text = epCom.MUI.UiText(1488)
            chkRememberLastBatchNumber.Text = epCom.MUI.UiText(1487)
            gbStartupOption.Text = epCom.MUI.UiText(1551)
            rbRunInWindow.Text = epCom.MUI.UiText(1552)
            rbRunInTrayIcon.Text = epCom.MUI.UiText(1553)
            chkExpandShopTree.Text = epCom.MUI.UiText(1561)
            chkApplyAutorestart.Text = epCom.MUI.UiText(1569)
            ApplyMUITexts = 0

        Catch ex As Exception
            Dim sx As Exception = ex
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            sx = Nothing
            Return -1
        Finally
        End Try

    End Function

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Numeric settings are shown as plain text so the digit-only key filters below can control
        ' what is typed into them.
        txtAppLanguage.Text = mSettings.Language
        txtAppIpPrefix.Text = mSettings.IpPrefix
        txtAppDefaultFont.Text = mSettings.DefaultFont.ToString
        txtAppPriceDecimalPoint.Text = mSettings.PriceDecimalPoints.ToString
        txtAppWeightDecimalPoint.Text = mSettings.WeightDecimalPoint.ToString
        chkUseGlobalBatchNumber.Checked = mSettings.UseGlobalBatchNumber
        chkUseGlobalOrderNumber.Checked = mSettings.UseGlobalOrderNumber
        chkAutoTicketReadingAfterStartup.Checked = mSettings.AutoStartTicketeReading
        chkRememberLastOrderNumber.Checked = mSettings.RememberLastOrderNumber
        chkRememberLastBatchNumber.Checked = mSettings.RememberLastBatchNumber

        ' Any start mode other than TrayIcon or Window falls back to the window option, so exactly
        ' one radio button starts out checked.
        If mSettings.AppStartMode = cApplication.StartModes.TrayIcon Then
            rbRunInTrayIcon.Checked = True
        ElseIf mSettings.AppStartMode = cApplication.StartModes.Window Then
            rbRunInWindow.Checked = True
        Else
            rbRunInWindow.Checked = True
        End If
        chkExpandShopTree.Checked = mSettings.ExpandShopTree
        chkApplyAutorestart.Checked = mSettings.ApplyAutoRestart
        txtAutoRestartTime.Text = mSettings.AutoRestartTime.ToString
        ' Captions are applied after the values are loaded; a failure here is logged and does not
        ' stop the form from opening.
        ApplyMUITexts()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The edited control values are discarded, and mSettings is left with its existing values
        ' apart from the OK flag.
        mSettings.OK = False
        Me.Close()
    End Sub

    Private Sub btnSetLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetLanguage.Click
        ' The text box is updated only when the language dialog reports OK. btnOk_Click later
        ' saves mSettings.MUI.SelectedLanguage, not this text, so the box is used for display and
        ' for the required-field check.
        mSettings.MUI.SelectLanguage(Nothing)
        If mSettings.MUI.OK Then
            txtAppLanguage.Text = mSettings.MUI.LocaleLanguageName
        End If
    End Sub

    Private Sub btnSetFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFont.Click
        Dim fonts As New cFonts
        ' The font choice is stored as text here and turned back into a number with CLng when OK
        ' is pressed.
        txtAppDefaultFont.Text = CStr(fonts.SelectFromList())
    End Sub

    Private Sub txtAppPriceDecimalPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAppPriceDecimalPoint.KeyPress
        ' Accepts only key codes 48 to 57 (the digits 0 to 9) and 8 (backspace); any other key
        ' press is swallowed.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAppWeightDecimalPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAppWeightDecimalPoint.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtAppIpPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAppIpPrefix.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        ElseIf Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then
            e.KeyChar = "."c
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Language, font and both decimal-point fields are required. The IP prefix and
        ' auto-restart time may be left empty.
        If txtAppLanguage.Text = "" Or txtAppDefaultFont.Text = "" Or _
            txtAppPriceDecimalPoint.Text = "" Or txtAppWeightDecimalPoint.Text = "" Then
            ' m missing data
            MsgBox(epCom.MUI.UiText(1489), MsgBoxStyle.Exclamation)
        Else

            ' m Set settings
            mSettings.Language = mSettings.MUI.SelectedLanguage
            mSettings.IpPrefix = Trim(txtAppIpPrefix.Text)
            ' These CLng conversions rely on the text boxes holding only digits, which the key
            ' filters enforce for typed input.
            mSettings.DefaultFont = CLng(txtAppDefaultFont.Text)
            mSettings.PriceDecimalPoints = CLng(txtAppPriceDecimalPoint.Text)
            mSettings.WeightDecimalPoint = CLng(txtAppWeightDecimalPoint.Text)
            mSettings.UseGlobalBatchNumber = chkUseGlobalBatchNumber.Checked
            mSettings.UseGlobalOrderNumber = chkUseGlobalOrderNumber.Checked
            mSettings.AutoStartTicketeReading = chkAutoTicketReadingAfterStartup.Checked
            mSettings.RememberLastOrderNumber = chkRememberLastOrderNumber.Checked
            mSettings.RememberLastBatchNumber = chkRememberLastBatchNumber.Checked
            ' Each choice is written both to the settings and to epCom.StartMode, so the
            ' application-wide start mode matches the saved value.
            If rbRunInTrayIcon.Checked Then
                mSettings.AppStartMode = cApplication.StartModes.TrayIcon
                epCom.StartMode = cApplication.StartModes.TrayIcon
            End If
            If rbRunInWindow.Checked Then
                mSettings.AppStartMode = cApplication.StartModes.Window
                epCom.StartMode = cApplication.StartModes.Window
            End If
            mSettings.ExpandShopTree = chkExpandShopTree.Checked
            mSettings.ApplyAutoRestart = chkApplyAutorestart.Checked
            ' An empty or non-numeric restart time keeps the previous AutoRestartTime. For
            ' example, an empty box leaves a stored 3 unchanged.
            If txtAutoRestartTime.Text.Length > 0 Then
                If IsNumeric(txtAutoRestartTime.Text) = True Then
                    mSettings.AutoRestartTime = CInt(txtAutoRestartTime.Text)
                End If
            End If
            ' Save runs before OK is set to True, so a caller that sees OK as True gets settings
            ' that have already been saved.
            mSettings.Save()
            mSettings.OK = True
            Me.Close()
        End If

    End Sub

    Private Sub txtAutoRestartTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAutoRestartTime.KeyPress
        ' Same digit-and-backspace filter as the decimal-point boxes, which keeps the IsNumeric
        ' check in btnOk_Click passing for typed input.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

End Class
