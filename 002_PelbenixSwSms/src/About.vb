''' <summary>
''' Shows an About box that fills its labels from the assembly info on load and then displays
''' licensing status taken from EpCom. The KeyDown handler records whether Shift was held, and the
''' logo double-click handler reads that flag to decide whether to call EpCom.CreateDemoShop.
''' ActivateStatus is the shared refresh step: it asks EpCom to re-check activation and rebuilds the
''' serial, trial-days and module labels. It runs on load and again after either activation link
''' calls EpCom.Activate.
''' </summary>
Public Class About

	''' <summary>
	''' Shift state of the most recent KeyDown on the form, read only by the logo double-click
	''' handler.
	''' </summary>
	Private IsShift As Boolean = False

	Private Sub About_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Every key press overwrites the flag, so a later key pressed without Shift clears it.
		If e.Shift = True Then
			IsShift = True
		Else
			IsShift = False

		End If
	End Sub

	Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Set the title of the form.
		Dim ApplicationTitle As String
		' If no title is set, the assembly name without its extension is used instead.
		If My.Application.Info.Title <> "" Then
			ApplicationTitle = My.Application.Info.Title
		Else
			ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
		End If
		Me.Text = String.Format("About {0}", ApplicationTitle)
		' Initialize all of the text displayed on the About Box.
		Me.lblProductName.Text = My.Application.Info.ProductName
		' The minor part is padded to two digits and the build is appended with no separator, so
		' version 2.5.13 displays as "2.0513".
		Me.lblVersion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & My.Application.Info.Version.Build
		Me.lblVersion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00") & My.Application.Info.Version.Build
		Me.lblCopyright.Text = My.Application.Info.Copyright
		Me.lblCompanyName.Text = My.Application.Info.CompanyName
		' MUI text is applied first, then ActivateStatus fills the licensing labels.
		ApplyMUITexts()
		ActivateStatus()
	End Sub

	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub

	Private Sub LogoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click

	End Sub

	Private Sub LogoPictureBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.DoubleClick
		' Acts only when Shift was held at the last key event, and shows a wait cursor while the
		' call runs.
		If IsShift Then
			Me.Cursor = Cursors.WaitCursor
			EpCom.CreateDemoShop()
			Me.Cursor = Cursors.Default
		End If
	End Sub

	Private Sub llblActivate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblActivate.LinkClicked
		EpCom.Activate()
		ActivateStatus()
	End Sub

    Private Sub ActivateStatus()
        ' Re-checks activation before the trial flag, serial number and module flags below are
        ' read.
        EpCom.CheckActivation()
        If EpCom.IsInTrialMode Then
            txtSerialNumber.Text = EpCom.SerialNumber
            ' A count of exactly 1 takes UI text 1293, and any other count takes 1292; for
            ' example, 5 days gives text 1291 + " 5 " + text 1292.
            If EpCom.DemoExpirationDays = 1 Then
                lblDemoExpirationDays.Text = EpCom.MUI.UiText(1291) & " " & EpCom.DemoExpirationDays & " " & EpCom.MUI.UiText(1293)
            Else
                lblDemoExpirationDays.Text = EpCom.MUI.UiText(1291) & " " & EpCom.DemoExpirationDays & " " & EpCom.MUI.UiText(1292)
            End If
            llblActivate.Text = EpCom.MUI.UiText(1294)
            llblActivate.Visible = True
        Else
            txtSerialNumber.Text = EpCom.SerialNumber
            lblDemoExpirationDays.Text = EpCom.MUI.UiText(1295)
            llblActivate.Visible = False
        End If
        ' Cleared and rebuilt with one line for each enabled module, in a fixed order.
        lblActivatedModules.Text = ""

        If EpCom.EoPelravio Then
            lblActivatedModules.Text = "Pelravio" + vbNewLine
        End If
        If EpCom.EoEuroscale Then
            lblActivatedModules.Text = lblActivatedModules.Text + "Euroscale" + vbNewLine
        End If
        If EpCom.EoDallazaArgeo Then
            lblActivatedModules.Text = lblActivatedModules.Text + "DallazaArgeo - 3590EGT AF05" + vbNewLine
        End If

        If EpCom.EoTickets Then
            lblActivatedModules.Text = lblActivatedModules.Text + "Čítanie lístkov/etikiet" + vbNewLine
        End If

        If EpCom.EoTicketsPda Then
            lblActivatedModules.Text = lblActivatedModules.Text + "Lístky v. PDA" + vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, or -1 after logging if setting the label throws.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            ApplyMUITexts = 0
			Label1.Text = EpCom.MUI.UiText(1290)
		Catch ex As Exception
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same flow as llblActivate: run activation, then refresh the displayed status.
    ''' </summary>
    Private Sub llblReActivate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblReActivate.LinkClicked
        EpCom.Activate()
        ActivateStatus()
    End Sub
End Class
