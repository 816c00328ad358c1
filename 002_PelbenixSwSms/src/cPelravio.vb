' Talks to a label scale over a serial port: each exchange method builds a frame of STX, a
' two-character command code, payload and ETX, appends a checksum character and CR, writes it,
' then polls the port until a CR-terminated reply arrives or a 5000 ms timeout passes. The methods
' open the port on demand from the stored settings. They share Command, Instring, Response, the
' checksum strings and the port, so one exchange must finish before another starts. Replies are
' accepted only when their checksum character matches Checksum over the rest of the reply.
Imports System.IO.Ports
Partial Public Class cPelravio

    Private mId As Long
    ''' <summary>
    ''' Every Catch block below clears this flag; nothing shown here sets it True except the OK
    ''' property.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mScaleVersion As String
    ''' <summary>
    ''' Two characters placed right after the command code in the GetVersion and RequestScale
    ''' frames.
    ''' </summary>
    Private mScaleNumber As String = "01"
    Private mPortName As String = "COM1"
    Private mBaudRate As Integer = 9600
    Private mParity As System.IO.Ports.Parity = System.IO.Ports.Parity.None
    Private mDataBits As Integer = 8
    Private mStopBits As System.IO.Ports.StopBits = System.IO.Ports.StopBits.One

    ''' <summary>
    ''' New Long(32) allocates 33 elements, indexes 0 to 32; ClearDirectKeys uses only 1 to 32.
    ''' </summary>
    Private mDirectKeys() As Long = New Long(32) {}

    ''' <summary>
    ''' Opened lazily by the exchange methods using the m* settings above.
    ''' </summary>
    Private WithEvents Port As New System.IO.Ports.SerialPort
    Private WithEvents Writer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Private WithEvents Reader As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    ''' <summary>
    ''' TimeOne, TimeTwo and ElapsedTime hold millisecond tick counts used to time out a reply wait.
    ''' </summary>
    Private TimeOne As Integer
    Private TimeTwo As Integer
    Private ElapsedTime As Integer
    ''' <summary>
    ''' Maximum wait for a reply, in milliseconds, measured from the write.
    ''' </summary>
    Private ErrorTime As Integer = 5000

    ''' <summary>
    ''' Set to the exchange in progress and reset to None once a CR arrives; a timeout returns
    ''' without resetting them.
    ''' </summary>
    Private Receiving As DataType = DataType.None
    Private Writing As DataType = DataType.None

    Private Command As String = ""
    ''' <summary>
    ''' Collects reply characters across polling passes until a CR is seen, then is cleared.
    ''' </summary>
    Private Instring As String = ""
    Private Response As String = ""
    Private ResponseChecksum As String = ""
    Private CommandChecksum As String = ""
    ''' <summary>
    ''' Framing characters: STX opens a frame, NULL separates fields, ETX closes the checksummed
    ''' part and CR ends the frame.
    ''' </summary>
    Private STX As Char = ChrW(2)
    Private ETX As Char = ChrW(3)
    Private NULL As Char = ChrW(0)
    Private CR As Char = ChrW(13)
    ''' <summary>
    ''' 1-based position from InStr; 0 means no CR yet.
    ''' </summary>
    Private CRpos As Integer = 0

    ''' <summary>
    ''' Payload text of the last accepted RequestScale or WriteLogo reply; a rejected reply leaves
    ''' the previous text here.
    ''' </summary>
    Private mERR As String = ""

    Public Event VersionReceived As VersionReceivedEventHandler
    Public Event RequestScaleReceived As RequestScaleReceivedEventHandler
    Public Event CloseScaleReceived As CloseScaleReceivedEventHandler
    Public Event ArticleReceived As ArticleReceivedEventHandler
    Public Event Article10 As Article10EventHandler
    Public Event Barcodes As BarcodesEventHandler
    Public Event HeadingsLegends As HeadingsLegendsEventHandler
    Public Event HeadingTexts As HeadingTextsEventHandler
    Public Event LabelStatus As LabelStatusEventHandler

    ''' <summary>
    ''' The getter hands out the field's array itself, so a caller's writes change mDirectKeys; an
    ''' assigned array must convert to Long() at run time and reach index 32 for ClearDirectKeys.
    ''' </summary>
    Public Property DirectKeys() As Array
        Get
            DirectKeys = mDirectKeys
        End Get
        Set(ByVal value As Array)
            mDirectKeys = value
        End Set
    End Property
    Public Property PortName() As String
        Get
            PortName = mPortName
        End Get
        Set(ByVal value As String)
            mPortName = value
        End Set
    End Property
    Public Property BaudRate() As Integer
        Get
            BaudRate = mBaudRate
        End Get
        Set(ByVal value As Integer)
            mBaudRate = value
        End Set
    End Property
    Public Property Parity() As System.IO.Ports.Parity
        Get
            Parity = mParity
        End Get
        Set(ByVal value As System.IO.Ports.Parity)
            mParity = value
        End Set
    End Property
    Public Property DataBits() As Integer
        Get
            DataBits = mDataBits
        End Get
        Set(ByVal value As Integer)
            mDataBits = value
        End Set
    End Property
    Public Property StopBits() As System.IO.Ports.StopBits
        Get
            StopBits = mStopBits
        End Get
        Set(ByVal value As System.IO.Ports.StopBits)
            mStopBits = value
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
    ''' <summary>
    ''' Nothing until GetVersion accepts a reply with a matching checksum.
    ''' </summary>
    Public ReadOnly Property ScaleVersion() As String
        Get
            ScaleVersion = mScaleVersion
        End Get
    End Property
    Public Property ScaleNumber() As String
        Get
            ScaleNumber = mScaleNumber
        End Get
        Set(ByVal value As String)
            mScaleNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Zeroes indexes 1 to 32 and leaves index 0 alone; an array with fewer elements throws, which
    ''' the Catch turns into -1 with mOk cleared.
    ''' </summary>
    Public Function ClearDirectKeys() As Long
        Try
            mDirectKeys(1) = 0
            mDirectKeys(2) = 0
            mDirectKeys(3) = 0
            mDirectKeys(4) = 0
            mDirectKeys(5) = 0
            mDirectKeys(6) = 0
            mDirectKeys(7) = 0
            mDirectKeys(8) = 0
            mDirectKeys(9) = 0
            mDirectKeys(10) = 0
            mDirectKeys(11) = 0
            mDirectKeys(12) = 0
            mDirectKeys(13) = 0
            mDirectKeys(14) = 0
            mDirectKeys(15) = 0
            mDirectKeys(16) = 0
            mDirectKeys(17) = 0
            mDirectKeys(18) = 0
            mDirectKeys(19) = 0
            mDirectKeys(20) = 0
            mDirectKeys(21) = 0
            mDirectKeys(22) = 0
            mDirectKeys(23) = 0
            mDirectKeys(24) = 0
            mDirectKeys(25) = 0
            mDirectKeys(26) = 0
            mDirectKeys(27) = 0
            mDirectKeys(28) = 0
            mDirectKeys(29) = 0
            mDirectKeys(30) = 0
            mDirectKeys(31) = 0
            mDirectKeys(32) = 0

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "ClearDirectKeys", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function GetVersion() As Long
        Try
            'E = Legge la versione dell'etichettatrice e la sua matricola
            '[STX CHAR(45) CHAR * 2 CHAR(0) ETX CHR * 2 CR
            Command = STX & "45" & mScaleNumber & NULL & ETX
            ' The checksum covers the frame from STX through ETX; for scale number 01 that is
            ' seven characters: STX, '4', '5', '0', '1', NUL, ETX.
            CommandChecksum = Chr(Checksum(Command))
            Command = Command & CommandChecksum & CR


            Writing = DataType.ScaleVersion

            ' Settings are copied to Port only while it is closed, so changing the properties has
            ' no effect on a port that is already open.
            If Not Port.IsOpen Then
                Port.PortName = mPortName
                Port.BaudRate = mBaudRate
                Port.Parity = mParity
                Port.DataBits = mDataBits
                Port.StopBits = mStopBits

                ' A failed Open throws, and the Catch returns -1.
                Port.Open()
            End If

            If Port.IsOpen Then


                Receiving = DataType.ScaleVersion

                Port.Write(Command)
                ' The timeout counts from the moment the frame is written.
                TimeOne = My.Computer.Clock.TickCount

                Do
                    TimeTwo = My.Computer.Clock.TickCount
                    ElapsedTime = TimeTwo - TimeOne

                    ' Returning here leaves Writing, Receiving and any partial reply in Instring
                    ' unchanged.
                    If ElapsedTime > ErrorTime Then
                        Return -1
                    End If

                    ' Only what is already buffered is read, so the loop never blocks (Mono's
                    ' ReadExisting waits for data when none is buffered). A reply may arrive over
                    ' several passes, so it is accumulated in Instring.
                    If Port.BytesToRead > 0 Then Instring += Port.ReadExisting()

                    CRpos = InStr(Instring, CR)
                    If CRpos > 0 Then

                        Writing = DataType.None
                        Receiving = DataType.None
                        ' CRpos is 1-based, so CRpos - 2 is the zero-based index of the character
                        ' just before CR; with CR as the 16th character, CRpos = 16 and index 14
                        ' is read as the checksum.
                        ResponseChecksum = Instring.Substring(CRpos - 2, 1)

                        ' Dropping the last two characters keeps STX through ETX only when CR is
                        ' the final character received.
                        Response = Instring.Substring(0, Instring.Length - 2)
                        Instring = ""

                        ' On a match, a 14-character Response gives the 10 characters from index
                        ' 2, skipping STX and the command letter and leaving out NUL and ETX, as
                        ' RequestScale reads its answer. On a mismatch mScaleVersion keeps its
                        ' previous value and the method still returns 0.
                        If Asc(ResponseChecksum) = Checksum(Response) Then
                            'Accept the command 
                            'mScaleVer = CHAR * 10 MV = Versione 
                            mScaleVersion = Response.Substring(2, Response.Length - 4)
                        End If
                    Else
                        'no CR yet
                    End If

                    ' Lets the message loop run while waiting, so form timers and other UI
                    ' handlers can run mid-exchange and touch the shared fields.
                    System.Windows.Forms.Application.DoEvents()
                Loop Until CRpos > 0

                Return 0
            Else
                Return -1
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "GetVersion", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function RequestScale() As Long
        Try
            'D = Invia il prezzo corrente al P.O.S.
            '[STX CHAR(44) CHAR * 2 CHAR(0) ETX CHR * 2 CR

            Command = STX & "44" & mScaleNumber & NULL & ETX
            ' Same frame layout as GetVersion, with command code 44.
            CommandChecksum = Chr(Checksum(Command))
            Command = Command & CommandChecksum & CR


            Writing = DataType.RequestScale

            If Not Port.IsOpen Then
                Port.PortName = mPortName
                Port.BaudRate = mBaudRate
                Port.Parity = mParity
                Port.DataBits = mDataBits
                Port.StopBits = mStopBits

                Port.Open()
            End If

            If Port.IsOpen Then


                Receiving = DataType.RequestScale

                Port.Write(Command)
                TimeOne = My.Computer.Clock.TickCount

                Do
                    TimeTwo = My.Computer.Clock.TickCount
                    ElapsedTime = TimeTwo - TimeOne

                    If ElapsedTime > ErrorTime Then
                        Return -1
                    End If

                    If Port.BytesToRead > 0 Then Instring += Port.ReadExisting()

                    CRpos = InStr(Instring, CR)
                    If CRpos > 0 Then

                        Writing = DataType.None
                        Receiving = DataType.None
                        ResponseChecksum = Instring.Substring(CRpos - 2, 1)

                        Response = Instring.Substring(0, Instring.Length - 2)
                        Instring = ""

                        ' The payload is the Response without its first two and last two
                        ' characters, the same slice GetVersion takes.
                        If Asc(ResponseChecksum) = Checksum(Response) Then
                            'Accept the command 
                            mERR = Response.Substring(2, Response.Length - 4)
                        End If

                        ' Leaving here skips DoEvents for the pass in which the reply completed.
                        Exit Do
                    Else
                        'no CR yet
                    End If

                    System.Windows.Forms.Application.DoEvents()
                Loop Until CRpos > 0

                ' mERR is converted to Long on return; text that is not a number raises an
                ' exception, which the Catch turns into -1.
                Return mERR
            Else
                Return -1
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "RequestScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function WriteLogo() As Long
        Try
            'LOGO FROM dr_epos_command_logo.pdf
            'STX CHR (7f) CHAR * 4 CHAR(0) CHAR * 2 CHAR * 3 CHAR * 6 CHAR * 4 CHAR(0) CHAR(1) ETX CHR * 2 CR

            Command = STX & "7F" & "1980100" & "11" & NULL & "FFFFFFFFFFFFFFFFFFF" & NULL & ETX
            CommandChecksum = Chr(Checksum(Command))
            Command = Command & CommandChecksum & CR


            ' Writing records the logo transfer, while Receiving below is set to the same value as
            ' in RequestScale.
            Writing = DataType.Logo

            If Not Port.IsOpen Then
                Port.PortName = mPortName
                Port.BaudRate = mBaudRate
                Port.Parity = mParity
                Port.DataBits = mDataBits
                Port.StopBits = mStopBits

                Port.Open()
            End If

            If Port.IsOpen Then


                Receiving = DataType.RequestScale

                Port.Write(Command)
                TimeOne = My.Computer.Clock.TickCount

                Do
                    TimeTwo = My.Computer.Clock.TickCount
                    ElapsedTime = TimeTwo - TimeOne

                    If ElapsedTime > ErrorTime Then
                        Return -1
                    End If

                    If Port.BytesToRead > 0 Then Instring += Port.ReadExisting()

                    CRpos = InStr(Instring, CR)
                    If CRpos > 0 Then

                        Writing = DataType.None
                        Receiving = DataType.None
                        ResponseChecksum = Instring.Substring(CRpos - 2, 1)

                        Response = Instring.Substring(0, Instring.Length - 2)
                        Instring = ""

                        ' Accepting the reply follows RequestScale: the payload goes to mERR, and
                        ' a mismatch keeps the earlier value.
                        If Asc(ResponseChecksum) = Checksum(Response) Then
                            'Accept the command 
                            mERR = Response.Substring(2, Response.Length - 4)
                        End If
                    Else
                        'no CR yet
                    End If

                    System.Windows.Forms.Application.DoEvents()
                Loop Until CRpos > 0

                ' Converted to Long as in RequestScale, with the same -1 on text that is not
                ' numeric.
                Return mERR
            Else
                Return -1
            End If

        Catch ex As Exception
            mOk = False
            ' Errors are logged with this file and method name and a fixed pair of "0" codes
            ' before returning -1.
            iLog.SaveErrLog("cPelravio.vb", "WriteLogo", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

End Class
