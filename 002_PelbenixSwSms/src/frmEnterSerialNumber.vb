''' <summary>
''' Collects a serial number and then either an activation code or a trial choice, checking each
''' entry through EpCom as it is typed and showing an ok or not-ok picture. A valid serial fetches
''' EpCom.LicenceID and reveals the activation panel. The OK button is enabled only by a valid
''' activation code or by the trial option. On OK the typed value is written back to EpCom, and the
''' dialog closes with OK for activation or Ignore for trial, so the caller tells the two apart by
''' DialogResult.
''' </summary>
Public Class frmEnterSerialNumber
   Private mId As Long
   Public Property Id() As Long
      Get
         Return mId
      End Get
      Set(ByVal value As Long)
         mId = value
      End Set
   End Property
   Private mOk As Boolean = False
   Public Property OK() As Boolean
      Get
         Return mOk
      End Get
      Set(ByVal value As Boolean)
         mOk = value
      End Set
   End Property

   Private mVersion As String = "1.0.0.0"
   Public ReadOnly Property Version() As String
      Get
         Return mVersion
      End Get
   End Property 'Version

   Private Function ApplyMUITexts() As Long
      Try
         ' Each caption is looked up by a numeric text ID; a failure is logged and skips the
         ' captions after it.
         Me.Text = EpCom.MUI.UiText(1178)
         Label11.Text = EpCom.MUI.UiText(1284)
         Label1.Text = EpCom.MUI.UiText(1285)
         Label3.Text = EpCom.MUI.UiText(1286)
         Label2.Text = EpCom.MUI.UiText(1287)
         rbEnterActivationCode.Text = EpCom.MUI.UiText(1288)
         rbRunTrialDemo.Text = EpCom.MUI.UiText(1289)
         btnCancel.Text = EpCom.MUI.UiText(1181)
         btnOk.Text = EpCom.MUI.UiText(1182)

      Catch ex As Exception
         mOk = False
         iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
         Return -1
      Finally
         ApplyMUITexts = 0
      End Try
   End Function

   Private Sub frmEnterSerialNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Each not-ok picture is moved onto its ok counterpart, so only Visible decides which one
      ' shows in that spot.
      picSerialNotOk.Left = picSerialOk.Left
      picActivationNotOK.Left = picActivationOK.Left
      ApplyMUITexts()
   End Sub

   Private Sub txtSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.TextChanged
      If EpCom.IsSerialNumberOk(txtSerialNumber.Text) Then
         picSerialOk.Visible = True
         picSerialNotOk.Visible = False
         ' Refresh paints the placeholder right away, since ShowLicenceID runs on the UI thread
         ' and the text would not otherwise appear before it returns.
         txtLicenceID.Text = "PLEASE WAIT"
         txtLicenceID.Refresh()
         Call ShowLicenceID()
      Else
         picSerialOk.Visible = False
         picSerialNotOk.Visible = True
         txtLicenceID.Text = ""
         ' Hiding the panel here means an activation code can only be entered while the serial is
         ' valid.
         panelActivation.Visible = False
      End If
   End Sub

   Private Sub ShowLicenceID()
      Me.Cursor = Cursors.WaitCursor
      txtLicenceID.Text = EpCom.LicenceID
      panelActivation.Visible = True
      Me.Cursor = Cursors.[Default]
   End Sub

   Private Sub rbEnterActivationCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEnterActivationCode.CheckedChanged
      panelActivationCode.Visible = rbEnterActivationCode.Checked
   End Sub

   Private Sub txtActivationCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtActivationCode.TextChanged
      If EpCom.IsActivationCodeOk(txtActivationCode.Text) Then
         picActivationOK.Visible = True
         picActivationNotOK.Visible = False
         btnOk.Enabled = True
      Else
         picActivationOK.Visible = False
         picActivationNotOK.Visible = True
         btnOk.Enabled = False
      End If
   End Sub

   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
   End Sub

   Private Sub rbRunTrialDemo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRunTrialDemo.CheckedChanged
      ' Unchecking disables OK even when a valid activation code is already typed; OK comes back
      ' only when that text changes.
      If rbRunTrialDemo.Checked Then
         btnOk.Enabled = True
      Else
         btnOk.Enabled = False
      End If
   End Sub

   Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
      If rbRunTrialDemo.Checked Then
         ' A trial stores only the serial number, and activation stores only the activation code.
         EpCom.SerialNumber = txtSerialNumber.Text
         Me.DialogResult = Windows.Forms.DialogResult.Ignore
      ElseIf rbEnterActivationCode.Checked Then
         EpCom.ActivationCode = txtActivationCode.Text
         Me.DialogResult = Windows.Forms.DialogResult.OK
      End If
   End Sub

End Class
