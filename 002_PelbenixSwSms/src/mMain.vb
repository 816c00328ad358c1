' Starts the application: a modal splash screen runs first, then EpCom is started and its
' StartMode decides whether frmMain is shown or hidden. A tray icon with a show item and an exit
' item is then built, and the message loop runs without a main form. The tray icon, its menu,
' frmMain and EpCom are module-wide state that ExitProgram saves and tears down before ending that
' loop.
Imports System.Windows.Forms

Module mMain

    Public ThisApplicationPath As String = My.Application.Info.DirectoryPath

    Public mainNotifyIcon As New System.Windows.Forms.NotifyIcon
    Private mainNICms As New System.Windows.Forms.ContextMenuStrip


    <STAThread()> _
    Public Sub Main()
        Dim mainMnuItem As ToolStripMenuItem
        Dim mainMnuSep As ToolStripSeparator
        Dim mainToolTipIcon As System.Windows.Forms.ToolTipIcon


        Try

            ' ShowDialog blocks, so EpCom starts only once the splash screen closes.
            SplashScreen1.ShowDialog()

            With EpCom
                .Start()
                ' A StartMode that is neither Window nor TrayIcon leaves frmMain as it is; the
                ' tray icon is built either way.
                If .StartMode = Pelbenix.Sw.Sms.cApplication.StartModes.Window Then
                    frmMain.Show()
                End If

                If .StartMode = Pelbenix.Sw.Sms.cApplication.StartModes.TrayIcon Then
                    frmMain.Hide()
                End If

            End With

            mainMnuItem = New System.Windows.Forms.ToolStripMenuItem
            mainMnuItem.Text = EpCom.MUI.UiText(1548)
            mainMnuItem.Name = "mnuitmShow"
            AddHandler mainMnuItem.Click, AddressOf ShowMainWindow
            AddHandler mainNotifyIcon.DoubleClick, AddressOf ShowMainWindow
            mainNICms.Items.Add(CType(mainMnuItem, ToolStripItem))

            mainMnuSep = New System.Windows.Forms.ToolStripSeparator
            mainNICms.Items.Add(CType(mainMnuSep, ToolStripItem))

            mainMnuItem = New System.Windows.Forms.ToolStripMenuItem
            mainMnuItem.Text = EpCom.MUI.UiText(1027)
            mainMnuItem.Name = "mnuitmExit"
            mainNICms.Items.Add(CType(mainMnuItem, ToolStripItem))
            AddHandler mainMnuItem.Click, AddressOf ExitProgram

            mainNotifyIcon.ContextMenuStrip = mainNICms
            mainNotifyIcon.Icon = My.Resources.archive_server
            mainNotifyIcon.Visible = True

            mainToolTipIcon = New System.Windows.Forms.ToolTipIcon
            ' A new ToolTipIcon is the enum's zero value, None, so the balloon carries no icon.
            mainNotifyIcon.ShowBalloonTip(1000, EpCom.MUI.UiText(1549), EpCom.MUI.UiText(1550), mainToolTipIcon)
            ' Running without a form keeps the loop going while frmMain is hidden; it returns when
            ' ExitProgram calls Application.Exit.
            System.Windows.Forms.Application.Run()

        Catch ex As Exception
            MsgBox("START " & ex.Source & " " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub ShowMainWindow(sender As Object, e As EventArgs)
        frmMain.Show()
    End Sub


    Public Sub ExitProgram()
        ' Settings are saved while EpCom is still set, because it becomes Nothing a few lines
        ' below.
        EpCom.SaveSettings()
        ' Dispose, not Close: frmMain_Closing cancels every close and would start the wait again,
        ' and Application.Exit would then stop at it.
        frmMain.Dispose()
        EpCom = Nothing
        mainNotifyIcon.Visible = False
        mainNotifyIcon = Nothing
        System.Windows.Forms.Application.Exit()
    End Sub

End Module
