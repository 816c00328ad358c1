Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Pelbenix.Sw.Sms
Imports Pelbenix.Sw.Sms.Tests.ShopSectionScaleTests

''' <summary>
''' The records each scale keeps (VAT rates, barcodes, headings and legends with their fonts, free
''' texts, offers, tares, customers, traceability), edited as a user does: the record's node under a
''' scale in frmMain's navigator, Edit, the dialog filled in and confirmed, then the node listed
''' again from the database. The scales are this class's own, in its own shop and section.
''' </summary>
<Collection("Program")>
Public Class ScaleItemsTests

    ''' <summary>
    ''' Shared so that every test in the class reuses the same three scale nodes; they are set once
    ''' by EnsureScales and stay for the rest of the run.
    ''' </summary>
    Private Shared mEuroScale As TreeNode
    Private Shared mPelravio As TreeNode
    Private Shared mDallaza As TreeNode

#Region "Navigator"

    ''' <summary>
    ''' A shop, a section and a EuroScale, a Pelravio and a Dallaza scale in it, added once through
    ''' the toolbar's Add buttons and their dialogs.
    ''' </summary>
    Private Shared Sub EnsureScales()
        ' These options are set on every call, before the early return, so each test has them
        ' enabled even when an earlier test already added the scales.
        EpCom.EoEuroscale = True
        EpCom.EoPelravio = True
        EpCom.EoDallazaArgeo = True
        ' A non-null EuroScale node means all three scales were added by an earlier call, since
        ' the three fields are set together below.
        If mEuroScale IsNot Nothing Then Return

        ' The shop and section are created here rather than reused, so these scales sit apart from
        ' the other test classes' nodes.
        Dim section As TreeNode = AddSection(AddShop("Items shop"), "Items section", "11")
        ' Each scale gets its own number (1, 2, 3) within the section.
        mEuroScale = AddScale(section, ScaleTypes.EuroScale, "Items euro", 1)
        mPelravio = AddScale(section, ScaleTypes.Pelravio, "Items pelravio", 2)
        mDallaza = AddScale(section, ScaleTypes.DallazaArgeo, "Items dallaza", 3)
    End Sub

    ''' <summary>
    ''' The section node is chosen first so that the toolbar's Add Scale button adds the new scale
    ''' under it. The answer below fills frmScale and confirms it; DialogAnswers is disposed only
    ''' after PerformClick returns, which is after the modal frmScale has closed.
    ''' </summary>
    Private Shared Function AddScale(ByVal Section As TreeNode, ByVal Type As ScaleTypes, ByVal Name As String, ByVal Number As Integer) As TreeNode
        ShowNode(Section)
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim s As frmScale = CType(f, frmScale)
                                               For i As Integer = 0 To s.cboDeviceType.Items.Count - 1
                                                   ' Each combo item's Value is compared with the enum.
                                                   ' There is no early exit, so if several items match,
                                                   ' the last one stays selected.
                                                   If CInt(s.cboDeviceType.Items(i).Value) = Type Then s.cboDeviceType.SelectedIndex = i
                                               Next
                                               s.txtScaleName.Text = Name
                                               s.txtScaleNumber.Text = Number.ToString
                                               ' A loopback address, written with zero-padded
                                               ' octets as typed into this box.
                                               s.txtScaleIpAdress.Text = "127.000.000.001"
                                               ' Only the EuroScale gets a port; the other two
                                               ' types leave the box as the form fills it.
                                               If Type = ScaleTypes.EuroScale Then s.txtScalePort.Text = "6000"
                                               s.btnOk.PerformClick()
                                           End Sub)
            Main.tsBtnAddScale.PerformClick()
        End Using
        ' The new scale is looked up again under the section by its kind code and name, so the
        ' caller gets the node that the navigator now holds.
        Return Node(Section, "SCA", Name)
    End Function

    ''' <summary>
    ''' The data node of a scale (DTA&lt;VAT&gt;...), chosen in the navigator, so that lvContent lists
    ''' its rows from the database.
    ''' </summary>
    Private Shared Function ShowData(ByVal Scale As TreeNode, ByVal Code As String) As ListView
        ' A node qualifies when its Name ends with the code wrapped in DTA<...>; for example, Code
        ' "VAT" matches a name ending in "DTA<VAT>".
        ShowNode(FindNode(Scale, Function(n) n.Name.EndsWith("DTA<" & Code & ">")))
        Return Main.lvContent
    End Function

    ''' <summary>
    ''' Edit from the list's context menu on row Row, answering the dialog that opens.
    ''' </summary>
    Private Shared Sub EditRow(ByVal Row As Integer, ByVal ParamArray Answers() As Object)
        ' The selected row is the one that the Edit menu item acts on.
        Main.lvContent.Items(Row).Selected = True
        ' The answers are armed before the click, because the click opens a modal dialog and does
        ' not return until that dialog is closed.
        Using dialogs As New DialogAnswers(Answers)
            Main.tsmiListViewEdit.PerformClick()
        End Using
    End Sub

    Private Shared Function Cell(ByVal LV As ListView, ByVal Row As Integer, ByVal Column As Integer) As String
        ' Column 0 is the item's own text, so column 1 is the first added column.
        Return LV.Items(Row).SubItems(Column).Text
    End Function

#End Region

    <Fact>
    Public Sub VatRatesAreEditedStoredListedAndPicked()
        EnsureScales()
        ' This first call only lists the rows so that row 0 can be selected; the second call below
        ' re-lists them from the database, so the asserts read stored values rather than the
        ' edited list.
        ShowData(mEuroScale, "VAT")
        EditRow(0, Sub(f As Form)
                       Dim v As frmVAT = CType(f, frmVAT)
                       ' Rates are typed as whole numbers and listed as percentages. 1050 shows as
                       ' FormatPercent(0.105) and 700 as FormatPercent(0.07), which means the
                       ' stored value is divided by 10000. Row 0 holds slot 1 and row 4 holds slot
                       ' 5.
                       v.txtVAT1.Text = "1050"
                       v.txtVAT5.Text = "700"
                       v.btnOk.PerformClick()
                   End Sub)

        Dim lv As ListView = ShowData(mEuroScale, "VAT")
        Assert.Equal(FormatPercent(0.105, 2, TriState.True), Cell(lv, 0, 1))
        Assert.Equal(FormatPercent(0.07, 2, TriState.True), Cell(lv, 4, 1))

        ' The PLU editor's picker lists the same rates and hands back the chosen slot.
        Dim picked As New cVAT
        ' Picker row 4 is slot 5, so the picker should hand back slot 5 and its stored 700.
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim l As frmVATs = CType(f, frmVATs)
                                               l.lvVATs.Items(4).Selected = True
                                               l.btnOk.PerformClick()
                                           End Sub)
            ' The scale id comes from EpCom's current selection, which is the EuroScale after the
            ' ShowData call above.
            picked.SelectVat(EpCom.SelectedScale.Id)
        End Using
        Assert.True(picked.OK)
        Assert.Equal(5L, picked.SelectedVat)
        Assert.Equal(700L, picked(5))
    End Sub

    <Fact>
    Public Sub VatRateThatIsEmptyOrNotDigitsIsRefused()
        EnsureScales()
        Dim lv As ListView = ShowData(mEuroScale, "VAT")
        ' Row 1 is slot 2, the slot that the answer below empties; its listed text is kept to show
        ' that the refused edit changed nothing.
        Dim before As String = Cell(lv, 1, 1)
        ' Both flags start at the opposite of the expected result, so the asserts fail if the
        ' answer never runs.
        Dim digitTaken As Boolean = False
        Dim letterTaken As Boolean = True
        ' The answers are declared outside the Using so that Texts can still be read after
        ' disposal. The trailing DialogResult.OK closes the error message box, and as the last
        ' answer it also covers any further dialog.
        Dim answers As New DialogAnswers(Sub(f As Form)
                                             Dim v As frmVAT = CType(f, frmVAT)
                                             ' A key typed into a rate box: only digits are taken.
                                             Dim OnKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                                             Dim key As New KeyPressEventArgs("5"c)
                                             OnKeyPress.Invoke(v.txtVAT2, {key})
                                             digitTaken = Not key.Handled
                                             key = New KeyPressEventArgs("x"c)
                                             OnKeyPress.Invoke(v.txtVAT2, {key})
                                             letterTaken = Not key.Handled
                                             v.txtVAT2.Text = ""
                                             ' OK with the empty slot should raise the message box
                                             ' and keep frmVAT open; Cancel then closes frmVAT
                                             ' without saving.
                                             Later(f, Sub()
                                                          v.btnOk.PerformClick()
                                                          v.btnCancel.PerformClick()
                                                      End Sub)
                                         End Sub, DialogResult.OK)
        Using answers
            lv.Items(1).Selected = True
            Main.tsmiListViewEdit.PerformClick()
        End Using

        Assert.True(digitTaken)
        Assert.False(letterTaken)
        ' frmVAT, then its message box.
        Assert.Equal(2, answers.Texts.Count)
        Assert.Contains("VATs are enterred incorrectly", answers.Texts(1))
        ' Slot 2 is re-listed from the database and must still show its earlier rate.
        Assert.Equal(before, Cell(ShowData(mEuroScale, "VAT"), 1, 1))
    End Sub

    <Fact>
    Public Sub BarcodeFormatsAreEditedStoredAndListed()
        EnsureScales()
        ShowData(mEuroScale, "BAR")
        EditRow(0, Sub(f As Form)
                       Dim b As frmBarcodes = CType(f, frmBarcodes)
                       b.txtBarcodeNetworkSuper.Text = "29CCCCCPPPPP"
                       b.txtBarcodeLocalPack2.Text = "22CCCCCWWWWW"
                       b.btnOk.PerformClick()
                   End Sub)

        Dim lv As ListView = ShowData(mEuroScale, "BAR")
        ' In the barcode list, the network super format is row 1 and local pack 2 is row 9, as
        ' these asserts fix it.
        Assert.Equal("29CCCCCPPPPP", Cell(lv, 1, 1))
        Assert.Equal("22CCCCCWWWWW", Cell(lv, 9, 1))
    End Sub

    <Fact>
    Public Sub HeadingsAndLegendsAreStoredWithTheFontsChosenInTheFontPicker()
        EnsureScales()
        ShowData(mEuroScale, "HEL")
        ' This flag becomes True only if OK, pressed with an empty font box, leaves the form
        ' visible.
        Dim EmptyFontRefused As Boolean = False
        EditRow(0, Sub(f As Form)
                       Dim h As frmHeadingLegend = CType(f, frmHeadingLegend)
                       h.txtHeading1.Text = "FRESH MEAT"
                       h.txtLegend5.Text = "THANK YOU"
                       Later(f, Sub()
                                    Dim Font3 As String = h.txtHeadingFont3.Text
                                    h.txtHeadingFont3.Text = ""
                                    ' An InvalidCastException from OK is swallowed, which leaves
                                    ' the flag False so the assert below fails rather than the
                                    ' test stopping here.
                                    Try
                                        h.btnOk.PerformClick()
                                        EmptyFontRefused = h.Visible
                                    Catch ex As InvalidCastException
                                    End Try
                                    ' With the font restored, each Set button opens frmFonts in
                                    ' turn; the second and third answers handle them in that
                                    ' order, picking font 7 for heading 2 and then font 42 for
                                    ' legend 5.
                                    h.txtHeadingFont3.Text = Font3
                                    h.btnSetHeadingFont2.PerformClick()
                                    h.btnSetLegendFont5.PerformClick()
                                    h.btnOk.PerformClick()
                                End Sub)
                   End Sub,
                   Sub(f As Form)
                       CType(f, frmFonts).RadioButton7.Checked = True
                       CType(f, frmFonts).btnOk.PerformClick()
                   End Sub,
                   Sub(f As Form)
                       CType(f, frmFonts).RadioButton42.Checked = True
                       CType(f, frmFonts).btnOk.PerformClick()
                   End Sub)

        Assert.True(EmptyFontRefused)
        Dim lv As ListView = ShowData(mEuroScale, "HEL")
        Assert.Equal("FRESH MEAT", Cell(lv, 0, 1))
        ' Heading 2 is row 1; column 2 lists the chosen font's number.
        Assert.Equal("7", Cell(lv, 1, 2))
        Assert.Equal("THANK YOU", Cell(lv, 9, 1))
        ' Legend 5 is row 9 of the same list, with its font in column 2.
        Assert.Equal("42", Cell(lv, 9, 2))
    End Sub

    <Fact>
    Public Sub FreeTextsAreEditedStoredAndListed()
        EnsureScales()
        ShowData(mEuroScale, "FTX")
        EditRow(0, Sub(f As Form)
                       Dim t As frmFreeTexts = CType(f, frmFreeTexts)
                       t.txtFreetext01.Text = "Text one"
                       t.txtFreeText10.Text = "Text ten"
                       t.btnOk.PerformClick()
                   End Sub)

        Dim lv As ListView = ShowData(mEuroScale, "FTX")
        ' Free texts 01 to 10 are listed as rows 0 to 9.
        Assert.Equal("Text one", Cell(lv, 0, 1))
        Assert.Equal("Text ten", Cell(lv, 9, 1))
    End Sub

    <Fact>
    Public Sub OffersAndBannerAreEditedStoredAndListed()
        EnsureScales()
        ShowData(mEuroScale, "OFF")
        EditRow(0, Sub(f As Form)
                       Dim o As frmOffers = CType(f, frmOffers)
                       o.txtOffersBanner.Text = "WEEKEND SALE"
                       o.txtOffers01.Text = "Apples -20%"
                       o.txtOffers10.Text = "Pears -10%"
                       o.btnOk.PerformClick()
                   End Sub)

        Dim lv As ListView = ShowData(mEuroScale, "OFF")
        ' The banner takes row 0, so offers 01 to 10 fall on rows 1 to 10.
        Assert.Equal("WEEKEND SALE", Cell(lv, 0, 1))
        Assert.Equal("Apples -20%", Cell(lv, 1, 1))
        Assert.Equal("Pears -10%", Cell(lv, 10, 1))
    End Sub

    <Fact>
    Public Sub TaresAreEditedStoredListedAndPicked()
        EnsureScales()
        ' Tares are checked on the Pelravio scale, so its node and id are the ones selected for
        ' the picker below.
        ShowData(mPelravio, "TAR")
        EditRow(0, Sub(f As Form)
                       Dim t As frmTare = CType(f, frmTare)
                       t.txtTare1.Text = "250"
                       t.txtTare10.Text = "1500"
                       t.btnOk.PerformClick()
                   End Sub)

        Dim lv As ListView = ShowData(mPelravio, "TAR")
        Dim places As Integer = EpCom.Settings.WeightDecimalPoint
        ' Tares are typed in whole units and listed divided by 10^WeightDecimalPoint. With 3
        ' places, 250 lists as 0.250 kg and 1500 as 1.500 kg, as the culture formats them.
        Assert.Equal(FormatNumber(250 / 10 ^ places, places, TriState.True) & " kg", Cell(lv, 0, 1))
        Assert.Equal(FormatNumber(1500 / 10 ^ places, places, TriState.True) & " kg", Cell(lv, 9, 1))

        ' The PLU editor's picker hands back the chosen slot with its weight; OK before a row is
        ' chosen leaves the picker open.
        Dim picked As New cTare
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim l As frmTares = CType(f, frmTares)
                                               ' This first OK has no row selected, so the picker
                                               ' should stay open; the second OK then confirms row
                                               ' 9, which is slot 10.
                                               l.btnOk.PerformClick()
                                               l.lvTares.Items(9).Selected = True
                                               l.btnOk.PerformClick()
                                           End Sub)
            picked.SelectTare(EpCom.SelectedScale.Id)
        End Using
        Assert.True(picked.OK)
        Assert.Equal(10L, picked.SelectedTare)
        Assert.Equal(1500L, picked(10))
    End Sub

#Region "Tare CSV"

    ''' <summary>
    ''' Answers frmTares in its Dallaza extended mode: opens each CSV file in turn, maps its columns
    ''' name, number, value, leaves out the header line, chooses the indicator version and sends.
    ''' </summary>
    Private Shared Function TareCsvAnswers(ByVal Version As Integer, ByVal ParamArray CsvFiles() As String) As Object()
        ' The first answer drives frmTares. Each Open CSV click opens a file dialog, and those
        ' dialogs are answered in queue order by one OpenFile answer per file; the last of these
        ' repeats for any later modal form.
        Dim answers As New List(Of Object)
        answers.Add(Sub(f As Form)
                        Dim t As frmTares = CType(f, frmTares)
                        t.chkDallazaExtended.Checked = True
                        Later(f, Sub()
                                     For Each CsvFile As String In CsvFiles
                                         t.tsBtnOpenCsv.PerformClick()
                                     Next
                                     ' Header rows take combo entries 1, 2, 3 in panel order, so
                                     ' the mapping matches files whose columns are name, number
                                     ' and value.
                                     Dim column As Integer = 1
                                     For Each Header As ImportUiItem In t.panelHeaders.Controls
                                         Header.cboColumnsAvailable.SelectedIndex = column
                                         column += 1
                                     Next
                                     t.chkDontImport1stLine.Checked = True
                                     ' The chosen version index decides the indicator name the
                                     ' tests later read: index 2 gives "EGT-AF05" and index 0
                                     ' gives "EGT-AF01".
                                     t.tsCboVersion.SelectedIndex = Version
                                     t.tsBtnSend.PerformClick()
                                     ' Cancel after the send closes frmTares, so that SelectTare
                                     ' in SendTareCsv can return.
                                     t.btnCancel.PerformClick()
                                 End Sub)
                    End Sub)
        For Each CsvFile As String In CsvFiles
            ' In VB, a For Each variable declared in the loop is new on each pass, so each lambda
            ' opens its own file.
            answers.Add(Sub(f As Form) OpenFile(f, CsvFile))
        Next
        Return answers.ToArray()
    End Function

    ''' <summary>
    ''' Fills the open file dialog's file name and presses Open.
    ''' </summary>
    Private Shared Sub OpenFile(ByVal Dialog As Form, ByVal FilePath As String)
        Dim All As New List(Of Control)
        ' The walk is breadth-first over every nested control, because the dialog's boxes and
        ' buttons are not all direct children of the form.
        Dim Pending As New Queue(Of Control)({Dialog})
        While Pending.Count > 0
            Dim c As Control = Pending.Dequeue()
            All.Add(c)
            For Each Child As Control In c.Controls
                Pending.Enqueue(Child)
            Next
        End While
        ' The first free-text combo is taken as the file name box. The button is matched with
        ' access-key ampersands removed, so "&Open" counts as "Open".
        All.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FilePath
        All.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
    End Sub

    Private Shared Function CsvFile(ByVal Name As String, ByVal ParamArray Lines() As String) As String
        Dim FilePath As String = Path.Combine(ProgramFixture.Folder, Name)
        ' Lines are joined with CRLF and end with one, and the file is written into the program
        ' folder that the fixture clears.
        File.WriteAllText(FilePath, String.Join(vbCrLf, Lines) & vbCrLf)
        Return FilePath
    End Function

    ''' <summary>
    ''' The send goes on to the scale's serial port; whatever it leaves open is closed here.
    ''' </summary>
    Private Shared Sub SendTareCsv(ByVal ParamArray Answers() As Object)
        ' The picker opens inside the answers' scope, so every dialog it raises is answered;
        ' SelectTare returns once frmTares is cancelled.
        Using dialogs As New DialogAnswers(Answers)
            Dim picker As New cTare
            picker.SelectTare(EpCom.SelectedScale.Id)
        End Using
        For Each f As Form In System.Windows.Forms.Application.OpenForms.OfType(Of crstatus)().ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TareCsvIsImportedForTheChosenIndicatorVersion()
        EnsureScales()
        ShowNode(mDallaza)
        ' The header line is skipped, so three data lines fill tares 1 to 3.
        Dim csv As String = CsvFile("j11_tares.csv", "Nazov;Cislo;Hodnota", "Box;1;120", "Tray;2;250", "Crate;3;1500")

        SendTareCsv(TareCsvAnswers(2, csv))

        ' The name set on EpCom.Dallaza reflects the version chosen in the answers (index 2 here).
        Assert.Equal("EGT-AF05", EpCom.Dallaza.Name)
        Assert.Equal(3, EpCom.Dallaza.Tares.Count)
        Assert.Equal(120L, EpCom.Dallaza.Tares(1))
        Assert.Equal(250L, EpCom.Dallaza.Tares(2))
        Assert.Equal(1500L, EpCom.Dallaza.Tares(3))
    End Sub

    <Fact>
    Public Sub TareCsvLineThatCollidesIsLeftOutAndASecondFileReplacesTheFirst()
        EnsureScales()
        ShowNode(mDallaza)
        ' The first file has only number and value columns and is opened before the second; the
        ' asserts expect only the second file's data, with 999 found in no slot.
        Dim first As String = CsvFile("j11_first.csv", "Cislo;Hodnota", "1;999", "2;999")
        ' "Tray;2;" has an empty value and "Crate;x;300" a number that is not digits. The asserts
        ' expect slot 2 and slot 3 to be 0, while slots 1 and 4 take 120 and 40.
        Dim second As String = CsvFile("j11_second.csv", "Nazov;Cislo;Hodnota", "Box;1;120", "Tray;2;", "Crate;x;300", "Bag;4;40")

        SendTareCsv(TareCsvAnswers(0, first, second))

        Assert.Equal("EGT-AF01", EpCom.Dallaza.Name)
        Assert.Equal(120L, EpCom.Dallaza.Tares(1))
        Assert.Equal(0L, EpCom.Dallaza.Tares(2))
        Assert.Equal(0L, EpCom.Dallaza.Tares(3))
        Assert.Equal(40L, EpCom.Dallaza.Tares(4))
    End Sub

#End Region

    <Fact>
    Public Sub CustomersAreAddedEditedAndDeleted()
        EnsureScales()
        ShowData(mEuroScale, "CLI")
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim c As frmCustomer = CType(f, frmCustomer)
                                               c.txtName.Text = "Hotel Tatra"
                                               c.txtData1.Text = "Main street 1"
                                               c.btnOk.PerformClick()
                                           End Sub)
            Main.tsBtnAddCustomer.PerformClick()
        End Using
        Dim lv As ListView = ShowData(mEuroScale, "CLI")
        ' The row is found by name because other tests may already have added customers to this
        ' scale. FindIndex gives -1 if the name is missing, and Cell then throws.
        Dim row As Integer = lv.Items.Cast(Of ListViewItem).ToList().FindIndex(Function(i) i.SubItems(1).Text = "Hotel Tatra")
        Assert.Equal("Main street 1", Cell(lv, row, 2))

        EditRow(row, Sub(f As Form)
                         Dim c As frmCustomer = CType(f, frmCustomer)
                         c.txtName.Text = "Hotel Tatra II"
                         c.txtData2.Text = "Poprad"
                         c.btnOk.PerformClick()
                     End Sub)
        lv = ShowData(mEuroScale, "CLI")
        ' The same row index is reused after the edit, which relies on the listing keeping the
        ' customer's position.
        Assert.Equal("Hotel Tatra II", Cell(lv, row, 1))
        Assert.Equal("Poprad", Cell(lv, row, 3))

        Dim count As Integer = lv.Items.Count
        lv.Items(row).Selected = True
        ' Yes confirms the deletion. The message box's text is recorded as title, ": ", and then
        ' the message, which is why it starts with the scale name.
        Using answers As New DialogAnswers(DialogResult.Yes)
            Main.tsmiListViewDelete.PerformClick()
            ' Assert.Single also checks that exactly one dialog was opened by the delete.
            Assert.StartsWith("Items euro: " & EpCom.MUI.UiText(1444) & vbCrLf & "Hotel Tatra II ?", Assert.Single(answers.Texts))
        End Using
        lv = ShowData(mEuroScale, "CLI")
        Assert.Equal(count - 1, lv.Items.Count)
        Assert.DoesNotContain(lv.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "Hotel Tatra II")
    End Sub

    <Fact>
    Public Sub CustomerWithAnEmptyNameIsNotAdded()
        EnsureScales()
        Dim count As Integer = ShowData(mEuroScale, "CLI").Items.Count
        ' As in the VAT test, the answers live outside the Using so Texts can be read afterwards;
        ' OK closes the empty-name message box, and Cancel closes frmCustomer.
        Dim answers As New DialogAnswers(Sub(f As Form)
                                             Dim c As frmCustomer = CType(f, frmCustomer)
                                             c.txtName.Text = ""
                                             Later(f, Sub()
                                                          c.btnOk.PerformClick()
                                                          c.btnCancel.PerformClick()
                                                      End Sub)
                                         End Sub, DialogResult.OK)
        Using answers
            Main.tsBtnAddCustomer.PerformClick()
        End Using

        ' frmCustomer, then its message box.
        Assert.Equal(2, answers.Texts.Count)
        Assert.Contains(EpCom.MUI.UiText(1489), answers.Texts(1))
        ' The count taken before must be unchanged, so no row was added for the refused customer.
        Assert.Equal(count, ShowData(mEuroScale, "CLI").Items.Count)
    End Sub

    <Fact>
    Public Sub TraceabilityRecordsAreCreatedEditedSelectedAndPicked()
        EnsureScales()
        Dim lv As ListView = ShowData(mEuroScale, "TRA")
        ' A new scale already lists 250 traceability records, before any edit.
        Assert.Equal(250, lv.Items.Count)

        EditRow(1, Sub(f As Form)
                       Dim t As frmTraceability = CType(f, frmTraceability)
                       t.txtName.Text = "LOT-17"
                       t.txtText01.Text = "Born in SK"
                       t.txtText40.Text = "Cut in AT"
                       ' btnOnlyUpdate saves the record, and the current list already shows the
                       ' new name at row 1 before any re-listing.
                       t.btnOnlyUpdate.PerformClick()
                   End Sub)
        Assert.Equal("LOT-17", Cell(lv, 1, 1))
        ' The tick is set in the list itself; re-listing below checks that it was stored and comes
        ' back.
        lv.Items(1).Checked = True

        lv = ShowData(mEuroScale, "TRA")
        Assert.Equal(250, lv.Items.Count)
        Assert.Equal("LOT-17", Cell(lv, 1, 1))
        Assert.True(lv.Items(1).Checked)

        ' The PLU editor's picker hands back the chosen record with its texts.
        Dim picked As New Traceability
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim l As frmTraceabilityList = CType(f, frmTraceabilityList)
                                               l.lvTraceability.Items(1).Selected = True
                                               l.btnOk.PerformClick()
                                           End Sub)
            ' No scale id is passed here; the list is expected to hold the records edited above,
            ' since row 1 returns LOT-17 with its texts 1 and 40.
            picked.SelectFromList()
        End Using
        Assert.True(picked.OK)
        Assert.Equal("LOT-17", picked.Name)
        Assert.Equal("Born in SK", picked.Description(1))
        Assert.Equal("Cut in AT", picked.Description(40))
    End Sub

End Class
