' Stand-in device for the program's serial scales: one console program that plays both a Pelravio
' labeller and a Dallaza Argeo indicator (an EGT-AF05) on one serial line. It answers the frames
' that 002's own cPelravio and DallazaScale send, in their formats, keeps what they send, and
' answers reads from what it keeps. It is no copy of a real device: its commands are the ones that
' cPelravio (cPelravio.3.vb, "Commands and data layouts") and DallazaScale write.
'
' It runs on one end of a pseudo-terminal pair from socat; the scale's port name in the program
' (its serial settings) is the other end:
'     socat pty,raw,echo=0,link=/tmp/epcom/scale pty,raw,echo=0,link=/tmp/epcom/device &
'     mono SerialDevice.exe /tmp/epcom/device /tmp/epcom/held.txt [options]
' Options: silent (answers nothing), result=NN (Pelravio writes are answered NN instead of 00),
' badchecksum (Pelravio answers carry a wrong checksum), wrongslot (Dallaza acknowledges the
' next slot), firmware=NAME (Dallaza answers VER with this name instead of EGT-AF05).
'
' What it holds is written to the held file after every frame and before its answer, one
' "key=value" a line: Pelravio "P<command>" (the last data of the command), "P41 <code>" (an
' article), "P4C <label><type><field>" (a label field); Dallaza "D<db>,<slot>" (a record; the payload
' NULL erases it). Every frame received, and the answer, is added to the held file's name + ".log".
'
' Pelravio: a frame is STX, command (2 characters), scale number (2), data, NUL, ETX, checksum, CR;
' the checksum is 64 Or ((the Xor of every character from STX to ETX Xor (their count + 2)) And 63).
' The answer is STX, the command's letter, its data ("00" = done, "01" = the frame's checksum was
' wrong), NUL, ETX, checksum, CR. "45" is answered with the version, "52" (read an article,
' data = code) with the record of the first article from that code on, or the code alone when
' there is none.
' Dallaza: a line ends in CR LF. "VER" is answered "VER,1.00,EGT-AF05". "WREC,<db>,<slot>,<payload>,
' <check>" is kept when <check> is the sum of the payload's bytes Mod 256 in two hex digits, and
' acknowledged "WREC,<db>,<slot>"; a wrong check is answered "ERR,<db>,<slot>" and not kept.
Imports System.IO
Imports System.Text

Module SerialDevice

    Private ReadOnly Held As New SortedDictionary(Of String, String)(StringComparer.Ordinal)
    Private HeldFile As String
    Private Silent As Boolean
    Private Result As String = "00"
    Private BadChecksum As Boolean
    Private WrongSlot As Boolean
    Private Firmware As String = "EGT-AF05"
    Private ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
    Private ReadOnly Indicator As Encoding = Encoding.GetEncoding(1250)

    Private Const STX As Byte = 2
    Private Const ETX As Byte = 3
    Private Const CR As Byte = 13
    Private Const LF As Byte = 10

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SerialDevice <port> <held file> [silent] [result=NN] [badchecksum] [wrongslot] [firmware=NAME]")
            Return 1
        End If
        HeldFile = args(1)
        For Each Arg As String In args.Skip(2)
            If Arg = "silent" Then Silent = True
            If Arg = "badchecksum" Then BadChecksum = True
            If Arg = "wrongslot" Then WrongSlot = True
            If Arg.StartsWith("result=") Then Result = Arg.Substring(7)
            If Arg.StartsWith("firmware=") Then Firmware = Arg.Substring(9)
        Next
        File.WriteAllText(HeldFile & ".log", "")
        WriteHeld()

        ' One stream a direction: a stream's buffer would lose what it has read ahead at a write.
        Using Port As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
              Output As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim Frame As New List(Of Byte)
            Do
                Dim Value As Integer = Port.ReadByte()
                If Value < 0 Then Return 0
                ' A Pelravio frame begins with STX and ends with CR; a Dallaza line ends with CR LF.
                If Frame.Count = 0 AndAlso Value = LF Then Continue Do
                Frame.Add(CByte(Value))
                Dim Answer As Byte() = Nothing
                If Frame(0) = STX AndAlso Value = CR Then
                    Answer = Pelravio(Frame.ToArray())
                ElseIf Frame(0) <> STX AndAlso Value = CR Then
                    Answer = Dallaza(Frame.Take(Frame.Count - 1).ToArray())
                Else
                    Continue Do
                End If
                Frame.Clear()
                WriteHeld()
                Log(If(Silent, "   (silent)", "-> " & Shown(Answer)))
                If Not Silent Then
                    Output.Write(Answer, 0, Answer.Length)
                    Output.Flush()
                End If
            Loop
        End Using
    End Function

#Region " Pelravio "
    Private Function Checksum(ByVal Bytes As IEnumerable(Of Byte)) As Byte
        Dim Sum As Integer = 0
        For Each b As Byte In Bytes
            Sum = Sum Xor b
        Next
        Return CByte(64 Or ((Sum Xor (Bytes.Count() + 2)) And 63))
    End Function

    Private Function PelravioAnswer(ByVal Letter As Char, ByVal Data As String) As Byte()
        Dim Body As New List(Of Byte) From {STX}
        Body.AddRange(Ansi.GetBytes(Letter & Data))
        Body.Add(0)
        Body.Add(ETX)
        Dim Check As Byte = Checksum(Body)
        Body.Add(If(BadChecksum, CByte(Check Xor 1), Check))
        Body.Add(CR)
        Return Body.ToArray()
    End Function

    Private Function Pelravio(ByVal Frame As Byte()) As Byte()
        Log("<- " & Shown(Frame))
        ' STX, command (2), scale number (2), data, NUL, ETX | checksum, CR
        Dim Body As Byte() = Frame.Take(Frame.Length - 2).ToArray()
        Dim Text As String = Ansi.GetString(Body)
        Dim Command As String = Text.Substring(1, 2)
        Dim Letter As Char = ChrW(Convert.ToInt32(Command, 16))
        If Body.Length < 7 OrElse Body(Body.Length - 1) <> ETX OrElse Frame(Frame.Length - 2) <> Checksum(Body) Then
            Return PelravioAnswer(Letter, "01")
        End If
        Dim Data As String = Text.Substring(5, Text.Length - 7)

        Select Case Command
            Case "45"
                Return PelravioAnswer(Letter, "PELRAVIO01")
            Case "52"
                ' The first article whose code is the asked one or the next above it.
                Dim Found As String = Held.Keys.FirstOrDefault(Function(k) k.StartsWith("P41 ") AndAlso String.CompareOrdinal(k.Substring(4), Data) >= 0)
                Return PelravioAnswer(Letter, If(Found Is Nothing, Data, Held(Found)))
            Case "41"
                Held("P41 " & Data.Substring(0, 6)) = Data
            Case "4C"
                Held("P4C " & Data.Substring(0, 5)) = Data
            Case "44", "43"
            Case Else
                Held("P" & Command) = Data
        End Select
        Return PelravioAnswer(Letter, Result)
    End Function
#End Region

#Region " Dallaza "
    Private Function Dallaza(ByVal Line As Byte()) As Byte()
        Dim Text As String = Indicator.GetString(Line)
        Log("<- " & Text)
        If Text = "VER" Then Return Indicator.GetBytes("VER,1.00," & Firmware & vbCrLf)

        ' WREC,<db>,<slot>,<payload>,<check>: the payload may hold commas of its own.
        Dim Fields() As String = Text.Split(","c)
        If Fields.Length < 5 OrElse Fields(0) <> "WREC" Then Return Indicator.GetBytes("ERR" & vbCrLf)
        Dim Slot As String = Fields(2)
        Dim Start As Integer = Fields(0).Length + Fields(1).Length + Fields(2).Length + 3
        Dim Finish As Integer = Text.LastIndexOf(","c)
        Dim Sum As Integer = 0
        For i As Integer = Start To Finish - 1
            Sum += Line(i)
        Next
        If (Sum Mod 256).ToString("X2") <> Text.Substring(Finish + 1) Then
            Return Indicator.GetBytes("ERR," & Fields(1) & "," & Slot & vbCrLf)
        End If

        Dim Payload As String = Text.Substring(Start, Finish - Start)
        If Payload = "NULL" Then
            Held.Remove("D" & Fields(1) & "," & Slot)
        Else
            Held("D" & Fields(1) & "," & Slot) = Payload
        End If
        If WrongSlot Then Slot = (CInt(Slot) + 1).ToString("0000")
        Return Indicator.GetBytes("WREC," & Fields(1) & "," & Slot & vbCrLf)
    End Function
#End Region

    Private Sub WriteHeld()
        File.WriteAllLines(HeldFile, Held.Select(Function(p) p.Key & "=" & p.Value))
    End Sub

    Private Sub Log(ByVal Line As String)
        File.AppendAllText(HeldFile & ".log", Line & vbLf)
    End Sub

    ''' <summary>
    ''' A frame as text, its control characters as &lt;STX&gt;, &lt;NUL&gt;...
    ''' </summary>
    Private Function Shown(ByVal Bytes As Byte()) As String
        Dim Names() As String = {"<NUL>", "", "<STX>", "<ETX>"}
        Dim Text As New StringBuilder
        For Each c As Char In Ansi.GetString(Bytes)
            If c = ChrW(0) OrElse c = ChrW(2) OrElse c = ChrW(3) Then
                Text.Append(Names(AscW(c)))
            ElseIf c = vbCr OrElse c = vbLf Then
            Else
                Text.Append(c)
            End If
        Next
        Return Text.ToString()
    End Function

End Module
