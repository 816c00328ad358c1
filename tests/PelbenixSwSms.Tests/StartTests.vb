Imports System.IO
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' xUnit runs the tests of one named collection one at a time, so these tests can read and change
''' the shared EpCom and DataStore without racing each other.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub FreshStartCreatesTheDatabaseWithItsDefaultDataAndTheShopTree()
        ' The fixture is expected to have started the program once in a fresh folder, so both the
        ' database and the language file must exist before any test body runs.
        Assert.True(File.Exists(Path.Combine(ProgramFixture.Folder, "Data", "EpCom.mdb")))
        Assert.True(File.Exists(Path.Combine(ProgramFixture.Folder, "Language", "lang.xml")))
        Assert.Equal("Agenda", EpCom.MUI.UiText(1001))

        ' The root node is expected to be the first default shop, and its first child a department
        ' node.
        Dim root As TreeNode = EpCom.Shops.Node
        Assert.Equal("AGENDA", root.Text)
        Dim shop As TreeNode = root.Nodes(0)
        ' Trim lets the check ignore spaces around the shop's node text.
        Assert.Equal("Obchod", shop.Text.Trim())
        Assert.Contains("Oddelenie", shop.Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub DemoShopAddsTheDefaultShopAgainAndRebuildsTheTree()
        ' The counts are taken first so the test holds whatever other tests in the collection have
        ' already added.
        Dim shopNodes As Integer = EpCom.Shops.Node.Nodes.Count
        Dim lv As New ListView
        EpCom.ListShops(lv)
        Dim shopRows As Integer = lv.Items.Count

        EpCom.CreateDemoShop()

        Assert.True(EpCom.OK)
        EpCom.ListShops(lv)
        Assert.Equal(shopRows + 1, lv.Items.Count)
        Assert.Equal(shopNodes + 1, EpCom.Shops.Node.Nodes.Count)
        ' The default shop and its added copy are each expected to carry one of these two labels,
        ' so exactly two top-level nodes match.
        Assert.Equal(2, EpCom.Shops.Node.Nodes.Cast(Of TreeNode).Count(Function(n) n.Text.Trim() = "Obchod" OrElse n.Text.Trim() = "Obchod [New]"))
    End Sub

    <Fact>
    Public Sub TrialWithinItsDaysGoesOnWithNoOptionEnabled()
        Dim options() As String = {"EoEuroscale", "EoPelravio", "EoDallazaArgeo", "EoTickets", "EoTicketsPda"}
        ' Each option property is read late-bound by its name so its value can be put back in the
        ' Finally block, because EpCom is shared with the other tests.
        Dim saved As Boolean() = options.Select(Function(o) CBool(CallByName(EpCom, o, CallType.Get))).ToArray()
        Try
            For Each o As String In options
                CallByName(EpCom, o, CallType.Let, False)
            Next
            Using answers As New DialogAnswers(DialogResult.OK)
                ' With every option off and the trial still running, the check is expected to
                ' return 0. The dialog it shows is answered with OK, and its text is collected in
                ' answers.Texts.
                Assert.Equal(0L, EpCom.CheckActivation())
                Assert.Contains(answers.Texts, Function(t) t.StartsWith("TRIAL VERSION") AndAlso t.Contains(EpCom.DemoDays.ToString))
            End Using
            Assert.All(options, Sub(o) Assert.False(CBool(CallByName(EpCom, o, CallType.Get))))
            ' Any serial number this test makes up is expected to be rejected.
            Assert.False(EpCom.IsSerialNumberOk("1234-5678-9012"))
        Finally
            ' The options are restored even when an assertion fails, so later tests see the
            ' original settings.
            For i As Integer = 0 To options.Length - 1
                CallByName(EpCom, options(i), CallType.Let, saved(i))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub TrialPastItsDaysStopsTheProgram()
        ' A copy of the program's database whose data set was created DemoDays + 1 days ago.
        Dim expiredFile As String = Path.Combine(ProgramFixture.Folder, "Data", "Expired.mdb")
        ' The test works on a copy so the database it shares with the other tests keeps its own
        ' creation date. Passing True overwrites a copy left over from an earlier run.
        File.Copy(Path.Combine(ProgramFixture.Folder, "Data", "EpCom.mdb"), expiredFile, True)
        ' The back-dated creation time is encrypted with the program's own routine so that
        ' CheckActivation can read it as it reads any real value.
        Dim created As String = DataStore.EncryptSettings(Now.AddDays(-(EpCom.DemoDays + 1)).ToString, "399094")
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & expiredFile)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand("UPDATE Version SET DataSetID = @id", connection)
                command.Parameters.AddWithValue("@id", created)
                command.ExecuteNonQuery()
            End Using
        End Using

        ' DataStore is global, so the test keeps the program's connection and puts it back
        ' afterwards.
        Dim programDatabase As cDatabase = DataStore
        Try
            DataStore = New cDatabase With {.DataSource = expiredFile}
            DataStore.Connect()
            Using answers As New DialogAnswers(DialogResult.OK)
                ' A trial that is one day past DemoDays is expected to return -1, which stops the
                ' program.
                Assert.Equal(-1, EpCom.CheckActivation())
                Assert.Contains(answers.Texts, Function(t) t.StartsWith("TRIAL VERSION"))
            End Using
        Finally
            ' The copy's connection is closed before the original is put back, so the connection
            ' is not left open.
            DataStore.DisConnect()
            DataStore = programDatabase
        End Try
    End Sub

End Class
