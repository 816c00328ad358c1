Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' The labels of a scale, the label designer with its printing, and the Dallaza text blocks, each
''' driven through the main window's handlers and the designer's own buttons.
''' </summary>
<Collection("Program")>
Public Class LabelTests

    ''' <summary>The main window, shown as the program shows it after its start.</summary>
    Private Shared ReadOnly Property Main As frmMain
        Get
            ' The window is the My.Forms default instance, so every test in the Program collection
            ' drives the same frmMain; it is shown only when not already visible, so later calls
            ' reuse it as the earlier tests left it.
            Dim Window As frmMain = Global.Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain
            If Not Window.Visible Then Window.Show()
            Return Window
        End Get
    End Property

    ''' <summary>
    ''' A scale of the type in a shop and section of its own, selected with its labels listed, as
    ''' the navigator leaves it on the scale's Labels node.
    ''' </summary>
    Private Shared Function SelectNewScale(ByVal Type As cScale.ScaleType) As cScale
        ' Each call adds a shop, section and scale of its own, so the label list of one test never
        ' holds labels made by another; the type name keeps the scale names apart.
        Dim Shop As New cShop With {.Name = "Labels " & Type.ToString}
        DataStore.AddShop(Shop)
        Dim Section As New cSection With {.Name = "Labels", .Number = 1, .ShopId = Shop.Id}
        DataStore.AddSection(Section)
        ' The serial port name is a device path no scale answers on, which the send test relies on
        ' for its failure row.
        Dim Scale As New cScale With {.ShopID = Shop.Id, .Section = Section, .Name = "Labels " & Type.ToString, .Type = Type, .Number = 1,
                                      .RS232PortName = "/dev/j12-no-such-port", .IpAdress = "127.0.0.1", .Port = "6000"}
        DataStore.AddScale(Scale)
        ' The selection holds only the new scale's Id, and "LAB" picks the labels listing, which
        ' ListLabels writes into lvContent; the function returns SelectedScale as it stands after
        ' that call, and callers read its Name and RS232PortName.
        EpCom.SelectedScale = New cScale
        EpCom.SelectedScale.Id = Scale.Id
        EpCom.SelectedType = "LAB"
        EpCom.ListLabels(Main.lvContent)
        Return EpCom.SelectedScale
    End Function

    Private Shared Function ListedLabels() As List(Of String)
        ' Each row reads as its number and name joined by a space, such as "1 LIBRA1", from the
        ' item text and its first subitem.
        Return Main.lvContent.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToList()
    End Function

    Private Shared Function LabelId(ByVal Name As String) As Long
        ' Matches on the name column only; First throws when no row has that name, and the row's
        ' Tag is the label id, converted to Long.
        Return CLng(Main.lvContent.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = Name).Tag)
    End Function

    ''' <summary>The designer that opened last; the ones before it are closed.</summary>
    Private Shared Function OpenDesigner() As frmPrintFormBodyItems
        ' Designers keep piling up in OpenForms as the tests open them; all but the last are
        ' closed. With none open, Take gets -1 and yields nothing, and Last then throws.
        Dim Designers = System.Windows.Forms.Application.OpenForms.OfType(Of frmPrintFormBodyItems).ToList()
        For Each Earlier In Designers.Take(Designers.Count - 1)
            Earlier.Close()
        Next
        Return Designers.Last()
    End Function

    Private Shared Function Item(ByVal Designer As frmPrintFormBodyItems, ByVal ItemType As String) As FormularItem
        ' Returns the first body item of that type, or Nothing, which the tests check with
        ' Assert.Null to show an item is absent.
        For Each Found As FormularItem In Designer.PrintForm.Body
            If Found.ItemType = ItemType Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>A button of the hidden main window gets its Click as a mouse click gives it.</summary>
    Private Shared Sub Press(ByVal Button As Control)
        ' The protected OnClick is called by reflection because PerformClick does nothing on a
        ' button that cannot be selected, as in a window or panel that is not shown.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Button, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub TypeAndEnter(ByVal Box As TextBox, ByVal Text As String)
        ' The text is set first, then character 13 (Enter) goes through the protected OnKeyPress,
        ' so the box's Enter handler takes the new value as typed.
        Box.Text = Text
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {New KeyPressEventArgs(ChrW(13))})
    End Sub

    <Fact>
    Public Sub PelravioLabelsAreAddedOneByOneAndByDefaultListedAndDeleted()
        ' The option flag lives on the shared EpCom state and stays set for the tests that run
        ' after this one.
        EpCom.EoPelravio = True
        Dim Scale As cScale = SelectNewScale(cScale.ScaleType.Pelravio)
        Assert.Empty(ListedLabels())

        Main.cmsiScaleLabelsAddDefaults.PerformClick()
        Assert.Equal({"1 LIBRA1", "2 LIBRA2", "3 LIBRA3", "4 LIBRA4", "5 LIBRA5"}, ListedLabels())

        ' A sixth label gets the next number and opens in the designer under it.
        Main.cmsiScaleLabelsAddOne.PerformClick()
        ' Only the "6 " prefix is checked, because the name a new label gets is not asserted.
        Dim Added As String = ListedLabels().Last()
        Assert.StartsWith("6 ", Added)
        Dim Designer As frmPrintFormBodyItems = OpenDesigner()
        Assert.Equal("6", Designer.cboLabelNumber.Text)
        Assert.True(Designer.gbPrintFormItemProperties.Visible)
        Designer.Close()

        ' Row index 5 is the sixth row, the label just added. The delete asks a question that
        ' DialogAnswers answers Yes; of the texts it collected, exactly one starts with the
        ' scale's name.
        Main.lvContent.Items(5).Selected = True
        Using answers As New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
            Assert.Single(answers.Texts, Function(t) t.StartsWith(Scale.Name))
        End Using
        Assert.DoesNotContain(Added, ListedLabels())
        Assert.Equal(5, ListedLabels().Count)
    End Sub

    <Fact>
    Public Sub EuroScaleLabelIsRenamedInItsNameBox()
        EpCom.EoEuroscale = True
        SelectNewScale(cScale.ScaleType.EuroScale)
        Main.cmsiScaleLabelsAddOne.PerformClick()
        ' Substring(2) drops a one-digit number and its space, such as "1 " from "1 X", which
        ' holds for the first label of a fresh scale.
        Dim Id As Long = LabelId(ListedLabels().Last().Substring(2))

        ' The rename dialog is expected to have exactly one TextBox; Single throws if it has none
        ' or more.
        Dim Rename = Sub(f As Form)
                         f.Controls.OfType(Of TextBox).Single().Text = "Etiketa A"
                         f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                     End Sub
        Using answers As New DialogAnswers(Rename)
            EpCom.UpdateLabel(Id)
        End Using
        ' A new cLabel with only the Id is filled from the store, so the assert reads what
        ' UpdateLabel saved, not what the dialog showed.
        Dim Stored As New cLabel With {.Id = Id}
        DataStore.GetLabel(Stored)
        Assert.Equal("Etiketa A", Stored.Name)
    End Sub

    <Fact>
    Public Sub DesignerItemsAreMovedAddedDeletedAndSavedAndOpenAgainAsLeft()
        EpCom.EoPelravio = True
        SelectNewScale(cScale.ScaleType.Pelravio)
        Main.cmsiScaleLabelsAddDefaults.PerformClick()
        Dim Id As Long = LabelId("LIBRA1")
        EpCom.UpdateLabel(Id)
        Dim Designer As frmPrintFormBodyItems = OpenDesigner()

        ' The items are drawn: the label's name item at x 5, y 13, double height, from its glyphs.
        Dim Name As FormularItem = Item(Designer, "VA")
        ' A drawn item has an image and a positive width and left, which shows that rendering ran
        ' when the designer opened.
        Assert.NotNull(Name.Image)
        Assert.True(Name.Width > 0 And Name.Left > 0)

        ' Each move needs the item selected first; Enter in each position box applies the value,
        ' then the second item is selected so that Delete removes it and not the moved one.
        Name.SelectItem()
        TypeAndEnter(Designer.txtItemxPos, "10")
        TypeAndEnter(Designer.txtItemyPos, "20")
        Item(Designer, "VK").SelectItem()
        Designer.tsBtnDelete.PerformClick()
        Designer.tsBtnAddTare.PerformClick()
        Designer.tsBtnSave.PerformClick()
        Designer.Close()

        Dim Stored As New cLabel With {.Id = Id}
        DataStore.GetLabel(Stored)
        ' The stored strings are compared whole after the move, the delete and the added tare
        ' item.
        Assert.Equal("01002011", Stored.PluDescription1)
        Assert.Equal("", Stored.Weight)
        Assert.Equal("00400001", Stored.Tare)

        ' A new designer reads the label back from the store, so the asserts after it prove that
        ' the save kept each change.
        EpCom.UpdateLabel(Id)
        Designer = OpenDesigner()
        Assert.Equal(10, Item(Designer, "VA").ItemxPos)
        Assert.Equal(20, Item(Designer, "VA").ItemyPos)
        Assert.Null(Item(Designer, "VK"))
        Assert.NotNull(Item(Designer, "VL"))
        Designer.Close()
    End Sub

    <Fact>
    Public Sub EachLabelOpensWithOnlyItsOwnFields()
        EpCom.EoPelravio = True
        SelectNewScale(cScale.ScaleType.Pelravio)
        Main.cmsiScaleLabelsAddDefaults.PerformClick()
        Dim WithTotal As New cLabel With {.Id = LabelId("LIBRA1")}
        DataStore.GetLabel(WithTotal)
        ' Only LIBRA1 gets this field, written straight into the store with no designer open.
        WithTotal.TFreeText1 = "00501011"
        DataStore.UpdateLabel(WithTotal)

        EpCom.UpdateLabel(WithTotal.Id)
        ' This designer stays open; OpenDesigner closes it on the next call.
        Assert.NotNull(Item(OpenDesigner(), "T0"))
        EpCom.UpdateLabel(LabelId("LIBRA2"))
        Dim Designer As frmPrintFormBodyItems = OpenDesigner()
        ' The second designer must not keep the T0 item of the first, which shows that items are
        ' built per label.
        Assert.Null(Item(Designer, "T0"))
        Designer.Close()
    End Sub

    <Fact>
    Public Sub ExportShowsThePrintPreviewAndPrintsTheLabelOnTheDefaultPrinter()
        EpCom.EoPelravio = True
        SelectNewScale(cScale.ScaleType.Pelravio)
        Main.cmsiScaleLabelsAddDefaults.PerformClick()
        EpCom.UpdateLabel(LabelId("LIBRA1"))
        Dim Designer As frmPrintFormBodyItems = OpenDesigner()
        ' cups-pdf writes each job into PDF in the home folder of the one who prints it.
        Dim Printed As New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        ' One second is taken off so that a PDF stamped within the same second still counts.
        Dim Before As DateTime = DateTime.Now.AddSeconds(-1)

        Dim Preview As PrintPreviewDialog = Nothing
        ' The handler keeps the preview form and closes it so Export can go on; the Yes answer
        ' goes to the question that comes after it.
        Using answers As New DialogAnswers(Sub(f As Form)
                                               Preview = TryCast(f, PrintPreviewDialog)
                                               f.Close()
                                           End Sub, DialogResult.Yes)
            Designer.tsmiExport.PerformClick()
        End Using
        Designer.Close()
        Assert.NotNull(Preview)

        ' Polls every 500 ms until a nonempty PDF newer than Before appears, about 30 seconds at
        ' most; Refresh is needed because DirectoryInfo caches Exists and the file list.
        Dim Waited As Integer = 0
        Do Until Waited > 60 OrElse (Printed.Exists AndAlso Printed.GetFiles("*.pdf").Any(Function(f) f.LastWriteTime >= Before AndAlso f.Length > 0))
            Threading.Thread.Sleep(500)
            Printed.Refresh()
            Waited += 1
        Loop
        ' Waited goes past 60 only when the loop ended on its timeout.
        Assert.True(Waited <= 60, "no PDF printed in " & Printed.FullName)
    End Sub

    <Fact>
    Public Sub SendFromTheDesignerGoesToThePelravioScaleAndShowsItsAnswer()
        EpCom.EoPelravio = True
        Dim Scale As cScale = SelectNewScale(cScale.ScaleType.Pelravio)
        Main.cmsiScaleLabelsAddDefaults.PerformClick()
        EpCom.UpdateLabel(LabelId("LIBRA2"))
        Dim Designer As frmPrintFormBodyItems = OpenDesigner()
        Designer.tsmiSend.PerformClick()
        Designer.Close()

        ' No scale answers on this port: the row of the send says so.
        Dim Row As ListViewItem = Main.lvProgress.Items(0)
        Assert.Equal(Scale.Name, Row.Text)
        Assert.Equal(Scale.RS232PortName, Row.SubItems(1).Text)
        ' The status column ends with the text EpCom gives for error code -1.
        Assert.EndsWith(EpCom.ErrorDescription(-1), Row.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub DallazaTextBlocksAreAddedEditedRemovedAndStoredWithTheScale()
        EpCom.EoDallazaArgeo = True
        Dim Scale As cScale = SelectNewScale(cScale.ScaleType.DallazaArgeo)
        ' Press is used because PerformClick does nothing on a button that cannot be selected.
        Press(Main.btnAdd)
        Press(Main.btnAdd)
        Dim Blocks = Main.panelLabelsScaleTextBlocks.Controls.OfType(Of TextBlockUIE).ToList()
        Assert.Equal(2, Blocks.Count)
        Blocks(0).txtName.Text = "Zlozenie"
        Blocks(0).txtPrnLineLength.Text = "40"
        Blocks(0).txtPrnLinesCount.Text = "2"
        Blocks(0).txtFontName.Text = "ARIAL"
        ' These main-window fields end up in the first block, as the stored values asserted below
        ' show.
        Main.txtXpos.Text = "30"
        Main.txtYposStart.Text = "350"
        Main.txtSpacing.Text = "30"
        Main.txtFontSize.Text = "12"
        Main.txtLabelHeight.Text = "80"
        Main.chkRotate90Deg.Checked = True
        ' A line length of 0 counts no lines, and the blocks are listed again after it.
        Blocks(1).txtPrnLineLength.Text = "0"

        ' A third block, then the second goes again.
        Press(Main.btnAdd)
        ' The removal asks for confirmation, which is answered OK; ElementAt(1) is the second
        ' block at that moment, the one whose line length was set to 0.
        Using answers As New DialogAnswers(DialogResult.OK)
            Press(Main.panelLabelsScaleTextBlocks.Controls.OfType(Of TextBlockUIE)().ElementAt(1).btnRemove_PRNSettings)
        End Using
        ' The first block yields two TEXT lines, one per line of its count of 2, the third block
        ' yields one line with its own place and font, and the removed block yields none; each
        ' line ends in vbCrLf.
        Assert.Equal("TEXT 290,30,""ARIAL.TTF"",90,12,12,""@[426;0]@[423;140]""" & vbCrLf &
                     "TEXT 260,30,""ARIAL.TTF"",90,12,12,""@[426;0]@[423;140]""" & vbCrLf &
                     "TEXT 28,450,""FONT.TTF"",0,10,10,""@[426;0]@[423;160]""" & vbCrLf, Main.txtPrintFormat_Preview.Text)

        ' A new cScale with only the Id set reads its blocks back through TextBlocks_Dallaza, so
        ' the count shows what was stored.
        Dim Stored As New cScale
        Stored.Id = Scale.Id
        Assert.Equal(2, Stored.TextBlocks_Dallaza.Count)
        With Stored.TextBlocks_Dallaza(0)
            ' Every value is compared as a string: the rotate flag goes through CBool and the
            ' label height through CStr.
            Assert.Equal({"Zlozenie", "40", "2", "ARIAL", "30", "350", "30", "12", "True", "80"},
                         {.Name, .Printer_LineLength.ToString, .Printer_LinesCount.ToString, .FontName, .Xpos.ToString, .YposStart.ToString,
                          .LinesSpacing.ToString, .FontSizeFactor.X.ToString, CBool(.RotateTsc90Deg).ToString, CStr(.PrinterLabelHeight)})
        End With
        ' The block left second is the one added last, with the place a new block has.
        Assert.Equal(28, Stored.TextBlocks_Dallaza(1).Xpos)
    End Sub

End Class
