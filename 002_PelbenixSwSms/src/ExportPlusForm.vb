' Exports the selected scale's PLU records as a semicolon-separated CSV, and optionally an import
' XML template that describes its columns. The destination is either a local folder or an FTP URL.
' On load, Initialize fills the destination and the credentials from EpCom.Settings.
' ExportPluTable_Extended then builds a header and one row per article from the checked boxes, and
' chooses FTP upload or a local write by the text's prefix. It saves the settings afterwards.
' FolderPath, FileNameOnly and ExportPath are shared between the export and SelectSaveLocation,
' and the FTP helpers validate the URL and test the connection on request.
Imports System.IO
Imports System.Net

Public Class ExportPlusForm

    ''' <summary>
    ''' Only the Id property reads or writes this field.
    ''' </summary>
    Private mId As Long
    ''' <summary>
    ''' Each Catch in Initialize, PerformLocalization and ExportPluTable_Extended sets this to
    ''' False; within this class only the OK setter can set it to True.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"      'PUBLISH VERSION
    ''' <summary>
    ''' Holds the destination folder or FTP URL. The export sets it from txtUrlPath before
    ''' UploadCsvToFtp builds its URL from it, and SelectSaveLocation sets it from a dialog.
    ''' </summary>
    Dim FolderPath As String = ""
    ''' <summary>
    ''' Base file name. The export prefixes it with "epcom_plu_", so the default produces
    ''' "epcom_plu_export.csv", which matches the template's "epcom_plu_*.csv" pattern.
    ''' </summary>
    Dim FileNameOnly As String = "export.csv"
    ''' <summary>
    ''' Full path of the local CSV. The export rebuilds it from FolderPath each time it runs.
    ''' </summary>
    Dim ExportPath As String = ""
    Dim Import_Xml_FilePath As String = ""


    ''' <summary>
    ''' Written verbatim whatever columns are checked. It declares ";" as separator, CR_LF line ends
    ''' and data_row 2, which skips the header line. Field 1 maps 0/1 to insert/delete and field 8
    ''' maps W/U to 1/0, matching the values the rows write. Field indexes 1 to 17 follow the fixed
    ''' column order of the export.
    ''' </summary>
    Dim import_xml_epcom As String = "<?xml version=""1.0"" encoding=""UTF-8"" ?>
    <template>
    <source file = ""epcom_plu_*.csv"" format=""csv"" new_line=""CR_LF"" separator="";"" enclosed=""&quot;"" data_row=""2"" index_action=""1"" index_key=""3"">
		<field index=""1"" >
			<relation argument=""0"" value=""insert"" />
			<relation argument=""1"" value=""delete"" />
		</field>
		<field index=""2"" column=""PLU""            type=""numeric""		description=""PLU code""			/>
		<field index=""3"" column=""Code"" type=""numeric"" description=""PLU number"" />
		<field index=""4"" column=""Name,ShortName"" type=""text"" description = ""Description"" />
		<field index=""5"" column=""Price"" type=""numeric"" description = ""Unit Price"" />
		<field index=""6"" column=""EAN13"" 		type=""text"" 		description=""Scaner selecion EAN13""	/>
		<field index=""7"" column=""Family"" type=""numeric"" description=""Group Number"" />		
		<field index=""8"" column=""SaleForm"" type=""numeric"" description = ""Weighed / non weighed"">
			<relation argument=""W"" value=""1"" />
			<relation argument=""U"" value=""0"" />
		</field>	
		<field index=""9"" column=""Expiring"" 	type=""numeric"" 		description=""Expiring days""			/>
		<field index=""10"" column=""BestBefore"" 	type=""numeric"" 		description=""Best before days""		/>
		<field index=""11"" column=""Tare"" 		type=""numeric"" 		description=""Item tare""				/>
		<field index=""12"" column=""Text1"" 		type=""text""     mark_lf=""^"" 	description=""Description line 1"" 	/>
		<field index=""13"" column=""Text2"" 		type=""text""     mark_lf=""^"" 	description=""Description line 2"" 	/>
		<field index=""14"" column=""Text3"" 		type=""text""     mark_lf=""^"" 	description=""Description line 3"" 	/>
		<field index=""15"" column=""Text4"" 		type=""text""     mark_lf=""^"" 	description=""Description line 4"" 	/>
		<field index=""16"" column=""Text5"" 		type=""text""     mark_lf=""^"" 	description=""Description line 5"" 	/>
		<field index=""17"" column=""Text"" 		type=""text""     mark_lf=""^"" 	description=""Long text description"" />	
	</source>	
</template>"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Plain accessor over mId with no side effects.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Private Function Initialize() As Long
        Try
            PerformLocalization()

            'nastaviť na default hodnoty
            If Trim(EpCom.Settings.ExportPath).Length = 0 Then
                txtUrlPath.Text = "ftp://" & NormalizeIpAddress(EpCom.SelectedScale.IpAdress) & "/scale/update"
            Else
                txtUrlPath.Text = EpCom.Settings.ExportPath
            End If
            If Trim(EpCom.Settings.ExportUser).Length = 0 Then
                txtExportUser.Text = EpCom.Settings.DefaultExportUser
            Else
                txtExportUser.Text = EpCom.Settings.ExportUser
            End If
            If Trim(EpCom.Settings.ExportPassword).Length = 0 Then
                txtExportPassword.Text = EpCom.Settings.DefaultExportPassword
            Else
                txtExportPassword.Text = EpCom.Settings.ExportPassword
            End If

            Return 0
        Catch ex As Exception
            Dim er As Exception = ex
            mOk = False
            iLog.SaveErrLog("ExportPlusForm.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", er.Source, er.Message, Nothing)
            er = Nothing
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Called first by Initialize. It returns 0, or -1 after logging if its body throws.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try

            Return 0
        Catch ex As Exception
            Dim er As Exception = ex
            mOk = False
            iLog.SaveErrLog("ExportPlusForm.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", er.Source, er.Message, Nothing)
            er = Nothing
            Return -1
        Finally

        End Try
    End Function

    Private Function NormalizeIpAddress(ipAddress As String) As String
        If String.IsNullOrWhiteSpace(ipAddress) Then
            Return String.Empty
        End If

        Dim parts = ipAddress.Split("."c)

        ' IPv4 má presne 4 časti
        If parts.Length <> 4 Then
            Return ipAddress
        End If

        ' Zoskupíme normalizované časti
        Dim normalizedParts As New List(Of String)

        For Each part As String In parts
            Dim value As Integer

            ' Ak časť nie je číslo -> vráti pôvodnú hodnotu
            If Not Integer.TryParse(part, value) Then
                Return ipAddress
            End If

            ' IPv4 rozsah je 0–255
            If value < 0 OrElse value > 255 Then
                Return ipAddress
            End If

            normalizedParts.Add(value.ToString())
        Next

        ' Spojíme nazad do formátu X.X.X.X
        Return String.Join(".", normalizedParts)
    End Function

    ' Pomocná funkcia na test spojenia s FTP serverom
    Private Function TestFtpConnection(ftpUrl As String, userName As String, password As String) As Boolean
        ' A listing (NLST) of ftpUrl counts as success as soon as any response arrives.
        ' GetResponse throws a WebException for an FTP error reply, and that, like any other
        ' exception, gives False.
        Try
            ' Vytvor objekt FtpWebRequest
            Dim request As FtpWebRequest = CType(WebRequest.Create(ftpUrl), FtpWebRequest)

            ' Nastav metódu na výpis obsahu ("NLST")
            request.Method = "NLST"

            ' Nastav prihlasovacie meno a heslo
            request.Credentials = New NetworkCredential(userName, password)

            ' Použiť pasívny režim
            request.UsePassive = True
            request.UseBinary = True
            ' KeepAlive False closes the control connection once this single request finishes.
            request.KeepAlive = False

            ' Pošli request a získaj response
            Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                ' Spojenie sa podarilo
                Return True
            End Using
        Catch ex As Exception
            ' Ak sa vyskytne akákoľvek chyba, spojenie neprebehlo úspešne
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stricter than IsValidFtpUrl: it also requires a host and a path below the root, and it does
    ''' not trim the input. Nothing in this class calls it.
    ''' </summary>
    Private Function IsValidFtpUrlStrict(url As String) As Boolean
        Dim uriResult As Uri = Nothing

        ' Skontrolujeme, či je URI správny FTP URL
        If Not Uri.TryCreate(url, UriKind.Absolute, uriResult) Then
            Return False
        End If
        If uriResult.Scheme.ToLower() <> "ftp" Then
            Return False
        End If

        ' Invalid: "ftp://" -> host je prázdny
        If String.IsNullOrWhiteSpace(uriResult.Host) Then
            Return False
        End If

        ' Invalid: "ftp://192.168.0.210" -> chýba cesta, Uri.AbsolutePath = "/"
        If uriResult.AbsolutePath = "/" Then
            Return False
        End If

        ' Valid: "ftp://192.168.0.210/A/B/C"
        ' Valid: "ftp://192.168.0.210/path"
        Return True
    End Function


    'Overenie formátu URL. Skontrolujeme, či zadaná URL je absolútna a používa protokol ftp.
    Private Function IsValidFtpUrl(url As String) As Boolean
        If String.IsNullOrWhiteSpace(url) Then Return False

        Dim uriResult As Uri = Nothing
        If Not Uri.TryCreate(url.Trim(), UriKind.Absolute, uriResult) Then Return False

        ' Skontrolujeme, či je to FTP protokol.
        Return uriResult.Scheme.ToLower() = "ftp"
    End Function

    'Nahratie textu ako súboru na FTP server.
    Private Function UploadCsvToFtp(csvText As String, FileName As String) As Boolean
        Dim ftpUrl = FolderPath & "/" & FileName
        Dim userName As String = txtExportUser.Text
        Dim password As String = txtExportPassword.Text

        ' 1. Kódovanie na bajty (UTF8)
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(csvText)

        ' 2. Priprav request
        Dim request As FtpWebRequest = CType(WebRequest.Create(ftpUrl), FtpWebRequest)
        request.Method = "STOR"
        request.Credentials = New NetworkCredential(userName, password)
        request.UseBinary = True
        request.UsePassive = True
        request.KeepAlive = False
        ' Uses the byte count, not the string length, so multi-byte UTF-8 characters are counted
        ' correctly. Encoding.UTF8.GetBytes adds no BOM.
        request.ContentLength = bytes.Length
        ' Both limits are in milliseconds. A stalled connect or transfer raises a WebException
        ' that the first Catch reports.
        request.Timeout = 5000
        request.ReadWriteTimeout = 5000

        Try
            ' 3. Zapíš dáta a ošetri výnimky
            Using requestStream As System.IO.Stream = request.GetRequestStream()
                requestStream.Write(bytes, 0, bytes.Length)
            End Using

            ' 4. Over FTP odpoveď
            Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                ' Status 226 means the data connection closed after a complete transfer. Any other
                ' status is only shown and the function still returns True; only exceptions
                ' produce False.
                If response.StatusCode = FtpStatusCode.ClosingData Then
                    ' Success (kód 226)
                    MsgBox("File saved successfully to FTP.", MsgBoxStyle.Information, "FTP")
                Else
                    ' Nečakaný kód
                    MsgBox("Unexpected FTP response:" & Environment.NewLine & response.StatusDescription, MsgBoxStyle.Exclamation, "FTP")
                End If
            End Using

        Catch ex As System.Net.WebException
            MsgBox("FTP upload failed or timed out:" & Environment.NewLine & ex.Message, MsgBoxStyle.Critical, "FTP")
            Return False
        Catch ex As Exception
            MsgBox("FTP error:" & Environment.NewLine & ex.Message, MsgBoxStyle.Critical, "FTP")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 if the write or upload throws, or if anything earlier fails.
    ''' Data is gathered into s first, the CSV text is built in memory, then it is either uploaded
    ''' or written, and finally the settings are saved.
    ''' </summary>
    Private Function ExportPluTable_Extended() As Long
        Try
            Dim ErrorDuringExport As Boolean = False
            ' The wait cursor is reset on each exit path: after the FTP upload, after the local
            ' write, and in both Catches.
            Me.Cursor = Cursors.WaitCursor
            ' Naplnenie struktúr
            Dim s As New cScale
            ' The loop below iterates s.Articles after GetScale and GetAllScalesPLUs have run on
            ' this Id.
            s.Id = EpCom.SelectedScale.Id
            DataStore.GetScale(s)

            ' Select all PLUs, which we want to export
            If rbExportAll.Checked Then
                ' rbExportAll picks PluToSend.All; otherwise PluToSend.Selected is used.
                DataStore.GetAllScalesPLUs(s, cApplication.PluToSend.All)
            Else
                DataStore.GetAllScalesPLUs(s, cApplication.PluToSend.Selected)
            End If

            ' Create a list of checkboxes for texts
            Dim ChkTextsList As New List(Of CheckBox)
            ' List position i-1 holds chkTexts_i, so both 1-to-40 loops pair box i with header
            ' Text_i and with Texts(i).
            ChkTextsList.Add(chkTexts_01)
            ChkTextsList.Add(chkTexts_02)
            ChkTextsList.Add(chkTexts_03)
            ChkTextsList.Add(chkTexts_04)
            ChkTextsList.Add(chkTexts_05)
            ChkTextsList.Add(chkTexts_06)
            ChkTextsList.Add(chkTexts_07)
            ChkTextsList.Add(chkTexts_08)
            ChkTextsList.Add(chkTexts_09)
            ChkTextsList.Add(chkTexts_10)
            ChkTextsList.Add(chkTexts_11)
            ChkTextsList.Add(chkTexts_12)
            ChkTextsList.Add(chkTexts_13)
            ChkTextsList.Add(chkTexts_14)
            ChkTextsList.Add(chkTexts_15)
            ChkTextsList.Add(chkTexts_16)
            ChkTextsList.Add(chkTexts_17)
            ChkTextsList.Add(chkTexts_18)
            ChkTextsList.Add(chkTexts_19)
            ChkTextsList.Add(chkTexts_20)
            ChkTextsList.Add(chkTexts_21)
            ChkTextsList.Add(chkTexts_22)
            ChkTextsList.Add(chkTexts_23)
            ChkTextsList.Add(chkTexts_24)
            ChkTextsList.Add(chkTexts_25)
            ChkTextsList.Add(chkTexts_26)
            ChkTextsList.Add(chkTexts_27)
            ChkTextsList.Add(chkTexts_28)
            ChkTextsList.Add(chkTexts_29)
            ChkTextsList.Add(chkTexts_30)
            ChkTextsList.Add(chkTexts_31)
            ChkTextsList.Add(chkTexts_32)
            ChkTextsList.Add(chkTexts_33)
            ChkTextsList.Add(chkTexts_34)
            ChkTextsList.Add(chkTexts_35)
            ChkTextsList.Add(chkTexts_36)
            ChkTextsList.Add(chkTexts_37)
            ChkTextsList.Add(chkTexts_38)
            ChkTextsList.Add(chkTexts_39)
            ChkTextsList.Add(chkTexts_40)


            ' create the header
            Dim fields As New List(Of String)
            ' ACTION is always the first column. The order of the optional headers must match the
            ' order in which each row appends values below, so a new column has to be added at the
            ' same position in both.
            fields.Add("ACTION")
            If chkPlu.Checked Then
                fields.Add("PLU")
            End If
            If chkCode.Checked Then
                fields.Add("CODE")
            End If
            If chkName.Checked Then
                fields.Add("NAME")
            End If
            If chkUnitPrice.Checked Then
                fields.Add("UNIT_PRICE")
            End If
            If chkEan13.Checked Then
                fields.Add("EAN13")
            End If
            If chkFamily.Checked Then
                fields.Add("FAMILY")
            End If
            If chkWeighed.Checked Then
                fields.Add("WEIGHED")
            End If
            If chkExpiry.Checked Then
                fields.Add("EXPIRY")
            End If
            If chkBestBefore.Checked Then
                fields.Add("BEST_BEFORE")
            End If
            If chkTare.Checked Then
                fields.Add("TARE")
            End If
            ' One header per text column that the rows below write.
            For i = 1 To 40
                ' ToString("00") pads to two digits, e.g. 7 gives "Text_07".
                If ChkTextsList(i - 1).Checked Then fields.Add("Text_" & (i).ToString("00"))
            Next
            If chkLongText.Checked Then
                fields.Add("LONG_TEXT")
            End If

            'construct the CSV header line
            Dim separator As String = ";"
            Dim headerLine As String = ""
            Dim csvText As String = ""
            For Each item As String In fields
                headerLine &= item & separator
            Next
            ' Drops the one trailing separator, e.g. "ACTION;PLU;" becomes "ACTION;PLU". The
            ' header always contains ACTION, so it is never empty here.
            If headerLine.EndsWith(separator) Then
                headerLine = headerLine.Remove(headerLine.Length - separator.Length, separator.Length)
            End If

            ' CRLF endings match new_line="CR_LF" in the template.
            csvText &= headerLine & vbCrLf

            Dim RecordCounter As Integer = 0
            ' Ideme cez výrobky (Articles)
            For Each Artikl As cArticle In s.Articles
                RecordCounter += 1
                Dim lineString As String = ""

                ' Every row gets the same action: 0 (insert) unless rbExportDelete is checked,
                ' which gives 1 (delete), matching field 1's relations in the template.
                Dim action As String = "0" 'default is insert
                If rbExportDelete.Checked Then action = "1" '"delete"
                lineString &= action & separator

                If chkPlu.Checked Then
                    lineString &= Artikl.PluNumber.ToString & separator
                End If

                If chkCode.Checked Then
                    lineString &= Artikl.Code.ToString & separator
                End If

                If chkName.Checked Then
                    ' The name is quoted and its semicolons become spaces, so the value cannot
                    ' split into extra columns.
                    lineString &= """" & Artikl.Name.Replace(separator, " ") & """" & separator
                End If
                If chkUnitPrice.Checked Then
                    ' Price is held as an integer scaled by PriceDecimalPoints. For example, Price
                    ' 1234 with 2 decimal points gives 1234 / 10^2 = 12.34. Digits are not grouped,
                    ' and the comma replace turns a comma decimal separator into a dot.
                    lineString &= FormatNumber((CInt(Artikl.Price.ToString) / (10 ^ EpCom.Settings.PriceDecimalPoints)), EpCom.Settings.PriceDecimalPoints, TriState.True, TriState.UseDefault, TriState.False).Replace(",", ".") & separator
                End If
                If chkEan13.Checked Then
                    ' EAN13 is written quoted as text, matching type="text" in the template.
                    lineString &= """" & Artikl.EAN13 & """" & separator
                End If
                If chkFamily.Checked Then
                    lineString &= Artikl.Family.Number & separator
                End If
                If chkWeighed.Checked Then
                    ' W or U feeds the template's relation for field 8.
                    lineString &= If(Artikl.Weighed, "W", "U") & separator
                End If
                If chkExpiry.Checked Then
                    lineString &= Artikl.Shelf.ToString & separator
                End If
                If chkBestBefore.Checked Then
                    lineString &= Artikl.BestBefore.ToString & separator
                End If
                If chkTare.Checked Then
                    lineString &= Artikl.Tare.ToString & separator
                End If
                For i = 1 To 40
                    If ChkTextsList(i - 1).Checked Then
                        ' If reading Texts(i) throws, an empty quoted field is written instead.
                        ' This keeps the row's column count equal to the header's.
                        Try
                            lineString &= """" & Artikl.Texts(i).Replace(separator, " ") & """" & separator
                        Catch ex As Exception
                            lineString &= """""" & separator
                        End Try
                    End If

                Next

                If chkLongText.Checked Then
                    lineString &= """" & Artikl.LongText.Replace(separator, " ") & """" & separator
                End If
                ' Same trailing-separator trim as the header. A row always starts with the action,
                ' so it is never empty.
                If lineString.EndsWith(separator) Then
                    lineString = lineString.Remove(lineString.Length - separator.Length, separator.Length)
                End If

                lineString &= vbCrLf
                csvText &= lineString
            Next

            ' The text box wins over any folder picked earlier. For example, "C:\out" gives
            ' ExportPath "C:\out/epcom_plu_export.csv", and Windows file APIs accept the forward
            ' slash.
            FolderPath = txtUrlPath.Text
            ExportPath = FolderPath & "/" & "epcom_plu_" & FileNameOnly
            Import_Xml_FilePath = FolderPath & "/" & "import.xml"

            Try
                If IsLocationFtp() Then
                    If chkGenerateImportXml.Checked Then
                        ' The XML goes up before the CSV. UploadCsvToFtp reports its own failures
                        ' by message box and returns False instead of throwing, so those failures
                        ' do not set ErrorDuringExport.
                        UploadCsvToFtp(import_xml_epcom, "import.xml")
                    End If
                    ' Delay(2000) separates the XML upload from the CSV upload; the CSV step runs
                    ' whether or not the XML box is checked.
                    Delay(2000)
                    UploadCsvToFtp(csvText, "epcom_plu_" & FileNameOnly)
                    Me.Cursor = Cursors.Default
                Else
                    ''Export PLU Table
                    Dim xmlBuilder As New System.Text.StringBuilder()
                    xmlBuilder.Append(csvText)

                    ' Append is False, so an existing file is overwritten. UTF8Encoding(False)
                    ' writes no byte order mark.
                    Using writer = New StreamWriter(ExportPath, False, New System.Text.UTF8Encoding(False))
                        writer.Write(xmlBuilder.ToString())
                    End Using

                    Dim xmlBuilder_import As New System.Text.StringBuilder()
                    xmlBuilder_import.Append(import_xml_epcom)

                    If chkGenerateImportXml.Checked Then
                        ' import.xml is written next to the CSV only when the box is checked, and
                        ' only after the CSV write has succeeded.
                        Using writer = New StreamWriter(Import_Xml_FilePath, False, New System.Text.UTF8Encoding(False))
                            writer.Write(xmlBuilder_import.ToString())
                        End Using
                    End If
                    Me.Cursor = Cursors.Default
                    MsgBox(ExportPath, MsgBoxStyle.Information, "EXPORTED TO :")
                End If
            Catch ex As Exception
                ' A write or upload failure is shown and logged here, and execution still
                ' continues to saving the settings below.
                ErrorDuringExport = True
                Me.Cursor = Cursors.Default
                iLog.SaveErrLog("ExportPlusForm", "ExportPluTable_Extended", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
                MsgBox(ex.Message, MsgBoxStyle.Critical, "EXPORT")
            End Try

            ' Save values
            If Trim(txtUrlPath.Text).Length > 0 Then
                EpCom.Settings.ExportPath = txtUrlPath.Text
            End If
            If Trim(txtExportUser.Text).Length > 0 Then
                EpCom.Settings.ExportUser = txtExportUser.Text
            End If
            If Trim(txtExportPassword.Text).Length > 0 Then
                EpCom.Settings.ExportPassword = txtExportPassword.Text
            End If

            EpCom.SaveSettings()


            ' Distinguishes a write or upload failure from success, since the inner Catch
            ' swallowed the exception.
            If ErrorDuringExport Then Return -1
            Return 0
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim er As Exception = ex
            mOk = False
            iLog.SaveErrLog("ExportPlusForm", "ExportPluTable_Extended", My.Computer.Name, My.User.Name, "0", "0", er.Source, er.Message, Nothing)
            er = Nothing
            Return -1
        Finally

        End Try
    End Function


    Private Sub ExportPlusForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the destination and credentials once the form loads; Initialize's return code is
        ' not checked.
        Initialize()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub


    ''' <summary>
    ''' Persists the same three fields with the same blank-keeps-old rule as the export, then closes
    ''' without exporting.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Trim(txtUrlPath.Text).Length > 0 Then
            EpCom.Settings.ExportPath = txtUrlPath.Text
        End If
        If Trim(txtExportUser.Text).Length > 0 Then
            EpCom.Settings.ExportUser = txtExportUser.Text
        End If
        If Trim(txtExportPassword.Text).Length > 0 Then
            EpCom.Settings.ExportPassword = txtExportPassword.Text
        End If

        EpCom.SaveSettings()

        Close()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        ' Runs the whole export; its own message boxes report the result.
        ExportPluTable_Extended()
    End Sub

    Private Sub btnXmlHelper_Click(sender As Object, e As EventArgs) Handles btnXmlHelper.Click
        ' Opens a separate modeless window; this form stays usable.
        Dim xmlForm As New XmlConverterToVbCode
        xmlForm.Show()
    End Sub

    Private Sub btnShowPassword_Click(sender As Object, e As EventArgs) Handles btnShowPassword.Click
        ' NullChar shows the password as plain text; "*" masks it again.
        If txtExportPassword.PasswordChar <> ControlChars.NullChar Then
            txtExportPassword.PasswordChar = ControlChars.NullChar
        Else
            txtExportPassword.PasswordChar = "*"c
        End If

    End Sub


    ''' <summary>
    ''' The format is checked before any network call. Then an NLST listing tests the credentials,
    ''' and exactly one of three messages is shown.
    ''' </summary>
    Private Sub CheckFtp()
        If Not IsValidFtpUrl(txtUrlPath.Text) Then
            MessageBox.Show("Invalid FTP URL.")
            Return
        End If

        If Not TestFtpConnection(txtUrlPath.Text, txtExportUser.Text, txtExportPassword.Text) Then
            MessageBox.Show("FTP connection failed.")
            Return
        End If

        MessageBox.Show("FTP connection OK.")
    End Sub

    ''' <summary>
    ''' FolderPath is empty until an export or a dialog sets it, and Directory.Exists("") is False.
    ''' So the first dialog starts at mMain.ThisApplicationPath even if the text box already names a
    ''' folder. Only the folder branch persists the choice through SaveLocation;
    ''' btnSaveFileDialog_Click passes True.
    ''' </summary>
    Private Sub SelectSaveLocation(FolderOnly As Boolean)

        If FolderOnly Then
            ' Show folder selection dialog (for local saving)
            Using folderDialog As New FolderBrowserDialog()
                folderDialog.Description = "Select destination folder"
                folderDialog.ShowNewFolderButton = True
                If Not Directory.Exists(FolderPath) Then
                    folderDialog.SelectedPath = mMain.ThisApplicationPath
                Else
                    folderDialog.SelectedPath = FolderPath
                End If

                ' Show folder selection dialog
                If folderDialog.ShowDialog() = DialogResult.OK Then
                    FolderPath = folderDialog.SelectedPath
                    txtUrlPath.Text = FolderPath
                    SaveLocation()
                End If
            End Using
        Else
            ' Show file save dialog (for saving export file and folder)
            Dim saveDialog As New SaveFileDialog()
            ' The file branch starts in the "\export\" subfolder of mMain.ThisApplicationPath when
            ' FolderPath is not an existing directory.
            If Not Directory.Exists(FolderPath) Then
                saveDialog.InitialDirectory = mMain.ThisApplicationPath & "\export\"
            Else
                saveDialog.InitialDirectory = FolderPath
            End If

            saveDialog.Filter = "Csv súbory (*.csv)|*.csv|Všetky súbory (*.*)|*.*"
            saveDialog.FilterIndex = 1
            saveDialog.RestoreDirectory = True
            ' The name picked here replaces FileNameOnly, which the export then prefixes with
            ' "epcom_plu_".
            saveDialog.FileName = FileNameOnly

            ' Show file save dialog
            If saveDialog.ShowDialog() = DialogResult.OK Then
                FolderPath = Path.GetDirectoryName(saveDialog.FileName)
                FileNameOnly = Path.GetFileName(saveDialog.FileName)
                ' The next export rebuilds ExportPath from txtUrlPath, so only FolderPath,
                ' FileNameOnly and the text box carry this choice forward.
                ExportPath = FolderPath & "\" & "epcom_plu_" & FileNameOnly
                txtUrlPath.Text = FolderPath
            End If
        End If
    End Sub


    Private Sub btnSaveFileDialog_Click(sender As Object, e As EventArgs) Handles btnSaveFileDialog.Click
        SelectSaveLocation(True)
    End Sub

    ''' <summary>
    ''' Saves only the destination, not the user or password. A blank text box keeps the stored
    ''' path, but the settings are still saved.
    ''' </summary>
    Private Sub SaveLocation()
        If Trim(txtUrlPath.Text).Length > 0 Then
            EpCom.Settings.ExportPath = txtUrlPath.Text
        End If
        EpCom.SaveSettings()
    End Sub

    Private Function IsLocationFtp() As Boolean

        ' The same test ExportPluTable_Extended uses to pick FTP upload over a local write.
        If LCase(txtUrlPath.Text).StartsWith("ftp") Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub btnSetFtp_Click(sender As Object, e As EventArgs) Handles btnSetFtp.Click
        ' Rebuilds the default scale URL exactly as Initialize does, then stores it immediately.
        txtUrlPath.Text = "ftp://" & NormalizeIpAddress(EpCom.SelectedScale.IpAdress) & "/scale/update"
        SaveLocation()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' TestFtpConnection blocks the UI thread until the server answers or fails, so the wait
        ' cursor covers that time.
        Me.Cursor = Cursors.WaitCursor
        CheckFtp()
        Me.Cursor = Cursors.Default
    End Sub
End Class
