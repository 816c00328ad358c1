' Settings dialog for the RS-232 link of the cScale object assigned through RSScale. That object
' must be set before the form loads, because Load reads its current port, baud rate, parity, data
' bits and stop bits to preselect the lists. Picking another port test-opens it and falls back to
' the last port that opened. OK writes the choices back onto the same cScale and sets its OK flag
' True, while Cancel sets it False, so the caller reads both the result and the new settings from
' that object after the form closes.
Imports System.IO.Ports

Public Class frmRsPort

    Private mScale As cScale
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mComPort As String
    Private mBaudRate As Integer
    Private mDataBits As Integer
    Private mStopBits As StopBits
    Private mParity As Parity
    Private mFlowControll As Handshake
    Private mDTREnable As Boolean
    Private mRTSEnable As Boolean
    Private mEOFEnable As Boolean
    Private mThisSubKey As String = ""
    Private mAppName As String = ""
    Private mDeviceName As String = ""
    ''' <summary>
    ''' True only while Load runs, so that port selections made by Load itself skip the test-open in
    ''' cboPortNumber_SelectedIndexChanged.
    ''' </summary>
    Private FormLoad As Boolean
    ''' <summary>
    ''' Port restored when a newly chosen port cannot be opened; it starts as the port preselected
    ''' at load.
    ''' </summary>
    Private LastGoodPortNumber As String

#Region " Properties "
    Public Property RSScale() As cScale
        Get
            RSScale = mScale
        End Get
        Set(ByVal value As cScale)
            mScale = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property


    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property


#End Region
    Private Sub frmRsPort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormLoad = True
        With cboBaudRate
            .Items.Clear()
            .Items.Add("75")
            .Items.Add("110")
            .Items.Add("134")
            .Items.Add("150")
            .Items.Add("300")
            .Items.Add("600")
            .Items.Add("1200")
            .Items.Add("1800")
            .Items.Add("2400")
            .Items.Add("4800")
            .Items.Add("9600")
            .Items.Add("19200")
            .Items.Add("38400")
            .Items.Add("57600")
            .Items.Add("115200")
            .Items.Add("128000")
            .Items.Add("256000")
            ' The stored rate is shown as text, so a stored 9600 matches the "9600" item; a rate
            ' not in the list still shows as typed text.
            .Text = mScale.RS232BaudRate.ToString
        End With

        With cboParity
            .Items.Clear()
            .Items.Add(Parity.Even).ToString()
            .Items.Add(Parity.Mark).ToString()
            .Items.Add(Parity.None).ToString()
            .Items.Add(Parity.Odd).ToString()
            .Items.Add(Parity.Space).ToString()
            ' Items are enum values, which the combo displays by name, so the stored parity's
            ' name, such as "None", lines up with an item.
            .Text = mScale.RS232Parity.ToString
        End With

        With cboDataBits
            .Items.Clear()
            .Items.Add("5")
            .Items.Add("6")
            .Items.Add("7")
            .Items.Add("8")
            .Text = mScale.RS232DataBits.ToString
        End With


        With cboStopBits
            .Items.Clear()
            .Items.Add("1")
            .Items.Add("2")
            .Items.Add("1.5")
            ' Maps the enum to the matching label; a value with no case here leaves the box text
            ' unchanged.
            Select Case mScale.RS232StopBits
                Case Is = StopBits.One
                    .Text = "1"
                Case Is = StopBits.OnePointFive
                    .Text = "1.5"
                Case StopBits.Two
                    .Text = "2"
            End Select
        End With

        If UCase(mDTREnable) = "TRUE" Then chkDTREnable.Checked = True
        If UCase(mEOFEnable) = "TRUE" Then chkEOFEnable.Checked = True
        If UCase(mRTSEnable) = "TRUE" Then chkRTSEnable.Checked = True

        If mFlowControll = Handshake.None Then rbFCNone.Checked = True
        If mFlowControll = Handshake.XOnXOff Then rbFCXonXoff.Checked = True
        If mFlowControll = Handshake.RequestToSend Then rbFCHardware.Checked = True

        cboPortNumber.Items.Clear()
        ' The list holds only the port names the system reports, and the stored port name is then
        ' shown as the current text.
        For Each sp As String In My.Computer.Ports.SerialPortNames
            cboPortNumber.Items.Add(sp)
            cboPortNumber.Sorted = True
            cboPortNumber.Text = mScale.RS232PortName
        Next
        LastGoodPortNumber = cboPortNumber.Text
        FormLoad = False
    End Sub

    Private Sub cboPortNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPortNumber.SelectedIndexChanged
        ' Lets a failing Open fall through instead of throwing, so Err.Number can be checked
        ' below.
        On Error Resume Next
        Dim port As New SerialPort
        If Not FormLoad Then
            Err.Clear()
            With port
                .PortName = cboPortNumber.Text
                .Open()
            End With
            ' A nonzero error means Open failed; the text is reset to the last port that opened,
            ' which the user sees after the message.
            If Err.Number Then
                MsgBox("This serial port is used by another process")
                cboPortNumber.Text = LastGoodPortNumber
                Err.Clear()
            Else
                LastGoodPortNumber = cboPortNumber.Text
                ' Closed at once so the test does not keep the port held for the scale code.
                port.Close()
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        mScale.RS232PortName = cboPortNumber.Text
        mScale.RS232BaudRate = cboBaudRate.Text
        mScale.RS232DataBits = cboDataBits.Text

        ' Converts the label back to the enum; text matching none of the cases leaves
        ' RS232StopBits as it was.
        Select Case cboStopBits.Text
            Case Is = "1"
                mScale.RS232StopBits = StopBits.One
            Case Is = "1.5"
                mScale.RS232StopBits = StopBits.OnePointFive
            Case "2"
                mScale.RS232StopBits = StopBits.Two
        End Select

        ' Compares against enum names, the same form in which Load displayed the parity items, so
        ' "Odd" maps to Parity.Odd.
        Select Case cboParity.Text
            Case Is = Parity.None.ToString
                mScale.RS232Parity = Parity.None
            Case Is = Parity.Even.ToString
                mScale.RS232Parity = Parity.Even
            Case Is = Parity.Odd.ToString
                mScale.RS232Parity = Parity.Odd
            Case Is = Parity.Mark.ToString
                mScale.RS232Parity = Parity.Mark
            Case Is = Parity.Space.ToString
                mScale.RS232Parity = Parity.Space
        End Select


        ' Marks the dialog as confirmed on the scale object itself, which is where the caller
        ' looks after Close.
        mScale.OK = True

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the flag is cleared; the scale's port settings stay as they were before the form
        ' opened.
        mScale.OK = False
        Me.Close()
    End Sub
End Class
