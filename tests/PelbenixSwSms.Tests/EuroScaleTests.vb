Imports System.IO
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' Sending to a EuroScale and reading its tickets, through the driver stand-in ElbeNix.Garrenia.
''' Each test makes its own shop, section and scale at 127.000.000.001 on a port of its own, so
''' each has a stand-in scale of its own.
''' </summary>
<Collection("Program")>
Public Class EuroScaleTests

    ''' <summary>
    ''' Each NewSection call moves this up by 10. The first section gets port 7110 and its scales
    ''' 7111, 7112 and so on, so every test in a run talks to scales on ports of its own.
    ''' </summary>
    Private Shared NextPort As Integer = 7100

#Region "Helpers"
    ''' <summary>The program's main window, as the test project reaches its default instance.</summary>
    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' A new shop and section at 127.000.000.001 (its common scale on port P), made through their
    ''' dialogs and selected as the navigator selects them; its scales get ports P+1, P+2...
    ''' </summary>
    Private Shared Function NewSection() As cSection
        ' Turns the EuroScale option on before the dialogs run.
        EpCom.EoEuroscale = True
        NextPort += 10
        Dim Port As String = NextPort.ToString
        ' The handler fills the shop dialog when it opens and presses OK. EpCom.AddShop leaves the
        ' new shop in EpCom.Shop, which is read next.
        Using New DialogAnswers(Sub(f As Form)
                                    CType(f, frmShop).txtShopName.Text = "Shop " & Port
                                    CType(f, frmShop).btnOk.PerformClick()
                                End Sub)
            EpCom.AddShop()
        End Using
        ' The section dialog adds to the selected shop, so the new shop is selected first, by Id.
        EpCom.SelectedShop = New cShop
        EpCom.SelectedShop.Id = EpCom.Shop.Id
        Using New DialogAnswers(Sub(f As Form)
                                    Dim s As frmSection = CType(f, frmSection)
                                    s.txtSectionName.Text = "Section " & Port
                                    s.txtSectionNumber.Text = "1"
                                    s.txtSectionIpAdress.Text = "127.000.000.001"
                                    s.txtSectionPort.Text = Port
                                    s.btnOk.PerformClick()
                                End Sub)
            EpCom.AddSection()
        End Using
        Dim Section As cSection = Nothing
        ' The new section is found by its name, which is unique thanks to the port, among the
        ' sections the shop tree holds.
        For Each x As cSection In EpCom.Shops(EpCom.SelectedShop.Id.ToString).Sections
            If x.Name = "Section " & Port Then Section = x
        Next
        ' Selecting the section by Id lets AddScale put the new scales into it.
        EpCom.SelectedSection = New cSection
        EpCom.SelectedSection.Id = Section.Id
        Return Section
    End Function

    ''' <summary>
    ''' A new EuroScale in the selected section, made through its dialog (Fill sets more of it before
    ''' its OK) and then selected; the returned scale is the one the shop tree holds.
    ''' </summary>
    Private Shared Function AddEuroScale(ByVal Section As cSection, Optional ByVal Fill As Action(Of frmScale) = Nothing) As cScale
        ' Port = section port + scales already in the section. The common scale counts as one, so
        ' in a section on 7110 the first EuroScale gets 7111 and the second 7112.
        Dim Port As String = (CInt(Section.Port) + Section.Scales.Count).ToString
        Using New DialogAnswers(Sub(f As Form)
                                    Dim s As frmScale = CType(f, frmScale)
                                    ' Index 0 of the device list gives a EuroScale.
                                    s.cboDeviceType.SelectedIndex = 0
                                    s.txtScaleName.Text = "Scale " & Port
                                    s.txtScaleIpAdress.Text = "127.000.000.001"
                                    s.txtScalePort.Text = Port
                                    ' Fill runs after these defaults, so it can change them, as
                                    ' the refused-address test does with the address.
                                    If Fill IsNot Nothing Then Fill(s)
                                    s.btnOk.PerformClick()
                                End Sub)
            EpCom.AddScale()
        End Using
        Dim Scale As cScale = Nothing
        For Each x As cScale In Section.Scales
            ' The name made from the port picks the new scale out of the section's scales.
            If x.Name = "Scale " & Port Then Scale = x
        Next
        SelectScale(Scale)
        Return Scale
    End Function

    Private Shared Function NewEuroScale(Optional ByVal Fill As Action(Of frmScale) = Nothing) As cScale
        Return AddEuroScale(NewSection(), Fill)
    End Function

    Private Shared Sub SelectScale(ByVal Scale As cScale)
        ' Selection is by Id, on new objects. A new empty family replaces any family an earlier
        ' test selected.
        EpCom.SelectedScale = New cScale
        EpCom.SelectedScale.Id = Scale.Id
        EpCom.SelectedFamily = New cFamily
    End Sub

    ''' <summary>
    ''' What the stand-in scale at the scale's address holds (ElbeNix.Garrenia.Scale): the name
    ''' Garrenia stands both in 002 (the stand-in) and in 001 (the interop), so it is reached by reflection.
    ''' </summary>
    Private Shared Function Held(ByVal Scale As cScale) As Object
        Return GetType(cScale).Assembly.GetType("ElbeNix.Garrenia").GetMethod("Scale").Invoke(Nothing, {Scale.IpAdress & ":" & Scale.Port})
    End Function

    Private Shared Function HeldItems(ByVal Scale As cScale) As SortedDictionary(Of Integer, ElbeNix.Garrenia_FullItem)
        ' Items are keyed by item code, not by PLU: PLU 2 with code 102 is held under 102. The
        ' keys are sorted, so the arrays compared below are in code order.
        Return CType(Held(Scale).Items, SortedDictionary(Of Integer, ElbeNix.Garrenia_FullItem))
    End Function

    ''' <summary>A PLU added to the selected scale through the PLU dialog (new PLUs are marked modified).</summary>
    Private Shared Function AddArticle(ByVal Plu As Integer, ByVal Code As Integer, ByVal Name As String, Optional ByVal ToSection As Boolean = False) As cArticle
        ' Every PLU is entered at price 1.25, which the scale holds as 125.
        Using New DialogAnswers(Sub(f As Form)
                                    Dim p As frmPlu = CType(f, frmPlu)
                                    p.txtPluNumber.Text = Plu.ToString
                                    p.txtCode.Text = Code.ToString
                                    p.txtName.Text = Name
                                    p.txtPrice.Text = "1.25"
                                    p.btnOk.PerformClick()
                                End Sub)
            ' EpCom.AddArticle leaves the new PLU in EpCom.Article. ToSection True is used only to
            ' add a PLU to the common scale.
            EpCom.AddArticle(True, ToSection)
        End Using
        Return EpCom.Article
    End Function

    ''' <summary>Lets the program's timers and workers run until Condition holds (at most 20 s).</summary>
    Private Shared Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        ' Polls every 20 ms and lets DoEvents run the window's timers and background completions.
        ' It checks Condition once more after the 20 seconds, so a success at the very end still
        ' counts.
        Dim Until As Date = Now.AddSeconds(20)
        While Not Condition() AndAlso Now < Until
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Condition()
    End Function

    ''' <summary>A ticket file put in the stand-in scale's ticket folder, as the scale's header describes.</summary>
    Private Shared Sub PutTicket(ByVal Scale As cScale, ByVal Name As String, ByVal ParamArray Lines() As String)
        ' The folder is whatever the held scale reports, and it is created if missing.
        Directory.CreateDirectory(CStr(Held(Scale).TicketFolder))
        File.WriteAllLines(Path.Combine(CStr(Held(Scale).TicketFolder), Name), Lines)
    End Sub

    ''' <summary>The ticket scale of the tree with its own ticket folder, saved as the scale panel saves it.</summary>
    Private Shared Function TicketScale(ByVal Scale As cScale, ByVal FileType As cScale.TextFileTypes) As String
        ' The program writes its ticket files into a folder named after the scale's port, under
        ' the fixture folder, so tests never share output files.
        Dim Folder As String = Path.Combine(ProgramFixture.Folder, "Tickets", Scale.Port)
        Directory.CreateDirectory(Folder)
        Scale.FolderPath = Folder
        Scale.TextFileType = FileType
        DataStore.UpdateScale(Scale)
        ' The scale is selected again by Id after the save, so the ticket actions use the saved
        ' folder and file type.
        SelectScale(Scale)
        Return Folder
    End Function

    Private Shared Function Query(ByVal Sql As String) As DataTable
        Dim Table As New DataTable
        ' A SQLite connection of its own, opened for each query on the program's database file,
        ' which keeps its .mdb name.
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(ProgramFixture.Folder, "Data", "EpCom.mdb"))
            Connection.Open()
            Using Adapter As New Mono.Data.Sqlite.SqliteDataAdapter(Sql, Connection)
                Adapter.Fill(Table)
            End Using
        End Using
        Return Table
    End Function
#End Region

#Region "PLUs"
    <Fact>
    Public Sub SendAllPlusErasesTheScaleAndSendsEveryPlu()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        AddArticle(2, 102, "Ham")
        ' Code 999 was never sent by the program. Sending all must remove it, because the scale is
        ' erased first.
        HeldItems(Scale)(999) = New ElbeNix.Garrenia_FullItem With {.Code = 999}

        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)

        ' Only codes 101 and 102 are left. The name is held in capitals ("Ham" becomes "HAM"),
        ' with PLU 2 and price 1.25 held as 125.
        Assert.Equal({101, 102}, HeldItems(Scale).Keys.ToArray())
        Assert.Equal("HAM", HeldItems(Scale)(102).Text)
        Assert.Equal(2, HeldItems(Scale)(102).Plu)
        Assert.Equal(125, HeldItems(Scale)(102).Price)
    End Sub

    <Fact>
    Public Sub SendModifiedPlusSendsOnlyWhatChangedSinceTheLastSendAndKeepsTheRest()
        Dim Scale As cScale = NewEuroScale()
        ' Code 999 is held before any send and must survive, because a Modified send does not
        ' erase.
        HeldItems(Scale)(999) = New ElbeNix.Garrenia_FullItem With {.Code = 999}
        AddArticle(1, 101, "Salami")
        EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, EpCom.SelectedScale)
        ' After the first send, the held text of 101 is changed. If the second send sent 101
        ' again, this text would be overwritten.
        Dim Sent As ElbeNix.Garrenia_FullItem = HeldItems(Scale)(101)
        Sent.Text = "AS SENT BEFORE"
        HeldItems(Scale)(101) = Sent

        AddArticle(2, 102, "Ham")
        EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, EpCom.SelectedScale)

        ' All three codes remain: 102 was added, 101 was left as it was, and 999 was kept.
        Assert.Equal({101, 102, 999}, HeldItems(Scale).Keys.ToArray())
        Assert.Equal("AS SENT BEFORE", HeldItems(Scale)(101).Text)
    End Sub

    <Fact>
    Public Sub SendSelectedPlusSendsTheCheckedOnes()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        Dim Ham As cArticle = AddArticle(2, 102, "Ham")
        ' Ham is selected and checked in the article list, so the Selected send has exactly one
        ' PLU.
        EpCom.SelectedArticle.Id = Ham.Id
        EpCom.SelectArticle(True)

        EpCom.SendScalesPluToScale(cApplication.PluToSend.Selected, False, EpCom.SelectedScale)

        Assert.Equal({102}, HeldItems(Scale).Keys.ToArray())
    End Sub

    <Fact>
    Public Sub CheckItemBeforeSendQueriesTheScaleAndLogsWhatItSends()
        Dim Scale As cScale = NewEuroScale()
        ' A new EuroScale has CheckItemBeforSend on, so each PLU is queried on the scale before it
        ' is sent.
        Assert.True(EpCom.SelectedScale.CheckItemBeforSend)
        ' The scale already holds code 101 with PLU 7. After the send it holds PLU 1, the
        ' article's own.
        HeldItems(Scale)(101) = New ElbeNix.Garrenia_FullItem With {.Code = 101, .Plu = 7}
        AddArticle(1, 101, "Salami")

        EpCom.SendScalesPluToScale(cApplication.PluToSend.Modified, False, EpCom.SelectedScale)

        Assert.Equal(1, HeldItems(Scale)(101).Plu)
        Dim Status As TextBox = Pelbenix.Sw.Sms.My.MyProject.Forms.PLUSendForm.txtStatus
        ' The status box logs each PLU as "PLU 0001", then the query's result and what was done.
        Assert.StartsWith("PLU 0001 | PLU neexistuje - odoslané", Status.Text)

        ' The scale drops the line as the article goes out: the send is not reported as done.
        Dim Driver As Object = GetType(cApplication).GetProperty("EuroScale", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(EpCom)
        ' Reset runs each time the status text changes, that is, while the send is under way. The
        ' handler is removed in Finally, so later sends are not cut.
        Dim Drop As EventHandler = Sub() Driver.Reset()
        AddHandler Status.TextChanged, Drop
        Try
            EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)
        Finally
            RemoveHandler Status.TextChanged, Drop
        End Try
        Assert.False(EpCom.OK)
        ' The failed send leaves EpCom.OK False and error 1004 in the first progress row.
        Assert.Equal(EpCom.ErrorDescription(1004), Main.lvProgress.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub AScaleThatRefusesItsAddressGetsNothingAndTheProgressListSaysWhy()
        ' The scale is set to 127.000.000.999. The send then fails with error 103, and no held
        ' scale exists at that address.
        Dim Scale As cScale = NewEuroScale(Sub(f) f.txtScaleIpAdress.Text = "127.000.000.999")
        AddArticle(1, 101, "Salami")

        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)

        Assert.False(EpCom.OK)
        Assert.Equal(EpCom.ErrorDescription(103), Main.lvProgress.Items(0).SubItems(2).Text)
        Assert.Null(Held(Scale))
    End Sub

    <Fact>
    Public Sub AutoContinueTimerConfiguresTheScaleAgainAfterFiveTicksOfAQuery()
        Dim Scale As cScale = NewEuroScale()
        Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The timer's tick handler is called by hand through reflection, with StartQuerying set as
        ' it is during a query.
        Dim Driver As Object = GetType(cApplication).GetProperty("EuroScale", Flags).GetValue(EpCom)
        Dim Tick As Reflection.MethodInfo = GetType(cApplication).GetMethod("AutoContinueTimer_Tick", Flags)
        ' After Reset, a send returns 1004. Ticks 1 to 4 leave it that way, and the fifth
        ' configures the scale again.
        Driver.Reset()
        GetType(cApplication).GetField("StartQuerying", Flags).SetValue(EpCom, True)
        Try
            For i As Integer = 1 To 4
                Tick.Invoke(EpCom, {Nothing, EventArgs.Empty})
            Next
            ' After four ticks a send still fails with 1004.
            Assert.Equal(1004, Driver.Send_Vat(New ElbeNix.Garrenia_Vat With {.type1 = 1}))
            Tick.Invoke(EpCom, {Nothing, EventArgs.Empty})
            Assert.Equal(0, Driver.Send_Vat(New ElbeNix.Garrenia_Vat With {.type1 = 5}))
            ' After the fifth tick, the VAT send returns 0 and type 5 is held on the scale.
            Assert.Equal(5, Held(Scale).Vat.type1)
        Finally
            ' StartQuerying is cleared and the driver reset in Finally, so a failed assert does
            ' not leave the tick querying during later tests.
            GetType(cApplication).GetField("StartQuerying", Flags).SetValue(EpCom, False)
            Driver.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub ClearAllPlusEmptiesTheScaleOnlyWhenConfirmed()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)

        ' Cancel to the confirmation leaves 101 held. Only OK empties the scale.
        Using New DialogAnswers(DialogResult.Cancel)
            Main.tsBtnClearAllPLUs.PerformClick()
        End Using
        Assert.Equal({101}, HeldItems(Scale).Keys.ToArray())

        Using New DialogAnswers(DialogResult.OK)
            Main.tsBtnClearAllPLUs.PerformClick()
        End Using
        Assert.Empty(HeldItems(Scale))
    End Sub

    <Fact>
    Public Sub DeleteInScaleErasesTheChosenPlu()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        Dim Ham As cArticle = AddArticle(2, 102, "Ham")
        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)

        ' Yes answers the confirmation. The article is picked by Id, and only its code, 102, is
        ' erased.
        Using New DialogAnswers(DialogResult.Yes)
            EpCom.DeleteArticleInEuroScale(Ham.Id)
        End Using

        Assert.Equal({101}, HeldItems(Scale).Keys.ToArray())
    End Sub
#End Region

#Region "Other data"
    <Fact>
    Public Sub CustomersAllSendsTheCustomersAndNotTheTraceability()
        Dim Scale As cScale = NewEuroScale()
        ' The traceability is listed in the content view first, so it exists when the customers
        ' are sent, and it must not go out with them.
        EpCom.ListTraceability(Main.lvContent)
        Using New DialogAnswers(Sub(f As Form)
                                    Dim c As frmCustomer = CType(f, frmCustomer)
                                    c.txtNumber.Text = "5"
                                    c.txtName.Text = "Jana"
                                    c.txtData1.Text = "Street 1"
                                    c.btnOk.PerformClick()
                                End Sub)
            EpCom.AddCustomer(True, False)
        End Using

        Main.tsBtnSendCustomersAll.PerformClick()

        ' The customer is held under its number 5. Its first two fields are the name and the first
        ' data line.
        Assert.Equal({"Jana", "Street 1"}, CType(Held(Scale).Clients(5), String()).Take(2).ToArray())
        Assert.Empty(Held(Scale).Traceabilities)
    End Sub

    <Fact>
    Public Sub TraceabilityAllSendsEveryTraceabilityOfTheScale()
        Dim Scale As cScale = NewEuroScale()
        EpCom.ListTraceability(Main.lvContent)

        Main.tsBtnSendTraceabilityAll.PerformClick()

        ' All 250 traceabilities are sent. Number 250 is held with a 41-character description.
        Assert.Equal(250, Held(Scale).Traceabilities.Count)
        Assert.Equal(41, CType(Held(Scale).Traceabilities(250), ElbeNix.Trazabilidad).DescTraza.Length)
    End Sub

    <Fact>
    Public Sub SendAllToOneScaleSendsPlusBarcodesHeadingsOffersAndVat()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        Dim s As cScale = EpCom.SelectedScale
        ' Each data set is read from the store, one value is changed and the set is stored again,
        ' so Send all carries exactly these values.
        DataStore.GetBarcodes(s.Barcodes) : s.Barcodes.NetworkSale = "21CCCCCPPPPP" : DataStore.UpdateBarcodes(s.Barcodes)
        DataStore.GetHeadingsLegends(s.HeadingsLegends) : s.HeadingsLegends(1) = "WELCOME" : DataStore.UpdateHeadingsLegends(s.HeadingsLegends)
        DataStore.GetOffers(s.Offers) : s.Offers.Banner = "SALE" : s.Offers(1) = "HAM -20%" : DataStore.UpdateOffers(s.Offers)
        DataStore.GetVATs(s.VATs) : s.VATs(1) = 2000 : DataStore.UpdateVATs(s.VATs)

        ' One Send all carries the PLUs, barcode format, headings, offers and VAT. VAT 2000 is
        ' held as is.
        Main.cmsiScaleSendAll.PerformClick()

        Assert.Equal({101}, HeldItems(Scale).Keys.ToArray())
        Assert.Equal("21CCCCCPPPPP", Held(Scale).BarCode.Net_Sale)
        Assert.Equal("WELCOME", Held(Scale).HeadingLegend.Heading1)
        Assert.Equal("SALE", Held(Scale).Banners.Banner)
        Assert.Equal("HAM -20%", Held(Scale).Banners.Offers(1))
        Assert.Equal(2000, Held(Scale).Vat.type1)
    End Sub

    <Fact>
    Public Sub SendFreeTextsSendsTheScalesOwnTexts()
        Dim Scale As cScale = NewEuroScale()
        Dim s As cScale = EpCom.SelectedScale
        ' Free text 1 becomes Heading1 and free text 6 becomes Legend1 on the scale, which also
        ' holds mode 1.
        DataStore.GetFreeTexts(s.FreeTexts) : s.FreeTexts(1) = "FRESH" : s.FreeTexts(6) = "DAILY" : DataStore.UpdateFreeTexts(s.FreeTexts)

        Main.tsBtnSendFTX.PerformClick()

        Assert.Equal(1, Held(Scale).FreeText.Mode)
        Assert.Equal("FRESH", Held(Scale).FreeText.Heading1)
        Assert.Equal("DAILY", Held(Scale).FreeText.Legend1)

        ' The Free texts node's own Send sends them as well.
        DataStore.GetFreeTexts(s.FreeTexts) : s.FreeTexts(1) = "FRESHER" : DataStore.UpdateFreeTexts(s.FreeTexts)
        ' Showing the Free texts node makes the context menu's Send act on that node alone.
        ShopSectionScaleTests.ShowNode(Scale.Node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Name.EndsWith("DTA<FTX>")))
        Main.cmsiScaleItemSend.PerformClick()
        Assert.Equal("FRESHER", Held(Scale).FreeText.Heading1)
    End Sub
#End Region

#Region "Sections"
    <Fact>
    Public Sub SectionSendsGoToTheSelectedScalesOrToEveryScale()
        Dim Section As cSection = NewSection()
        Dim First As cScale = AddEuroScale(Section)
        Dim Second As cScale = AddEuroScale(Section)
        ' SelectScale(True) checks the currently selected scale, the second one. The
        ' selected-scales send then reaches only it (modes 0 and 1), and the every-scale send
        ' reaches both (1 and 1).
        EpCom.SelectScale(True)

        Main.cmsiSectionSendSSHel.PerformClick()
        Assert.Equal({0, 1}, {Held(First).HeadingLegend.Mode, Held(Second).HeadingLegend.Mode})

        Main.cmsiSectionSendESHel.PerformClick()
        Assert.Equal({1, 1}, {Held(First).HeadingLegend.Mode, Held(Second).HeadingLegend.Mode})
    End Sub

    <Fact>
    Public Sub TheCommonScalesPlusGoToEveryScaleOfTheSectionButNotToItself()
        Dim Section As cSection = NewSection()
        Dim Common As cScale = Nothing
        For Each x As cScale In Section.Scales
            Common = x
        Next
        ' The common scale made with the section is the last of its Scales and the first node
        ' under the section.
        Assert.Same(Common.Node, Section.Node.Nodes(0))
        ' The program's next start reads the common scale (of no type) back into its tree.
        Dim Restarted As New cShops
        ' A new cShops started from the store must find the common scale and flag it
        ' IsCommonScale.
        Restarted.Start()
        Assert.True(Restarted(Section.ShopId.ToString).Sections(Section.Id.ToString).Scales(Common.Id.ToString).IsCommonScale)
        ' Here it is read again from the store in the same way.
        Common.Id = Common.Id
        SelectScale(Common)
        ' ToSection True adds the PLU to the common scale itself.
        AddArticle(1, 301, "Common", True)
        Dim First As cScale = AddEuroScale(Section)
        Dim Second As cScale = AddEuroScale(Section)

        ' The common scale's PLUs go to every EuroScale in the section. The common scale gets
        ' none, so nothing is held at its address.
        Main.cmsiCommonSendPluAllToEveryScale.PerformClick()

        Assert.Equal({301}, HeldItems(First).Keys.ToArray())
        Assert.Equal({301}, HeldItems(Second).Keys.ToArray())
        Assert.Empty(HeldItems(Common))
    End Sub
#End Region

#Region "Tickets"
    ''' <summary>Ticket NTicket as the stand-in's ticket file holds it: a 31.01.2024 10:15:00 ticket of two lines (4.10 is a price that a float cut to a whole number turns into 409).</summary>
    Private Shared Function TicketLines(ByVal Type As Integer, ByVal NTicket As Integer) As String()
        Return {"T type=" & Type & " NTicket=" & NTicket & " date=310124 Hour=101500 Section=1 Machine=2 Vendor=3 Client=0 amount=1644 Cancelled=0",
                "L Number=1 Item_Code=101 Item_Pes=1500 Item_Price=823 amount=1234 Weighted=1 positive=1 Cancelled=0 BovineCard=0",
                "L Number=2 Item_Code=102 Item_Pes=1000 Item_Price=410 amount=410 Weighted=1 positive=1 Cancelled=0 BovineCard=0"}
    End Function

    ''' <summary>Order and batch numbers entered in the tickets bar and applied, global or for the selected scale.</summary>
    Private Shared Sub ApplyOrderAndBatch(ByVal UseGlobal As Boolean, ByVal Order As String, ByVal Batch As String)
        ' Both global flags are set together. Only the matching pair of text boxes is filled, and
        ' Apply saves them.
        EpCom.Settings.UseGlobalOrderNumber = UseGlobal
        EpCom.Settings.UseGlobalBatchNumber = UseGlobal
        If UseGlobal Then
            Main.tsTxtOrderGlobal.Text = Order
            Main.tsTxtBatchGlobal.Text = Batch
        Else
            Main.tsTxtOrderLocal.Text = Order
            Main.tsTxtBatchLocal.Text = Batch
        End If
        Main.tsBtnApply.PerformClick()
    End Sub

    <Fact>
    Public Sub ReadTicketsOnceStoresATicketOfSeveralLinesWritesItsV1FileAndListsIt()
        ' The ticket number is the scale's port, so each test's tickets have their own numbers in
        ' the shared database.
        EpCom.EoTickets = True
        Dim Scale As cScale = NewEuroScale()
        Dim Folder As String = TicketScale(Scale, cScale.TextFileTypes.FileType_V1)
        Dim Number As Integer = CInt(Scale.Port)
        ApplyOrderAndBatch(True, "O" & Number, "B1")
        ' Apply stores the global order as the last global order number.
        Assert.Equal("O" & Number, EpCom.Settings.LastGlobalOrderNumber)
        PutTicket(Scale, "1.txt", TicketLines(2, Number))

        ' The read runs in the background. The button is disabled while it runs and enabled again
        ' when it ends.
        Main.tsBtnManualReadTickets2.PerformClick()
        Assert.True(WaitFor(Function() Main.tsBtnManualReadTickets2.Enabled))

        Dim Tickets As DataTable = Query("SELECT ID, TicketLines, OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number)
        Assert.Equal(1, Tickets.Rows.Count)
        ' One ticket row with 2 lines, carrying the global order and batch.
        Assert.Equal({2L, "O" & Number, "B1"}, {CLng(Tickets.Rows(0)("TicketLines")), Tickets.Rows(0)("OrderNumber"), Tickets.Rows(0)("BatchNumber")})
        Dim Items As DataTable = Query("SELECT ProductCode FROM TicketItems WHERE TicketId = " & Tickets.Rows(0)("ID").ToString & " ORDER BY ItemNumber")
        Assert.Equal({101L, 102L}, Items.Rows.Cast(Of DataRow).Select(Function(r) CLng(r("ProductCode"))).ToArray())
        ' Each V1 line holds: order; batch; date and six-digit ticket number; date; time; code
        ' padded to 6 digits; weight to 7; price to 7; amount to 9. For example, code 101 becomes
        ' 000101 and weight 1500 becomes 0001500.
        Assert.Equal({"O" & Number & ";B1;240131" & Number.ToString("000000") & ";240131;101500;000101;0001500;0000823;000001234",
                      "O" & Number & ";B1;240131" & Number.ToString("000000") & ";240131;101500;000102;0001000;0000410;000000410"},
                     File.ReadAllLines(Path.Combine(Folder, "O" & Number & ".txt")))
        ' The file that was read is renamed with ".read" added, so it is not read again.
        Assert.True(File.Exists(Path.Combine(CStr(Held(Scale).TicketFolder), "1.txt.read")))
        ' Both lines appear in the last tickets view under the date and the six-digit number.
        Assert.True(WaitFor(Function() Main.lvLastTickets.Items.Cast(Of ListViewItem).Count(Function(i) i.SubItems(1).Text = "240131" & Number.ToString("000000")) = 2))

        ' A ticket folder that is gone: the file that cannot be written is logged.
        Directory.Delete(Folder, True)
        PutTicket(Scale, "2.txt", TicketLines(2, Number))
        Main.tsBtnManualReadTickets2.PerformClick()
        Assert.True(WaitFor(Function() Main.tsBtnManualReadTickets2.Enabled))
        Assert.Contains(File.ReadAllLines(Path.Combine(ProgramFixture.Folder, "EpCom.erl")), Function(l) l.Contains("mShops_NewTicket") AndAlso l.Contains(Folder))
    End Sub

    <Fact>
    Public Sub ReadTicketsOnceWithTheScalesOwnNumbersStoresAndFilesTheTicketsUnderThem()
        EpCom.EoTickets = True
        Dim Scale As cScale = NewEuroScale()
        Dim Folder As String = TicketScale(Scale, cScale.TextFileTypes.FileType_V1)
        Dim Number As Integer = CInt(Scale.Port)
        ApplyOrderAndBatch(True, "ORD" & Number, "B55")
        Try
            ' With the global flags off, the scale's own order and batch apply. Finally restores
            ' global use for the tests that follow.
            ApplyOrderAndBatch(False, "PS" & Number, "PB1")
            PutTicket(Scale, "1.txt", TicketLines(2, Number))
            Main.tsBtnManualReadTickets2.PerformClick()
            Assert.True(WaitFor(Function() Main.tsBtnManualReadTickets2.Enabled))
        Finally
            EpCom.Settings.UseGlobalOrderNumber = True
            EpCom.Settings.UseGlobalBatchNumber = True
        End Try

        Dim Tickets As DataTable = Query("SELECT OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number)
        Assert.Equal({"PS" & Number, "PB1"}, {Tickets.Rows(0)("OrderNumber"), Tickets.Rows(0)("BatchNumber")})
        ' The V1 file is named after the order used, here the scale's own.
        Assert.True(File.Exists(Path.Combine(Folder, "PS" & Number & ".txt")))
    End Sub

    <Fact>
    Public Sub ReadTicketsWritesEachSaleTicketToItsPdaFileAndListsIt()
        EpCom.EoTickets = True
        EpCom.EoTicketsPda = True
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        ' The file type and folder are chosen in the scale's settings panel, as a user does.
        Dim Folder As String = Path.Combine(ProgramFixture.Folder, "Tickets", Scale.Port)
        Directory.CreateDirectory(Folder)
        Main.tvNavigator.SelectedNode = Scale.Node
        ' The folder and file type are set in the settings panel while the scale's node is
        ' selected, and OK saves them.
        Main.txtTicketFolder.Text = Folder
        Main.rbTextFileType_PDA.Checked = True
        ' With automatic reading off, an empty interval box keeps the interval and the rest is saved.
        Main.txtInterval.Text = ""
        Main.btnOk.PerformClick()
        Dim Number As Integer = CInt(Scale.Port)
        PutTicket(Scale, "1.txt", TicketLines(0, Number))

        Main.tsBtnManualReadTickets2.PerformClick()
        Assert.True(WaitFor(Function() Main.tsBtnManualReadTickets2.Enabled))

        ' The PDA file name ends in "#" and the six-digit ticket number.
        Dim Pda() As String = Directory.GetFiles(Folder, "*#" & Number.ToString("000000") & ".pda")
        Assert.Single(Pda)
        ' A PDA line holds "A001", the name padded to 12, the code to 13, the weight to 6 and the
        ' price to 7, then zero fields, 20 spaces and "01". Code 102 has no article on this scale,
        ' so its name shows as question marks.
        Assert.Equal({"A001" & "Salami      " & "0000000000101" & "001500" & "0000823" & "00000000" & "00000" & Space(20) & "01",
                      "A001" & "????????????" & "0000000000102" & "001000" & "0000410" & "00000000" & "00000" & Space(20) & "01"}, File.ReadAllLines(Pda(0)))
        Assert.True(WaitFor(Function() Main.lvPdaTickets.Items.Cast(Of ListViewItem).Any(Function(i) i.SubItems(3).Text = Number.ToString("000000"))))
    End Sub

    <Fact>
    Public Sub ATicketTheScaleCannotReadEndsTheReadingAndStaysOnTheScale()
        EpCom.EoTickets = True
        Dim Scale As cScale = NewEuroScale()
        TicketScale(Scale, cScale.TextFileTypes.FileType_V1)
        ' A header whose NTicket is not a number.
        PutTicket(Scale, "1.txt", "T type=2 NTicket=oops")

        Main.tsBtnManualReadTickets2.PerformClick()
        Assert.True(WaitFor(Function() Main.tsBtnManualReadTickets2.Enabled))

        ' The file is not renamed: it stays on the scale under its own name, and the read still
        ' ends.
        Assert.True(File.Exists(Path.Combine(CStr(Held(Scale).TicketFolder), "1.txt")))
    End Sub

    <Fact>
    Public Sub ClearTicketsReadsThemFirstAndThenErasesTheScalesTickets()
        EpCom.EoTickets = True
        Dim Scale As cScale = NewEuroScale()
        TicketScale(Scale, cScale.TextFileTypes.FileType_V1)
        Dim Number As Integer = CInt(Scale.Port)
        PutTicket(Scale, "1.txt", TicketLines(2, Number))

        Using New DialogAnswers(DialogResult.Yes)
            Main.tsBtnManualClearTickets2.PerformClick()
            ' Yes confirms. The wait ends only when the button is enabled again and the scale's
            ' ticket folder is empty.
            Assert.True(WaitFor(Function() Main.tsBtnManualClearTickets2.Enabled AndAlso Not Directory.EnumerateFiles(CStr(Held(Scale).TicketFolder)).Any()))
        End Using

        ' The ticket was read and stored before the erase.
        Assert.Equal(1, Query("SELECT ID, TicketLines, OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number).Rows.Count)
    End Sub

    <Fact>
    Public Sub AutomaticReadingReadsTheScaleUntilStoppedWithItsOwnOrderAndBatch()
        EpCom.EoTickets = True
        ' Automatic reading is turned on in the scale's dialog.
        Dim Scale As cScale = NewEuroScale(Sub(f) f.chkAutomaticTicketReading.Checked = True)
        TicketScale(Scale, cScale.TextFileTypes.FileType_V1)
        ApplyOrderAndBatch(False, "L1", "LB")
        Dim Number As Integer = CInt(Scale.Port)
        PutTicket(Scale, "1.txt", TicketLines(2, Number))

        Main.tsBtnStartAutomaticTicketReading2.PerformClick()
        Try
            Assert.True(WaitFor(Function() Query("SELECT ID, TicketLines, OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number).Rows.Count = 1))
            ' A second ticket put on the scale while reading is on is picked up as well.
            PutTicket(Scale, "2.txt", TicketLines(2, Number + 1))
            Assert.True(WaitFor(Function() Query("SELECT ID, TicketLines, OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number + 1).Rows.Count = 1))
        Finally
            Main.tsBtnStopAutomaticTicketReading2.PerformClick()
            EpCom.Settings.UseGlobalOrderNumber = True
            EpCom.Settings.UseGlobalBatchNumber = True
        End Try
        ' Once stopped, ticket 3 is not read: after half a second and a DoEvents it is still on
        ' the scale under its own name.
        Assert.True(WaitFor(Function() Main.tsBtnStartAutomaticTicketReading2.Enabled))
        PutTicket(Scale, "3.txt", TicketLines(2, Number + 2))
        Threading.Thread.Sleep(500)
        System.Windows.Forms.Application.DoEvents()

        ' The automatic read used the scale's own order, L1.
        Assert.Equal("L1", Query("SELECT ID, TicketLines, OrderNumber, BatchNumber FROM Tickets WHERE TicketNumber = " & Number + 1).Rows(0)("OrderNumber"))
        Assert.True(File.Exists(Path.Combine(CStr(Held(Scale).TicketFolder), "3.txt")))
    End Sub
#End Region

#Region "Debug window"
    <Fact>
    Public Sub DebugWindowErasesAnItemAndSendsTraceabilityQueriesAnItemAndSendsACard()
        Dim Scale As cScale = NewEuroScale()
        AddArticle(1, 101, "Salami")
        AddArticle(2, 102, "Ham")
        EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, EpCom.SelectedScale)
        ' The debug window works on the selected scale. Erase mode 1 with number 102 removes that
        ' item, leaving 101.
        Using Window As New DebugForm
            Window.Show()
            Window.txtEraseItemMode.Text = "1"
            Window.txtEraseItemNumber.Text = "102"
            Window.btnEraseItem.PerformClick()
            Assert.Equal({101}, HeldItems(Scale).Keys.ToArray())

            ' Button1 sends traceability 1 and card 1 and queries item 101. The results box shows
            ' the query's answer.
            Window.Button1.PerformClick()
            Assert.Equal("Trazabilidad ID", CType(Held(Scale).Traceabilities(1), ElbeNix.Trazabilidad).Id)
            Assert.Equal(2, CType(Held(Scale).Cards(1), ElbeNix.Garrenia_Card).Age)
            Assert.Contains("RESULT Query_Item_GA : 0001010001", Window.txtResults.Text)
        End Using
    End Sub
#End Region

End Class
