Partial Public Class cPelravio

#Region " Commands and data layouts "
    ' Every frame is STX, command (2 characters), scale number (2 digits), data, NUL, ETX,
    ' checksum, CR, as in GetVersion and RequestScale (a frame without data is theirs exactly).
    ' The scale answers STX, command letter, result digits, NUL, ETX, checksum, CR; "00" = done.
    ' In the data, numbers stand right-aligned with leading zeros and texts left-aligned with
    ' trailing spaces, each cut to its width; dates are ddMMyy and times HHmmss.
    '
    ' Code Letter Method             Data (width)
    ' "44"  D     RequestScale       none
    ' "45"  E     GetVersion         none
    ' "7F"        WriteLogo          fixed logo data
    ' "43"  C     CloseScale         none; the port is closed afterwards
    ' "4F"  O     SetDateTime        date ddMMyy (6), time HHmmss (6)
    ' "50"  P     SetPackagingDate   date ddMMyy (6)
    ' "41"  A     WriteArticle       code (6), PLU (4), label (2), tare number (3), family (4),
    '                                name (25), price (7), shelf days (3), tare (5), best before
    '                                days (3), VAT (1), W or U (1), label (3), EAN13 (12): the
    '                                record that cScale.QueryItem reads; then texts 1 to 10 (25 each)
    ' "52"  R     ReadArticle        code (6); answered with the "41" record of that code or of
    '                                the next one the scale holds, or with the code alone when
    '                                there is none
    ' "42"  B     WriteBarcodes      formats Pelravio1, Pelravio2, Pelravio3 (12 each)
    ' "48"  H     WriteHeading       headings 1 to 5 (25) each with its font (2), then legends
    '                                1 to 5 (25) each with its font (2)
    ' "49"  I     WriteLabelHeading  headings 1 to 5 (25 each), the heading lines of the labels
    ' "4C"  L     WriteLabel         one frame a field: label number (2), label type V or T (1),
    '                                field number (2), field. Field 00 is the label height (3);
    '                                V: 01-10 PLU descriptions, 11 weight, 12 tare, 13 price,
    '                                14 total, 15 euro, 16 barcode, 17 packaging date, 18 expiry,
    '                                19 best before, 20 batch, 21-30 free texts, 31-35 print texts
    '                                (8 each: the positions the label holds), 36-45 texts 1 to 10
    '                                (25 each); T: 01-30 the same positions of the total label
    ' "54"  T     WriteTares         tares 1 to 10 (4 each)
    ' "56"  V     WriteVats          rates 1 to 5 (4 each, hundredths of a percent)
    Private Const CmdCloseScale As String = "43"
    Private Const CmdDateTime As String = "4F"
    Private Const CmdPackingDate As String = "50"
    Private Const CmdArticle As String = "41"
    Private Const CmdReadArticle As String = "52"
    Private Const CmdBarcodes As String = "42"
    Private Const CmdHeadingsLegends As String = "48"
    Private Const CmdHeadingTexts As String = "49"
    Private Const CmdLabel As String = "4C"
    Private Const CmdTares As String = "54"
    Private Const CmdVATs As String = "56"

    ''' <summary>
    ''' A number or a numeric code right-aligned in Width characters with leading zeros; a longer
    ''' one keeps its last Width characters.
    ''' </summary>
    Private Function NumField(ByVal Value As String, ByVal Width As Integer) As String
        Dim Field As String = Trim(Value).PadLeft(Width, "0"c)
        Return Field.Substring(Field.Length - Width)
    End Function

    ''' <summary>
    ''' A text left-aligned in Width characters, filled with spaces or cut.
    ''' </summary>
    Private Function TextField(ByVal Value As String, ByVal Width As Integer) As String
        Return If(Value, "").PadRight(Width).Substring(0, Width)
    End Function
#End Region

#Region " Sending "
    ''' <summary>
    ''' Sends one frame and reads the answer as RequestScale does. Returns the answer's number
    ''' (0 = done), -1 when the port does not open or no answer comes within ErrorTime, and 1001
    ''' (ErrorDescription: checksum error) when the answer's checksum is wrong. A non-numeric
    ''' answer throws, for the calling method to log; a read (ArticleBasicRead) returns 0 and its
    ''' answer in Answer.
    ''' </summary>
    Private Function SendFrame(ByVal Code As String, ByVal Data As String, ByVal Kind As DataType, Optional ByRef Answer As String = Nothing) As Long
        Command = STX & Code & mScaleNumber & Data & NULL & ETX
        CommandChecksum = Chr(Checksum(Command))
        Command = Command & CommandChecksum & CR

        Writing = Kind

        If Not Port.IsOpen Then
            Port.PortName = mPortName
            Port.BaudRate = mBaudRate
            Port.Parity = mParity
            Port.DataBits = mDataBits
            Port.StopBits = mStopBits

            Port.Open()
        End If

        If Not Port.IsOpen Then Return -1

        Receiving = Kind
        Instring = ""

        ' The bytes go out in the ANSI code page that Asc, and so Checksum, reads each character in.
        Dim Bytes() As Byte = System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage).GetBytes(Command)
        Port.Write(Bytes, 0, Bytes.Length)
        TimeOne = My.Computer.Clock.TickCount

        Do
            TimeTwo = My.Computer.Clock.TickCount
            ElapsedTime = TimeTwo - TimeOne
            If ElapsedTime > ErrorTime Then Return -1

            If Port.BytesToRead > 0 Then Instring += Port.ReadExisting()
            CRpos = InStr(Instring, CR)
            If CRpos > 0 Then Exit Do

            System.Windows.Forms.Application.DoEvents()
        Loop

        Writing = DataType.None
        Receiving = DataType.None
        ResponseChecksum = Instring.Substring(CRpos - 2, 1)
        Response = Instring.Substring(0, CRpos - 2)
        Instring = ""

        If Asc(ResponseChecksum) <> Checksum(Response) Then Return 1001

        mERR = Response.Substring(2, Response.Length - 4)
        If Kind = DataType.ArticleBasicRead Then
            Answer = mERR
            Return 0
        End If
        Return CLng(mERR)
    End Function
#End Region

#Region " Commands "
    ''' <summary>
    ''' Ends the session that RequestScale opened and closes the port, so that the next job opens
    ''' it with its own scale's settings.
    ''' </summary>
    Public Function CloseScale() As Long
        Try
            Return SendFrame(CmdCloseScale, "", DataType.CloseScale)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "CloseScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If Port.IsOpen Then Port.Close()
        End Try
    End Function

    Public Function SetDateTime(ByVal ScaleDate As Date, ByVal ScaleTime As Date) As Long
        Try
            Return SendFrame(CmdDateTime, ScaleDate.ToString("ddMMyy", System.Globalization.CultureInfo.InvariantCulture) &
                             ScaleTime.ToString("HHmmss", System.Globalization.CultureInfo.InvariantCulture), DataType.DateTime)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "SetDateTime", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function SetPackagingDate(ByVal PackagingDate As Date) As Long
        Try
            Return SendFrame(CmdPackingDate, PackagingDate.ToString("ddMMyy", System.Globalization.CultureInfo.InvariantCulture), DataType.PackingDate)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "SetPackagingDate", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function WriteArticle(ByVal Article As cArticle) As Long
        Try
            Dim Data As String
            With Article
                Data = NumField(.Code, 6) & NumField(.PluNumber, 4) & NumField(.Label.Number, 2) &
                       NumField(.TareNumber, 3) & NumField(.Family.Number, 4) & TextField(.Name, 25) &
                       NumField(CLng(.Price), 7) & NumField(.Shelf, 3) & NumField(CLng(.Tare), 5) &
                       NumField(.BestBefore, 3) & NumField(.VAT, 1) & If(.Weighed, "W", "U") &
                       NumField(.Label.Number, 3) & TextField(.EAN13, 12)
                For i As Integer = 1 To 10
                    Data &= TextField(.Texts(i), 25)
                Next
            End With
            Return SendFrame(CmdArticle, Data, DataType.ArticleBasicWrite)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The article with the code, or the next one the scale holds, as the record WriteArticle
    ''' writes, filled with blanks to the length of the record that cScale.QueryItem reads (texts
    ''' 11 to 20 blank); the code alone (6 characters) when the scale holds none from that code on,
    ''' and "" when it does not answer.
    ''' </summary>
    Public Function ReadArticle(ByVal Code As Long) As String
        Try
            Dim Answer As String = ""
            If SendFrame(CmdReadArticle, NumField(Code, 6), DataType.ArticleBasicRead, Answer) <> 0 Then Return ""
            If Answer.Length > 6 Then Answer = Answer.PadRight(79 + 20 * 25)
            Return Answer
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "ReadArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return ""
        End Try
    End Function

    Public Function WriteBarcodes(ByVal Barcodes As cBarcodes) As Long
        Try
            Return SendFrame(CmdBarcodes, TextField(Barcodes.Pelravio1, 12) & TextField(Barcodes.Pelravio2, 12) &
                             TextField(Barcodes.Pelravio3, 12), DataType.Barcodes)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteBarcodes", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function WriteHeading(ByVal HeadingsLegends As cHeadingLegend) As Long
        Try
            Dim Data As String = ""
            For i As Integer = 1 To 5
                Data &= TextField(HeadingsLegends.Headings(i), 25) & NumField(HeadingsLegends.HeadingFonts(i), 2)
            Next
            For i As Integer = 1 To 5
                Data &= TextField(HeadingsLegends.Legends(i), 25) & NumField(HeadingsLegends.LegendFonts(i), 2)
            Next
            Return SendFrame(CmdHeadingsLegends, Data, DataType.HeadingsLegend)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteHeading", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function WriteLabelHeading(ByVal HeadingsLegends As cHeadingLegend) As Long
        Try
            Dim Data As String = ""
            For i As Integer = 1 To 5
                Data &= TextField(HeadingsLegends.Headings(i), 25)
            Next
            Return SendFrame(CmdHeadingTexts, Data, DataType.HeadingTexts)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteLabelHeading", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Sends the label one field a frame, raising LabelStatus from 0 to 70 as the fields go, and
    ''' stops at the first answer that is not 0. LabelType "T" sends the total label's set.
    ''' </summary>
    Public Function WriteLabel(ByVal Label As cLabel, ByVal LabelType As String) As Long
        Try
            Dim Fields As New List(Of String)
            Dim Result As Long
            With Label
                If LabelType = "T" Then
                    Fields.Add(NumField(.TLabelHeight, 3))
                    For Each Position As String In New String() {
                        .TPluDescription1, .TPluDescription2, .TPluDescription3, .TPluDescription4, .TPluDescription5,
                        .TPluDescription6, .TPluDescription7, .TPluDescription8, .TPluDescription9, .TPluDescription10,
                        .TWeight, .TTare, .TPriceOperations, .TAmountTotal, .TEuro, .TBarcode, .TPackagingDate,
                        .TExpiry, .TBestBefore, .TBatchNumber,
                        .TFreeText1, .TFreeText2, .TFreeText3, .TFreeText4, .TFreeText5,
                        .TFreeText6, .TFreeText7, .TFreeText8, .TFreeText9, .TFreeText10}
                        Fields.Add(NumField(Position, 8))
                    Next
                Else
                    Fields.Add(NumField(.LabelHeight, 3))
                    For Each Position As String In New String() {
                        .PluDescription1, .PluDescription2, .PluDescription3, .PluDescription4, .PluDescription5,
                        .PluDescription6, .PluDescription7, .PluDescription8, .PluDescription9, .PluDescription10,
                        .Weight, .Tare, .PriceOperations, .AmountTotal, .Euro, .Barcode, .PackagingDate,
                        .Expiry, .BestBefore, .BatchNumber,
                        .FreeText1, .FreeText2, .FreeText3, .FreeText4, .FreeText5,
                        .FreeText6, .FreeText7, .FreeText8, .FreeText9, .FreeText10,
                        .PrintText1, .PrintText2, .PrintText3, .PrintText4, .PrintText5}
                        Fields.Add(NumField(Position, 8))
                    Next
                    For Each Text As String In New String() {.Text1, .Text2, .Text3, .Text4, .Text5, .Text6, .Text7, .Text8, .Text9, .Text10}
                        Fields.Add(TextField(Text, 25))
                    Next
                End If
            End With

            For i As Integer = 0 To Fields.Count - 1
                Result = SendFrame(CmdLabel, NumField(Label.Number, 2) & TextField(LabelType, 1) & NumField(i, 2) & Fields(i), DataType.Label)
                If Result <> 0 Then Return Result
                RaiseEvent LabelStatus((70 * (i + 1)) \ Fields.Count)
            Next
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteLabel", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function WriteTares(ByVal Tares As cTare) As Long
        Try
            Dim Data As String = ""
            For i As Integer = 1 To 10
                Data &= NumField(Tares(i), 4)
            Next
            Return SendFrame(CmdTares, Data, DataType.Tare)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteTares", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function WriteVats(ByVal VATs As cVAT) As Long
        Try
            Dim Data As String = ""
            For i As Integer = 1 To 5
                Data &= NumField(VATs(i), 4)
            Next
            Return SendFrame(CmdVATs, Data, DataType.VAT)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPelravio.vb", "WriteVats", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
#End Region

End Class
