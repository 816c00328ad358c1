Imports Xunit
Imports Pelbenix.Sw.Sms
Imports Pelbenix.Sw.Sms.Tests.ShopSectionScaleTests

''' <summary>
''' Dallaza Argeo indicators over a serial line: the program's jobs, through DallazaScale, against
''' the stand-in device (SerialScaleDevice), which checks each record's check digits and keeps the
''' records per database (0 products, 1 ingredients, 3 tares, 4 customers of an EGT-AF05) and slot.
''' </summary>
<Collection("Program")>
Public Class DallazaTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this sets the Dallaza Argeo
    ''' option before every test here. The Program collection runs these tests one after another
    ''' with the other classes that share the main window and database, so no other test changes the
    ''' option while one of these runs.
    ''' </summary>
    Public Sub New()
        EpCom.EoDallazaArgeo = True
    End Sub

    ''' <summary>
    ''' The main window's default instance. The tests press its toolbar buttons and read its labels
    ''' and progress list, so every assertion sees the window's state after the send it just ran.
    ''' </summary>
    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Makes a Dallaza scale on the device and sets how its memory is split and how many ingredient
    ''' slots a PLU gets. It stores the scale and returns the object that
    ''' SerialScaleDevice.SelectScale gives back, which the tests use from then on. The tests pass
    ''' -1 with Dynamic, 1 with FixedProducts and leave the default 0 with ProductsOnly.
    ''' </summary>
    Private Shared Function NewScale(ByVal Device As SerialScaleDevice, ByVal Mode As DallazaScale.MemoryAllocationModes, Optional ByVal IngredientsPerPLU As Integer = 0) As cScale
        Dim Scale As cScale = Device.NewScale(cScale.ScaleType.DallazaArgeo)
        Scale.MemoryMode = Mode
        Scale.IngredientsPerPLUCount = IngredientsPerPLU
        ' The store is updated before the scale is selected. Tests that change the scale
        ' afterwards, such as the products limit below, save it and select it again in the same
        ' order.
        DataStore.UpdateScale(Scale)
        Return SerialScaleDevice.SelectScale(Scale)
    End Function

    <Fact>
    Public Sub SendPLUsWritesProductsWithTheirIngredients()
        Using Device As New SerialScaleDevice()
            ' The articles are numbered 11 and 12 in the program, but the D0 record keys show them
            ' going out as PLU slots 1 and 2.
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.Dynamic, -1)
            Dim Bread As cArticle = SerialScaleDevice.AddArticle(Scale, 11, "Bread")
            SerialScaleDevice.AddArticle(Scale, 12, "Rolls")
            ' "Erase the PLUs in the scale first?" No.
            Using answers As New DialogAnswers(DialogResult.No)
                Main.tsBtnSendPLUsAll.PerformClick()
                Assert.Contains(answers.Texts, Function(t) t.StartsWith("Zmazanie"))
            End Using
            ' The PLUs get slots 1, 2 (ReAssignPluNumbers), each text line an ingredient slot, a blank
            ' line before a text a blank one; the product lists its ingredients' slots.
            Assert.Equal("Bread;;;;;0;;;;;;0;W;12.34;0;0;;00000001;;;;;;-1;;;;0;;;;;;", Device.Held("D0,0001"))
            ' With Bread's text in ingredient slot 1, Rolls' text sits in slot 3, because the
            ' blank line ahead of it takes slot 2.
            Assert.Equal("Bread text;", Device.Held("D1,0001"))
            Assert.Equal("Rolls text;", Device.Held("D1,0003"))

            ' A first product without texts takes no slot: the next one's start at the first.
            Bread.Texts(1) = ""
            ' The article is saved so that the second send reads it without its text. That send is
            ' again answered No, so the records are rewritten without an erase first.
            DataStore.UpdateArticle(Bread)
            Using answers As New DialogAnswers(DialogResult.No)
                Main.tsBtnSendPLUsAll.PerformClick()
            End Using
            ' Slot 1 now holds Rolls' text, because Bread no longer takes any ingredient slot.
            Assert.Equal("Rolls text;", Device.Held("D1,0001"))
        End Using
    End Sub

    <Fact>
    Public Sub SendPLUsStopsWhenTheMemoryCheckFindsALimitPassed()
        Using Device As New SerialScaleDevice()
            ' ProductsOnly with room for one product, and then two articles, so the memory check
            ' finds the limit passed before anything goes out.
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            Scale.ProductsCount = 1
            DataStore.UpdateScale(Scale)
            ' The scale is selected again after the save, so the object used from here on carries
            ' ProductsCount 1.
            Scale = SerialScaleDevice.SelectScale(Scale)
            SerialScaleDevice.AddArticle(Scale, 21, "Milk")
            SerialScaleDevice.AddArticle(Scale, 22, "Cream")
            ' OK dismisses the memory check's message. Each recorded text is cut at its first
            ' colon, and the list must equal the one title, so exactly one dialog may appear.
            Using answers As New DialogAnswers(DialogResult.OK)
                Main.tsBtnSendPLUsAll.PerformClick()
                ' The message of the memory check (its title).
                Assert.Equal({EpCom.MUI.UiText(1044)}, answers.Texts.Select(Function(t) t.Substring(0, t.IndexOf(":"c))))
            End Using
            ' An empty device log shows that not even the version request reached the indicator:
            ' the check stops the send before the port is used.
            Assert.Equal("", Device.Log)
            ' The label shows articles wanted against slots available, 2 against 1 here. The
            ' scale's name in the agenda turns red.
            Assert.Equal("2 / 1", Main.lblDallazaMaxArticlesAvailable.Text)
            Assert.Equal(Color.Red, Main.tsLblScaleNameAgenda.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub MemoryStatusListsTheArticlesWhoseTextIsTooLong()
        Using Device As New SerialScaleDevice()
            ' FixedProducts with one ingredient slot per PLU. Soup gets a 31-character text and
            ' Salt the default one, and only Soup is expected in the list of texts over the limit.
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.FixedProducts, 1)
            SerialScaleDevice.AddArticle(Scale, 31, "Soup", New String("x"c, 31))
            SerialScaleDevice.AddArticle(Scale, 32, "Salt")
            ' Runs the memory check alone, for all PLUs, with no send button pressed.
            Main.DoDallazaScaleMemoryStatus(cApplication.PluToSend.All, True)
            ' The two articles fit within 1000 product slots, so only the text length fails the
            ' check.
            Assert.Equal("2 / 1000", Main.lblDallazaMaxArticlesAvailable.Text)
            Assert.Equal("1", Main.lblDallazaActualTextOver.Text)
            Assert.Equal({"Soup"}, Main.lvArticlesOver.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            ' The text that is too long sets the ingredients error flag on the scale object and
            ' turns the agenda name red, as the products limit did above.
            Assert.True(Scale.Error_MaxIngredientsReached)
            Assert.Equal(Color.Red, Main.tsLblScaleNameAgenda.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub ADallazaScaleHasTaresAndCustomersAndAPelravioScaleNoCustomers()
        ' The shop tree helpers come from ShopSectionScaleTests. The child node names of each
        ' scale carry a three-letter data code after "DTA<".
        Dim Section As TreeNode = AddSection(AddShop("Types shop"), "Types section", "1")
        ' Takes the three characters after "DTA<" from each child node's name, in tree order. For
        ' example, a name ending in DTA<TAR> gives TAR.
        Dim DataCodes = Function(Scale As TreeNode) Scale.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name.Substring(n.Name.IndexOf("DTA<") + 4, 3)).ToArray()
        ' The Dallaza scale has a CLI node for customers. The Pelravio scale has KEY, VAT, BAR,
        ' HEL and PKD nodes but no CLI.
        Assert.Equal({"PLU", "TAR", "CLI", "LAB"}, DataCodes(AddScale(Section, ScaleTypes.DallazaArgeo, "Types dallaza")))
        Assert.Equal({"PLU", "KEY", "TAR", "VAT", "BAR", "HEL", "PKD", "LAB"}, DataCodes(AddScale(Section, ScaleTypes.Pelravio, "Types pelravio")))
    End Sub

    <Fact>
    Public Sub SendCustomersWritesEachCustomer()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            ' Data3 is empty, yet the record keeps its place: each field is followed by a
            ' semicolon, so an empty field shows as two semicolons in a row.
            Dim Customer As New Customer With {.Number = 5, .Name = "Hotel Tatra", .Data1 = "Main 1", .Data2 = "Poprad", .Data3 = "", .Data4 = "SK123"}
            Customer.ShopID = Scale.ShopID
            Customer.ScaleID = Scale.Id
            ' The customer is stored with this scale's shop and scale ids, so the customers send
            ' for this scale finds it.
            DataStore.AddCustomer(Customer, True)
            EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, Scale)
            ' Customer number 5 goes to database 4, slot 0005, its number padded to four digits.
            Assert.Equal("Hotel Tatra;Main 1;Poprad;;SK123;", Device.Held("D4,0005"))
        End Using
    End Sub

    <Fact>
    Public Sub SendTaresWritesTheTenTares()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            ' The scale's tares are read from the store first, so only tare 1 changes. A stored
            ' 1250 goes out as "1.250;", three decimals after dividing by 1000.
            DataStore.GetTares(Scale.Tares)
            Scale.Tares(1) = 1250
            DataStore.UpdateTares(Scale.Tares)
            EpCom.SendScalesTaresToScale(False, Scale)
            Assert.Equal("1.250;", Device.Held("D3,0001"))
            ' Ten D3 records are written, one for each tare, whether set or not.
            Assert.Equal(10, Device.HeldKeys().Where(Function(k) k.StartsWith("D3,")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub ClearAllPLUsEmptiesProductsAndIngredients()
        Using Device As New SerialScaleDevice()
            ' Dynamic allocation with one article. After the send, the device holds the product
            ' and ingredient slots 0 and 1.
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.Dynamic, -1)
            SerialScaleDevice.AddArticle(Scale, 41, "Cheese")
            Using answers As New DialogAnswers(DialogResult.No)
                Main.tsBtnSendPLUsAll.PerformClick()
            End Using
            ' The ingredients are allocated from slot 0: the product's first line is there.
            Assert.Equal({"D0,0001", "D1,0000", "D1,0001"}, Device.HeldKeys())
            Using answers As New DialogAnswers(DialogResult.OK)
                ' OK confirms the clear. Afterwards no record is held, and the log must show a
                ' NULL write at record 1000 of database 0 and at record 0999 of database 1.
                EpCom.ClearAllPlusInScale(Scale)
            End Using
            Assert.Empty(Device.HeldKeys())
            Assert.Contains("WREC,0,1000,NULL,3B", Device.Log)
            Assert.Contains("WREC,1,0999,NULL,3B", Device.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongAcknowledgementIsAnError()
        ' The "wrongslot" device acknowledges a slot other than the one just written. The first
        ' progress row then shows UI text 1196, a colon and the description of error 201.
        Using Device As New SerialScaleDevice("wrongslot")
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            EpCom.SendScalesTaresToScale(False, Scale)
            Assert.Equal(EpCom.MUI.UiText(1196) & ": " & EpCom.ErrorDescription(201), Main.lvProgress.Items(0).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnIndicatorThatDoesNotAnswerTimesOut()
        ' The "silent" device never answers. The send waits between 5 and 8 seconds, reports error
        ' 199, and the log holds only the VER request with no reply.
        Using Device As New SerialScaleDevice("silent")
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            Dim Started As Date = Now
            EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, Scale)
            Assert.InRange((Now - Started).TotalSeconds, 5, 8)
            Assert.Equal(EpCom.ErrorDescription(199), Main.lvProgress.Items(0).SubItems(2).Text)
            Assert.Equal("<- VER" & vbLf & "   (silent)" & vbLf, Device.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownIndicatorIsRefused()
        ' The device reports firmware X-9, which the program does not accept, and the first
        ' progress row shows error 400.
        Using Device As New SerialScaleDevice("firmware=X-9")
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            EpCom.SendScalesCustomersToScale(cApplication.PluToSend.All, False, Scale)
            Assert.Equal(EpCom.ErrorDescription(400), Main.lvProgress.Items(0).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachAcknowledgementIsCheckedAgainstTheSlotJustWritten()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.Dynamic, -1)
            SerialScaleDevice.AddArticle(Scale, 51, "Jam")
            ' The driver is called directly here, in the order the send needs: ingredient
            ' allocation, then the port name, then RequestScale, then SendArticle. Each call
            ' returns 0 when it succeeds.
            EpCom.DoMemoryAlocation_Ingredients(cApplication.PluToSend.All)
            EpCom.Dallaza.PortName = Scale.RS232PortName
            Assert.Equal(0L, EpCom.Dallaza.RequestScale())
            ' The article is taken from the scale's collection under key "1", the PLU slot given
            ' on allocation, not the article number 51.
            Assert.Equal(0L, EpCom.Dallaza.SendArticle(Scale, Scale.Articles("1")))
        End Using
        Using Device As New SerialScaleDevice("wrongslot")
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            SerialScaleDevice.AddArticle(Scale, 52, "Honey")
            EpCom.DoMemoryAlocation_Ingredients(cApplication.PluToSend.All)
            EpCom.Dallaza.PortName = Scale.RS232PortName
            Assert.Equal(0L, EpCom.Dallaza.RequestScale())
            ' With the wrong-slot device, RequestScale still returns 0, but the article's
            ' acknowledgement names another slot, so SendArticle returns 201.
            Assert.Equal(201L, EpCom.Dallaza.SendArticle(Scale, Scale.Articles("1")))
        End Using
    End Sub

    <Fact>
    Public Sub ExtendedTareSendWritesTheIndicatorsThreeHundredTares()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = NewScale(Device, DallazaScale.MemoryAllocationModes.ProductsOnly)
            ' As frmTares does: the indicator version chosen, the tares read from the CSV file.
            EpCom.Dallaza.ChangeIndicatorType("EGT-AF05")
            EpCom.Dallaza.Tares = New cTare(300)
            EpCom.Dallaza.Tares(1) = 500
            EpCom.Dallaza.Tares(300) = 2000
            EpCom.SendScalesTaresToScale(False, Scale, True)
            Assert.Equal("0.500;", Device.Held("D3,0001"))
            Assert.Equal("2.000;", Device.Held("D3,0300"))
            ' All 300 slots are written, D3,0001 to D3,0300, and 500 goes out as "0.500;".
            Assert.Equal(300, Device.HeldKeys().Where(Function(k) k.StartsWith("D3,")).Count())
        End Using
    End Sub

End Class
