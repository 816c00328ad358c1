Imports System.IO
Imports System.Text
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' PLU exports (the list to CSV, the scale's PLUs to XML) and imports (XML, CSV with its column
''' mapping and templates), through frmMain's own menu items and the dialogs they open.
''' </summary>
<Collection("Program")>
Public Class PluExportImportTests

    Private Shared Function NewFile(ByVal Extension As String) As String
        ' The export folder, which the next run's fixture empties.
        Directory.CreateDirectory(Path.Combine(ProgramFixture.Folder, "export"))
        Return Path.Combine(ProgramFixture.Folder, "export", "plu_" & Guid.NewGuid.ToString("N").Substring(0, 8) & Extension)
    End Function

    ''' <summary>
    ''' Chooses the import option in ReadArticlesOptionForm and presses its OK.
    ''' </summary>
    Private Shared Function ImportOption(ByVal Choose As Func(Of ReadArticlesOptionForm, RadioButton)) As Action(Of Form)
        Return Sub(f As Form)
                   Dim Options As ReadArticlesOptionForm = CType(f, ReadArticlesOptionForm)
                   Choose(Options).Checked = True
                   Press(Options, AddressOf Options.btnOk.PerformClick)
               End Sub
    End Function

    Private Shared Function PluNames(ByVal Scale As cScale) As String()
        Return ScaleArticles(Scale).Cast(Of DataRow).Select(Function(r) r("PLU").ToString & " " & r("Name").ToString).ToArray()
    End Function

    <Fact>
    Public Sub TheListedPlusAreExportedToCsv()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Scale, "Jablka", 1, 101, 125)
        NewPlu(Scale, "Hrusky", 2, 102, 230)
        SelectNode(Scale, "PLU")
        EpCom.ListArticles_Scale(Main.lvContent, Scale.Id)

        Dim FilePath As String = NewFile(".csv")
        Using New DialogAnswers(FileNamed(FilePath))
            Main.tsbtExportArticlesCsv.PerformClick()
        End Using
        Dim Lines() As String = File.ReadAllLines(FilePath, Encoding.Default)
        Assert.Equal(String.Join("", Main.lvContent.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text & ";")), Lines(0))
        Assert.StartsWith(" ;1;101;Jablka;", Lines(1))
        Assert.StartsWith(" ;2;102;Hrusky;", Lines(2))
    End Sub

    <Fact>
    Public Sub PlusExportedToXmlAreImportedIntoAnotherScale()
        Dim Source As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Source, "Jablka", 1, 101, 125)
        NewPlu(Source, "Hrusky", 2, 102, 230)
        Dim FilePath As String = NewFile(".xml")
        SelectNode(Source, "PLU")
        Using New DialogAnswers(FileNamed(FilePath), DialogResult.OK)
            Main.tsbtExportArticlesXml.PerformClick()
        End Using

        Dim Target As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Target, "PLU")
        Using New DialogAnswers(FileNamed(FilePath), ImportOption(Function(o) o.rbCreateNew), DialogResult.OK)
            Main.tsbtImportArticlesFromXml.PerformClick()
        End Using
        Assert.Equal({"1 Jablka", "2 Hrusky"}, PluNames(Target))
        Assert.Equal(230.0, CDbl(ScaleArticles(Target)(1)("Price")))
    End Sub

    ''' <summary>
    ''' An imported PLU whose number the scale already uses: renumbered, not imported, overwriting
    ''' the one there, or kept with the number read, as chosen.
    ''' </summary>
    <Fact>
    Public Sub AnImportedPluWhoseNumberIsUsedFollowsTheChosenOption()
        Dim Source As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Source, "Jablka", 1, 101, 125)
        Dim FilePath As String = NewFile(".xml")
        SelectNode(Source, "PLU")
        Using New DialogAnswers(FileNamed(FilePath), DialogResult.OK)
            Main.tsbtExportArticlesXml.PerformClick()
        End Using

        Dim Expected As New Dictionary(Of Func(Of ReadArticlesOptionForm, RadioButton), String()) From {
            {Function(o) o.rbCreateNew, {"1 Slivky", "2 Jablka"}},
            {Function(o) o.rbDontImport, {"1 Slivky"}},
            {Function(o) o.rbOverWrite, {"1 Jablka"}},
            {Function(o) o.rbKeepAsReaded, {"1 Slivky", "1 Jablka"}}}
        For Each Case_ In Expected
            Dim Target As cScale = NewScale(cScale.ScaleType.EuroScale)
            NewPlu(Target, "Slivky", 1, 900, 99)
            SelectNode(Target, "PLU")
            Using New DialogAnswers(FileNamed(FilePath), ImportOption(Case_.Key), DialogResult.OK)
                Main.tsbtImportArticlesFromXml.PerformClick()
            End Using
            Assert.Equal(Case_.Value, PluNames(Target))
        Next
    End Sub

    ''' <summary>
    ''' Answers ImportFormProduct: opens the CSV file (answered next), maps its columns to the PLU
    ''' fields by their Ids in ImportData.ProductFields (or leaves them to the template chosen),
    ''' saves the mapping as a template when asked, and imports.
    ''' </summary>
    Private Shared Function ImportCsv(ByVal Template As String, ByVal FieldIds() As Integer, ByVal SaveTemplate As Boolean) As Action(Of Form)
        Return Sub(f As Form)
                   Dim Import As ImportFormProduct = CType(f, ImportFormProduct)
                   Import.chkDontImport1stLine.Checked = True
                   If FieldIds Is Nothing Then Import.tsCboTemplates.SelectedItem = Import.tsCboTemplates.Items.Cast(Of ImportTemplateProduct).First(Function(t) t.Key = Template)
                   Press(Import, AddressOf Import.tsBtnOpenCsv.PerformClick,
                         Sub()
                             If FieldIds Is Nothing Then Exit Sub
                             For Each Column As ImportUiItem In Import.panelHeaders.Controls
                                 Column.cboColumnsAvailable.SelectedItem = Column.cboColumnsAvailable.Items.Cast(Of ImportColumn).First(Function(c) c.Id = FieldIds(CInt(Column.Index)))
                             Next
                         End Sub,
                         Sub()
                             If Not SaveTemplate Then Exit Sub
                             Import.tsCboTemplates.Text = Template
                             Import.tsBtnSaveTemplate.PerformClick()
                         End Sub,
                         AddressOf Import.btnOk.PerformClick, AddressOf Import.btnCancel.PerformClick)
               End Sub
    End Function

    <Fact>
    Public Sub PlusAreImportedFromCsvWithTheColumnMappingKeptAsATemplate()
        Dim FilePath As String = NewFile(".csv")
        File.WriteAllText(FilePath, "Cislo;Kod;Nazov;Cena;Poznamka" & vbCrLf & "1;101;Jablka;1,25;x" & vbCrLf & "2;102;Hrušky;2.30;y" & vbCrLf, Encoding.UTF8)
        Dim Template As String = "plu_" & Guid.NewGuid.ToString("N").Substring(0, 8)

        Dim First As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(First, "PLU")
        ' PLU, code, name, unit price; the last column is left out.
        Using New DialogAnswers(ImportCsv(Template, {0, 1, 2, 3, -1}, True), FileNamed(FilePath), ImportOption(Function(o) o.rbCreateNew), DialogResult.OK)
            Main.tsbtImportArticlesFromExcel.PerformClick()
        End Using
        Assert.Equal({"1 Jablka", "2 Hrušky"}, PluNames(First))
        Assert.Equal(230.0, CDbl(ScaleArticles(First)(1)("Price")))
        Assert.True(File.Exists(Path.Combine(ProgramFixture.Folder, "Config", "ImportProducts", Template & ".xml")))

        Dim Second As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Second, "PLU")
        Using New DialogAnswers(ImportCsv(Template, Nothing, False), FileNamed(FilePath), ImportOption(Function(o) o.rbCreateNew), DialogResult.OK)
            Main.tsbtImportArticlesFromExcel.PerformClick()
        End Using
        Assert.Equal({"1 Jablka", "2 Hrušky"}, PluNames(Second))
    End Sub

    ''' <summary>
    ''' Rows with a value that is not a number in a number column, or with a column missing, are
    ''' counted as bad and left out; the others are imported.
    ''' </summary>
    <Fact>
    Public Sub CsvRowsWithABadColumnAreLeftOut()
        Dim FilePath As String = NewFile(".csv")
        File.WriteAllText(FilePath, "PLU;Kod;Nazov" & vbCrLf & "1;101;Jablka" & vbCrLf & "2;x;Hrusky" & vbCrLf & "3;103" & vbCrLf & "4;104;Slivky" & vbCrLf, Encoding.UTF8)
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Scale, "PLU")
        Using New DialogAnswers(ImportCsv("", {0, 1, 2}, False), FileNamed(FilePath), ImportOption(Function(o) o.rbCreateNew), DialogResult.OK)
            Main.tsbtImportArticlesFromExcel.PerformClick()
        End Using
        Assert.Equal({"1 Jablka", "4 Slivky"}, PluNames(Scale))
    End Sub

    ''' <summary>
    ''' A real FTP server on 127.0.0.1 (Debian's python3-pyftpdlib) on a free port, with one user
    ''' who may write into Root. Returns once it takes connections.
    ''' </summary>
    Private Shared Function StartFtpServer(ByVal Root As String, ByVal User As String, ByVal Password As String, ByRef Port As Integer) As Process
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Port = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
        Dim Server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & Port & " -w -d """ & Root & """ -u " & User & " -P " & Password) With {.UseShellExecute = False, .RedirectStandardError = True})
        Server.BeginErrorReadLine()
        For i As Integer = 1 To 100
            Try
                Using Client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                    Return Server
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Server.Kill()
        Throw New InvalidOperationException("The FTP server did not start.")
    End Function

    <Fact>
    Public Sub TheCsvExtendedExportIsUploadedToTheScaleOverFtp()
        Dim Scale As cScale = NewScale(cScale.ScaleType.CT12)
        Dim Article As New cArticle With {.Name = "Jablka; cervene", .PluNumber = 1, .Code = 101, .Price = 123450, .Shelf = 7, .BestBefore = 5, .ShopID = Scale.ShopID, .Scale = Scale, .Section = Scale.Section}
        Article.Texts(1) = "Slovensko"
        DataStore.AddArticle(Article, False)
        Dim Root As String = Path.Combine(Path.GetTempPath(), "ftp_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Root, "scale", "update"))
        ' The user and password as Config\settings.xml gives them; no export path saved yet.
        EpCom.Settings.ExportPath = ""
        EpCom.Settings.ExportUser = "exportuser"
        EpCom.Settings.ExportPassword = "heslo"
        ' The export saves the settings; the file is put back afterwards for the next run's start.
        Dim SettingsFile As String = Path.Combine(ProgramFixture.Folder, "Config", "settings.xml")
        Dim Settings() As Byte = File.ReadAllBytes(SettingsFile)
        Dim Port As Integer
        Dim Server As Process = StartFtpServer(Root, "exportuser", "heslo", Port)
        Try
            SelectNode(Scale, "PLU")
            Main.tsbtExportArticlesCsv_Extended.PerformClick()
            Dim Export As ExportPlusForm = System.Windows.Forms.Application.OpenForms.OfType(Of ExportPlusForm).Last()
            Assert.Equal("ftp://127.0.0.1/scale/update", Export.txtUrlPath.Text)
            Assert.Equal("exportuser", Export.txtExportUser.Text)
            Assert.Equal("heslo", Export.txtExportPassword.Text)
            ' The server listens on a port of its own, written into the address.
            Export.txtUrlPath.Text = "ftp://127.0.0.1:" & Port & "/scale/update"
            Export.chkGenerateImportXml.Checked = True
            Using Answers As New DialogAnswers(DialogResult.OK)
                Export.btnExport.PerformClick()
                Assert.Equal(2, Answers.Texts.Where(Function(t) t.StartsWith("FTP")).Count)
            End Using
            ' A folder that is not there: the failure is shown and the wait cursor goes.
            Export.txtUrlPath.Text = Path.Combine(Root, "missing")
            Using Answers As New DialogAnswers(DialogResult.OK)
                Export.btnExport.PerformClick()
                Assert.StartsWith("EXPORT:", Assert.Single(Answers.Texts))
            End Using
            Assert.Equal(Cursors.Default, Export.Cursor)
            Export.Close()

            Dim Lines() As String = File.ReadAllLines(Path.Combine(Root, "scale", "update", "epcom_plu_export.csv"))
            Assert.Equal("ACTION;PLU;CODE;NAME;UNIT_PRICE;EAN13;FAMILY;WEIGHED;EXPIRY;BEST_BEFORE;TARE;Text_01;Text_02;Text_03;Text_04;Text_05;LONG_TEXT", Lines(0))
            Assert.Equal("0;1;101;""Jablka  cervene"";1234.50;"""";0;W;7;5;0;""Slovensko"";"""";"""";"""";"""";""""", Lines(1))
            Assert.Contains("epcom_plu_*.csv", File.ReadAllText(Path.Combine(Root, "scale", "update", "import.xml")))
        Finally
            Server.Kill()
            Server.WaitForExit()
            EpCom.Settings.ExportPath = ""
            File.WriteAllBytes(SettingsFile, Settings)
        End Try
    End Sub

End Class
