Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' Shops, sections, scales and families as a user keeps them: a node chosen in frmMain's
''' navigator, the toolbar's or the tree menu's Add, Edit and Delete, the dialogs filled in and
''' confirmed, and the result read back from the database and the tree. Every record is this
''' class's own ("Tree ...").
''' </summary>
<Collection("Program")>
Public Class ShopSectionScaleTests

#Region "Navigator"

    ''' <summary>The program's main window, the instance its own code reaches as frmMain.</summary>
    Friend Shared ReadOnly Property Main As frmMain
        Get
            ' The default instance under My.MyProject.Forms is the one the program's own code
            ' reaches, so the tests drive the window its handlers update; it is shown only while
            ' hidden.
            If Not Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.Visible Then Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.Show()
            Return Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Selects a node in the navigator, as a click does.</summary>
    Friend Shared Sub ShowNode(ByVal Node As TreeNode)
        ' Clearing first makes a selection of the node already selected still count as a change.
        ' The tree then raises its selection event, and the list and the panel are filled again.
        Main.tvNavigator.SelectedNode = Nothing
        Main.tvNavigator.SelectedNode = Node
        ' Lets the messages posted by the selection run before the caller reads the list, the
        ' panel or EpCom's selection.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Searches the subtree depth first, taking a node's children before its later siblings. The
    ''' first node Match accepts wins, and Nothing means none did.
    ''' </summary>
    Friend Shared Function FindNode(ByVal Parent As TreeNode, ByVal Match As Func(Of TreeNode, Boolean)) As TreeNode
        For Each Child As TreeNode In Parent.Nodes
            If Match(Child) Then Return Child
            Dim Found As TreeNode = FindNode(Child, Match)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Friend Shared Function Node(ByVal Parent As TreeNode, ByVal Kind As String, ByVal Text As String) As TreeNode
        ' Node names begin with a kind tag and "<", for example "SCA<". The text is trimmed and
        ' matched by its end, so a scale node shown as "[05] Tree euro 3" is found by "Tree euro
        ' 3", while "Tree shop [New]" is not found by "Tree shop".
        Return FindNode(Parent, Function(n) n.Name.StartsWith(Kind & "<") AndAlso n.Text.Trim().EndsWith(Text))
    End Function

    ''' <summary>Selects the list row whose columns hold Text, as a click on it does.</summary>
    Friend Shared Function SelectRow(ByVal Text As String) As ListViewItem
        For Each Row As ListViewItem In Main.lvContent.Items
            ' A row matches when any of its columns, trimmed, equals Text exactly; the first such
            ' row is taken.
            If Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim() = Text) Then
                ' Other selected rows are cleared first, so Edit and Delete act on this row alone.
                Main.lvContent.SelectedItems.Clear()
                Row.Selected = True
                System.Windows.Forms.Application.DoEvents()
                Return Row
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs Action from the dialog's own message loop, after the answer that opened it: a message
    ''' box it opens then gets the next answer.
    ''' </summary>
    Friend Shared Sub Later(ByVal f As Form, ByVal Action As Action)
        ' BeginInvoke only posts Action to the form's thread. Action runs once the dialog's modal
        ' loop pumps, after the handler that got the dialog has returned.
        f.BeginInvoke(Action)
    End Sub

    ''' <summary>
    ''' An answer to a message box: keeps its message in Messages and closes it with Result.
    ''' </summary>
    Friend Shared Function Says(ByVal Messages As List(Of String), ByVal Result As DialogResult) As Action(Of Form)
        Return Sub(f As Form)
                   ' The text comes from the private field msgbox_text of the program's message
                   ' box form; for a form without that field GetField returns Nothing and the call
                   ' fails.
                   Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                   ' The result is set before Close, so the code that showed the box gets it as
                   ' its answer.
                   f.DialogResult = Result
                   f.Close()
               End Sub
    End Function

    ''' <summary>
    ''' Opens a new connection to the program's database file for each query. It returns the first
    ''' column of the first row, or Nothing when there is no row.
    ''' </summary>
    Private Shared Function Scalar(ByVal Sql As String) As Object
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(ProgramFixture.Folder, "Data", "EpCom.mdb"))
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(Sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Fills in only the name; the dialog's other fields keep what it opened with.
    ''' </summary>
    Private Shared Sub FillShop(ByVal f As Form, ByVal Name As String)
        CType(f, frmShop).txtShopName.Text = Name
        CType(f, frmShop).btnOk.PerformClick()
    End Sub

    ''' <summary>
    ''' The Shops root is shown first so that Add creates a shop. The node is then looked up by the
    ''' name typed, not by the name the program stored.
    ''' </summary>
    Friend Shared Function AddShop(ByVal Name As String) As TreeNode
        ShowNode(EpCom.Shops.Node)
        Using answers As New DialogAnswers(Sub(f As Form) FillShop(f, Name))
            Main.tsBtnAddShop.PerformClick()
        End Using
        Return Node(EpCom.Shops.Node, "SHO", Name)
    End Function

    Private Shared Sub FillSection(ByVal f As Form, ByVal Name As String, ByVal Number As String)
        Dim s As frmSection = CType(f, frmSection)
        s.txtSectionName.Text = Name
        s.txtSectionNumber.Text = Number
        s.txtSectionIpAdress.Text = "127.000.000.001"
        s.txtSectionPort.Text = "6000"
        s.btnOk.PerformClick()
    End Sub

    ''' <summary>
    ''' The shop node must be shown so that the toolbar's Add puts the section under it. When Number
    ''' is already taken the stored number differs, but the node is still found by its name.
    ''' </summary>
    Friend Shared Function AddSection(ByVal Shop As TreeNode, ByVal Name As String, ByVal Number As String) As TreeNode
        ShowNode(Shop)
        Using answers As New DialogAnswers(Sub(f As Form) FillSection(f, Name, Number))
            Main.tsBtnAddSection.PerformClick()
        End Using
        Return Node(Shop, "SEC", Name)
    End Function

    Private Shared Sub FillScale(ByVal f As Form, ByVal Type As ScaleTypes, ByVal Name As String, ByVal IP As String)
        Dim s As frmScale = CType(f, frmScale)
        ' Selects the item whose Value equals Type. With no such item the dialog keeps its own
        ' choice, and if several items matched, the last would win.
        For i As Integer = 0 To s.cboDeviceType.Items.Count - 1
            If CType(s.cboDeviceType.Items(i), ScaleType).Value = Type Then s.cboDeviceType.SelectedIndex = i
        Next
        s.txtScaleName.Text = Name
        s.txtScaleNumber.Text = "5"
        s.txtScalePort.Text = "6000"
        s.txtScaleIpAdress.Text = IP
        s.btnOk.PerformClick()
    End Sub

    ''' <summary>
    ''' Both licence options are turned on so that the type list offers EuroScale and Pelravio; they
    ''' stay on after the call.
    ''' </summary>
    Friend Shared Function AddScale(ByVal Section As TreeNode, ByVal Type As ScaleTypes, ByVal Name As String) As TreeNode
        EpCom.EoEuroscale = True
        EpCom.EoPelravio = True
        ShowNode(Section)
        Using answers As New DialogAnswers(Sub(f As Form) FillScale(f, Type, Name, "127.000.000.001"))
            Main.tsBtnAddScale.PerformClick()
        End Using
        Return Node(Section, "SCA", Name)
    End Function

#End Region

    ''' <summary>
    ''' An empty name is refused first with one message, and then the same dialog takes a name. A
    ''' second shop of the same name is stored with " [New]" added.
    ''' </summary>
    <Fact>
    Public Sub ShopAddRefusesAnEmptyNameAndMarksAUsedOne()
        Dim Messages As New List(Of String)
        ShowNode(EpCom.Shops.Node)
        ' The two fills run in the dialog's own loop. The refusal of the first opens a message box
        ' that Says answers, and the dialog stays open for the second fill.
        Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                       FillShop(f, "")
                                                                       FillShop(f, "Tree shop")
                                                                   End Sub), Says(Messages, DialogResult.OK))
            Main.tsBtnAddShop.PerformClick()
        End Using
        Assert.Equal({"Enter all data !"}, Messages)
        Assert.NotNull(Node(EpCom.Shops.Node, "SHO", "Tree shop"))

        ' A name already used gets " [New]".
        AddShop("Tree shop")
        Assert.NotNull(Node(EpCom.Shops.Node, "SHO", "Tree shop [New]"))
        ' Exactly one stored row carries the suffix, so the second Add stored the shop once, under
        ' the changed name.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Shops WHERE Name = 'Tree shop [New]'")))
    End Sub

    <Fact>
    Public Sub ShopRowsAreEditedAndDeletedEachAsItself()
        ' Two shops are added in a row, and the nodes captured here are checked at the end for the
        ' names the edits gave them.
        Dim First As TreeNode = AddShop("Tree first")
        Dim Second As TreeNode = AddShop("Tree second")

        ' Two rows edited one after the other each rename their own shop.
        ShowNode(EpCom.Shops.Node)
        ' Shown on the Shops root, the list holds one row per shop, and Edit opens the selected
        ' row's shop.
        SelectRow("Tree first")
        Using answers As New DialogAnswers(Sub(f As Form) FillShop(f, "Tree first 1"))
            Main.tsBtnEdit.PerformClick()
        End Using
        ' The second edit's dialog must show the second row's name, which proves that Edit follows
        ' the selected row and not the one edited before.
        SelectRow("Tree second")
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Assert.Equal("Tree second", CType(f, frmShop).txtShopName.Text)
                                               FillShop(f, "Tree second 2")
                                           End Sub)
            Main.tsBtnEdit.PerformClick()
        End Using
        ' The first shop is found by its new name, so the first edit updated its list row.
        SelectRow("Tree first 1")
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Assert.Equal("Tree first 1", CType(f, frmShop).txtShopName.Text)
                                               FillShop(f, "Tree first 3")
                                           End Sub)
            Main.tsBtnEdit.PerformClick()
        End Using
        ' The nodes captured at creation show the new names, so the tree updates its nodes in
        ' place.
        Assert.Equal("Tree first 3", First.Text.Trim())
        Assert.Equal("Tree second 2", Second.Text.Trim())
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM Shops WHERE Name = 'Tree first 3' OR Name = 'Tree second 2'")))

        ' The toolbar's Delete asks about the selected row's shop; No keeps it, Yes deletes it.
        ShowNode(EpCom.Shops.Node)
        SelectRow("Tree second 2")
        Dim Messages As New List(Of String)
        ' Answering No keeps the shop, and the question names the selected row's shop.
        Using answers As New DialogAnswers(Says(Messages, DialogResult.No))
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Contains("Tree second 2 ?", Messages.Single())
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Shops WHERE Name = 'Tree second 2'")))
        SelectRow("Tree second 2")
        Using answers As New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Shops WHERE Name = 'Tree second 2'")))
        ' A node removed from its tree has a TreeView of Nothing, and the other shop stays stored.
        Assert.Null(Second.TreeView)
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Shops WHERE Name = 'Tree first 3'")))
    End Sub

    ''' <summary>
    ''' Adds a section through its dialog, checks its common scale and what happens to a taken
    ''' number, then edits and deletes it through its list row.
    ''' </summary>
    <Fact>
    Public Sub SectionAddGivesItsCommonScaleAndATakenNumberMovesOn()
        Dim Shop As TreeNode = AddShop("Tree section shop")
        Dim Messages As New List(Of String)
        ShowNode(Shop)
        Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                       Dim s As frmSection = CType(f, frmSection)
                                                                       s.txtSectionName.Text = "Tree meat"
                                                                       s.txtSectionNumber.Text = "4"
                                                                       s.txtSectionIpAdress.Text = "127.0.0.1"
                                                                       s.txtSectionPort.Text = "6000"
                                                                       s.btnOk.PerformClick()
                                                                       s.txtSectionIpAdress.Text = "300.000.000.001"
                                                                       s.btnOk.PerformClick()
                                                                       FillSection(f, "Tree meat", "4")
                                                                   End Sub), Says(Messages, DialogResult.OK))
            Main.tsBtnAddSection.PerformClick()
        End Using
        Assert.Equal({"IP adress enterred incorectly !", "IP adress enterred incorectly !"}, Messages)
        Dim Meat As TreeNode = Node(Shop, "SEC", "Tree meat")
        ' IDs are looked up by name once, so the later queries follow this section through its
        ' renaming.
        Dim MeatId As Long = CLng(Scalar("SELECT ID FROM Sections WHERE Name = 'Tree meat'"))
        Assert.Equal(4L, CLng(Scalar("SELECT SectionNumber FROM Sections WHERE ID = " & MeatId)))
        ' The section's common scale, with its default VAT, barcodes and family 0.
        Dim CommonId As Long = CLng(Scalar("SELECT ID FROM Scales WHERE CommonScale <> 0 AND SectionID = " & MeatId))
        ' The common scale is created along with the section and takes the section's address.
        Assert.Equal("127.000.000.001", CStr(Scalar("SELECT Adress FROM Scales WHERE ID = " & CommonId)))
        ' Its family 0 carries this name, not the "NONE" that a scale added through the dialog
        ' gets in the scale test.
        Assert.Equal("Nezaradene", CStr(Scalar("SELECT Name FROM Families WHERE FamilyNumber = 0 AND ScaleID = " & CommonId)))

        ' Number 4 is taken in this shop: the next section gets the next free one.
        AddSection(Shop, "Tree cheese", "4")
        ' Only checks that 4 was not reused; the exact number chosen is not asserted.
        Assert.NotEqual(4L, CLng(Scalar("SELECT SectionNumber FROM Sections WHERE Name = 'Tree cheese'")))

        ' Edit on a section row rewrites the row's own columns.
        ShowNode(Shop)
        Dim Row As ListViewItem = SelectRow("Tree meat")
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim s As frmSection = CType(f, frmSection)
                                               s.txtSectionName.Text = "Tree meat 2"
                                               s.txtSectionPort.Text = "6002"
                                               s.btnOk.PerformClick()
                                           End Sub)
            Main.tsBtnEdit.PerformClick()
        End Using
        ' The row's columns read number, name, address and port. After the edit they hold the new
        ' name and port, with the number and address unchanged.
        Assert.Equal({"4", "Tree meat 2", "127.000.000.001", "6002"}, Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal("Tree meat 2", Meat.Text.Trim())
        Assert.Equal("6002", CStr(Scalar("SELECT Port FROM Sections WHERE ID = " & MeatId)))

        ' Delete from the list asks about that row's section.
        SelectRow("Tree meat 2")
        ' Cleared so that Single sees only the delete question.
        Messages.Clear()
        Using answers As New DialogAnswers(Says(Messages, DialogResult.Yes))
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Contains("Tree meat 2 ?", Messages.Single())
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Sections WHERE ID = " & MeatId)))
        Assert.Null(Meat.TreeView)
    End Sub

    ''' <summary>
    ''' Adds a scale through its dialog, edits it through its row, then through its settings panel,
    ''' including a move to another section.
    ''' </summary>
    <Fact>
    Public Sub ScaleAddChecksTheAddressAndIsEditedInItsRowAndPanel()
        Dim Shop As TreeNode = AddShop("Tree scale shop")
        Dim Section As TreeNode = AddSection(Shop, "Tree scales", "1")
        Dim Other As TreeNode = AddSection(Shop, "Tree other", "2")
        Dim Messages As New List(Of String)
        EpCom.EoEuroscale = True
        EpCom.EoPelravio = True
        ShowNode(Section)
        Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                       FillScale(f, ScaleTypes.EuroScale, "Tree euro", "127.0.0.1")
                                                                       FillScale(f, ScaleTypes.EuroScale, "Tree euro", "127.000.000.001")
                                                                   End Sub), Says(Messages, DialogResult.OK))
            Main.tsBtnAddScale.PerformClick()
        End Using
        Assert.StartsWith("IP adresa je zadaná nesprávne", Messages.Single())
        Dim Euro As TreeNode = Node(Section, "SCA", "Tree euro")
        Dim EuroId As Long = CLng(Scalar("SELECT ID FROM Scales WHERE Name = 'Tree euro'"))
        Assert.Equal(CLng(ScaleTypes.EuroScale), CLng(Scalar("SELECT ScaleType FROM Scales WHERE ID = " & EuroId)))
        ' A scale added through the dialog gets its family 0 named "NONE".
        Assert.Equal("NONE", CStr(Scalar("SELECT Name FROM Families WHERE FamilyNumber = 0 AND ScaleID = " & EuroId)))

        ' Edit on the scale's row rewrites the row's own columns.
        ShowNode(Section)
        Dim Row As ListViewItem = SelectRow("Tree euro")
        Using answers As New DialogAnswers(Sub(f As Form)
                                               CType(f, frmScale).txtScaleName.Text = "Tree euro 2"
                                               CType(f, frmScale).btnOk.PerformClick()
                                           End Sub)
            Main.tsBtnEdit.PerformClick()
        End Using
        ' Column 2 holds the name and column 3 the address, which an edit of the name alone leaves
        ' unchanged.
        Assert.Equal("Tree euro 2", Row.SubItems(2).Text)
        Assert.Equal("127.000.000.001", Row.SubItems(3).Text)

        ' The scale's panel: a bad address is refused; then a new name and another section from
        ' the section list are stored, and the tree's node shows the new name.
        ShowNode(Euro)
        ' The panel's fields are typed into directly, and OK with the unpadded address brings one
        ' refusal message.
        Main.txtScaleName.Text = "Tree euro 3"
        Main.txtScaleIpAdress.Text = "127.0.0.1"
        Messages.Clear()
        Using answers As New DialogAnswers(Says(Messages, DialogResult.OK))
            Main.btnOk.PerformClick()
        End Using
        Assert.StartsWith("IP adresa je zadaná nesprávne", Messages.Single())
        Main.txtScaleIpAdress.Text = "127.000.000.002"
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim l As frmSectionsList = CType(f, frmSectionsList)
                                               ' Column 1 of the section list holds the section's
                                               ' name.
                                               l.lvSections.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "Tree other").Selected = True
                                               l.btnOk.PerformClick()
                                           End Sub)
            Main.btnGetScaleSection.PerformClick()
        End Using
        ' A single OK then stores the name, the address and the section together.
        Main.btnOk.PerformClick()
        Assert.Equal("Tree euro 3", CStr(Scalar("SELECT Name FROM Scales WHERE ID = " & EuroId)))
        Assert.Equal("127.000.000.002", CStr(Scalar("SELECT Adress FROM Scales WHERE ID = " & EuroId)))
        Assert.Equal(CLng(Scalar("SELECT ID FROM Sections WHERE Name = 'Tree other'")), CLng(Scalar("SELECT SectionID FROM Scales WHERE ID = " & EuroId)))
        ' The node text is the scale number, padded to two digits in brackets, followed by the
        ' name; 5 is the number that FillScale typed.
        Assert.Equal("[05] Tree euro 3", Euro.Text)
    End Sub

    ''' <summary>
    ''' Stores a serial setting through the panel and shows that a closed dialog adds no scale. It
    ''' then deletes a scale row, while the common scale's row survives.
    ''' </summary>
    <Fact>
    Public Sub ScaleSerialSettingsAreStoredAndAScaleRowIsDeleted()
        Dim Shop As TreeNode = AddShop("Tree serial shop")
        Dim Section As TreeNode = AddSection(Shop, "Tree serial", "1")
        Dim Pelravio As TreeNode = AddScale(Section, ScaleTypes.Pelravio, "Tree pelravio")
        Dim PelravioId As Long = CLng(Scalar("SELECT ID FROM Scales WHERE Name = 'Tree pelravio'"))

        ' The panel's port button opens frmRsPort, and its baud rate is stored once the panel's OK
        ' is pressed.
        ShowNode(Pelravio)
        Using answers As New DialogAnswers(Sub(f As Form)
                                               CType(f, frmRsPort).cboBaudRate.Text = "19200"
                                               CType(f, frmRsPort).btnOk.PerformClick()
                                           End Sub)
            Main.btnSetRSPort.PerformClick()
        End Using
        Main.btnOk.PerformClick()
        Assert.Equal(19200L, CLng(Scalar("SELECT RsPortBaudRate FROM Scales WHERE ID = " & PelravioId)))

        ' The port dialog confirmed and the scale dialog then closed by its close box: no scale.
        ShowNode(Section)
        ' All scales are counted beforehand, so the later check shows that the closed dialog added
        ' no row.
        Dim Scales As Long = CLng(Scalar("SELECT COUNT(*) FROM Scales"))
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim s As frmScale = CType(f, frmScale)
                                               ' FindIndex gives -1 when the type is missing from
                                               ' the list, which leaves no item selected.
                                               s.cboDeviceType.SelectedIndex = s.cboDeviceType.Items.Cast(Of ScaleType).ToList().FindIndex(Function(t) t.Value = ScaleTypes.Pelravio)
                                               s.txtScaleName.Text = "Tree closed"
                                               ' Posted into the dialog's loop so that the port
                                               ' dialog opened by btnSetRSPort gets the second
                                               ' handler; Close then shuts the scale dialog without
                                               ' its OK.
                                               Later(f, Sub()
                                                            s.btnSetRSPort.PerformClick()
                                                            s.Close()
                                                        End Sub)
                                           End Sub, Sub(f As Form) CType(f, frmRsPort).btnOk.PerformClick())
            Main.tsBtnAddScale.PerformClick()
        End Using
        Assert.Equal(Scales, CLng(Scalar("SELECT COUNT(*) FROM Scales")))

        ' The common scale is never deleted; the scale's own row is.
        ShowNode(Section)
        ' The common scale's row is found by the program's own UI text for it.
        SelectRow(EpCom.MUI.UiText(1322))
        ' Yes is answered to whatever is asked, yet the common scale stays stored afterwards.
        Using answers As New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Scales WHERE CommonScale <> 0 AND SectionID = (SELECT ID FROM Sections WHERE Name = 'Tree serial')")))
        SelectRow("Tree pelravio")
        Dim Messages As New List(Of String)
        Using answers As New DialogAnswers(Says(Messages, DialogResult.Yes))
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Contains("Tree pelravio ?", Messages.Single())
        ' The ID was read before the delete, so the check does not depend on the name.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Scales WHERE ID = " & PelravioId)))
        Assert.Null(Pelravio.TreeView)
    End Sub

    <Fact>
    Public Sub FamilyIsAddedEditedPickedAndDeleted()
        Dim Shop As TreeNode = AddShop("Tree family shop")
        Dim Section As TreeNode = AddSection(Shop, "Tree families", "1")
        Dim Scale As TreeNode = AddScale(Section, ScaleTypes.EuroScale, "Tree family scale")
        Dim Messages As New List(Of String)

        ' Number 0 belongs to the scale's own family "NONE" and is refused.
        ShowNode(Scale)
        ' In the dialog's loop, number 0 is refused with one message, and then 7 is accepted in
        ' the same dialog.
        Using answers As New DialogAnswers(Sub(f As Form) Later(f, Sub()
                                                                       Dim d As frmFamily = CType(f, frmFamily)
                                                                       d.txtFamilyName.Text = "Tree cheese"
                                                                       d.txtFamilyNumber.Text = "0"
                                                                       d.btnOk.PerformClick()
                                                                       d.txtFamilyNumber.Text = "7"
                                                                       d.btnOk.PerformClick()
                                                                   End Sub), Says(Messages, DialogResult.OK))
            Main.tsBtnAddFamily.PerformClick()
        End Using
        ' The single message is the program's own UI text for this refusal.
        Assert.Equal({EpCom.MUI.UiText(1489)}, Messages)
        Dim Family As TreeNode = Node(Scale, "FAM", "Tree cheese")
        Assert.NotNull(Family)
        Dim FamilyId As Long = CLng(Scalar("SELECT ID FROM Families WHERE Name = 'Tree cheese'"))
        Assert.Equal("7", CStr(Scalar("SELECT FamilyNumber FROM Families WHERE ID = " & FamilyId)))

        ShowNode(Family)
        Using answers As New DialogAnswers(Sub(f As Form)
                                               CType(f, frmFamily).txtFamilyName.Text = "Tree gouda"
                                               CType(f, frmFamily).btnOk.PerformClick()
                                           End Sub)
            ' The family's context menu item edits the selected family node.
            Main.cmsiScalesFamilyEdit.PerformClick()
        End Using
        Assert.Equal("Tree gouda", CStr(Scalar("SELECT Name FROM Families WHERE ID = " & FamilyId)))
        Assert.Equal("Tree gouda", Family.Text.Trim())

        ' The family list picks a family of the selected scale.
        Dim Picked As New cFamily
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Dim l As frmFamiliesList = CType(f, frmFamiliesList)
                                               l.lvFamilies.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "Tree gouda").Selected = True
                                               l.btnOk.PerformClick()
                                           End Sub)
            ' SelectFromList opens frmFamiliesList, whose column 1 holds the family name; the pick
            ' sets Picked's OK and Id.
            Picked.SelectFromList()
        End Using
        Assert.True(Picked.OK)
        Assert.Equal(FamilyId, Picked.Id)

        ' Delete asks for the family, then whether its PLUs go too.
        ShowNode(Family)
        Messages.Clear()
        ' The first answer, Yes, deletes the family, and the second, No, answers the question
        ' about its PLUs.
        Using answers As New DialogAnswers(Says(Messages, DialogResult.Yes), Says(Messages, DialogResult.No))
            Main.cmsiScalesFamilyDelete.PerformClick()
        End Using
        Assert.Contains("Tree gouda ?", Messages(0))
        Assert.Equal("PLU ?", Messages(1))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Families WHERE ID = " & FamilyId)))
        Assert.Null(Family.TreeView)
    End Sub

    <Fact>
    Public Sub NavigatorShowsEachNodesRowsAndRecordsExpansion()
        Dim Shop As TreeNode = AddShop("Tree tree shop")
        Dim Section As TreeNode = AddSection(Shop, "Tree tree", "1")
        Dim Scale As TreeNode = AddScale(Section, ScaleTypes.EuroScale, "Tree tree scale")

        ShowNode(Shop)
        ' With a shop shown, SelectedType is "SEC" and the list holds its sections; with a section
        ' shown it is "SCA" and the list holds its scales.
        Assert.Equal("SEC", EpCom.SelectedType)
        Assert.NotNull(SelectRow("Tree tree"))
        ShowNode(Section)
        Assert.Equal("SCA", EpCom.SelectedType)
        Assert.NotNull(SelectRow("Tree tree scale"))
        ShowNode(Scale)
        ' A scale node shows the settings panel, filled from that scale.
        Assert.True(Main.panelScaleSettings.Visible)
        Assert.Equal("Tree tree scale", Main.txtScaleName.Text)

        Dim ShopId As String = CStr(Scalar("SELECT ID FROM Shops WHERE Name = 'Tree tree shop'"))
        Dim SectionId As String = CStr(Scalar("SELECT ID FROM Sections WHERE Name = 'Tree tree'"))
        Dim ScaleId As String = CStr(Scalar("SELECT ID FROM Scales WHERE Name = 'Tree tree scale'"))
        ' Expanding the tree nodes sets NodeExpanded on the objects under EpCom.Shops, found by
        ' their ID strings, and collapsing clears it.
        Section.Expand()
        Scale.Expand()
        Assert.True(EpCom.Shops(ShopId).Sections(SectionId).NodeExpanded)
        Assert.True(EpCom.Shops(ShopId).Sections(SectionId).Scales(ScaleId).NodeExpanded)
        Section.Collapse()
        Assert.False(EpCom.Shops(ShopId).Sections(SectionId).NodeExpanded)
    End Sub

End Class
