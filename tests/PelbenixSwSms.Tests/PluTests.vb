Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' PLUs (articles): add, edit, delete and mark them under a scale, a family and a section's common
''' scale, through frmMain's own handlers and frmPlu.
''' </summary>
<Collection("Program")>
Public Class PluTests

    <Fact>
    Public Sub AddEditAndDeleteAPluOfAScale()
        ' Hrusky holds PLU 7, so the added PLU gets the next number.
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Scale, "Hrusky", 7, 107, 200, NewFamily(Scale, "1"))
        Dim Other As cScale = NewScale(cScale.ScaleType.EuroScale)
        ' A second scale with its own PLU, which the delete below must leave alone.
        NewPlu(Other, "Slivky", 1, 900, 99)

        SelectNode(Scale, "PLU")
        ' An empty PLU number keeps what the editor proposes, here 8. The price "1,25" is stored
        ' in hundredths as 125.
        Using New DialogAnswers(FillPlu("Jablka", "", "101", "1,25"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
        ' ScaleArticles is ordered by PLU, so row 1 is PLU 8, after Hrusky's 7.
        Dim Row As DataRow = ScaleArticles(Scale)(1)
        Assert.Equal("Jablka", Row("Name"))
        Assert.Equal(8L, CLng(Row("PLU")))
        Assert.Equal(125.0, CDbl(Row("Price")))
        ' The list shows the scale's own PLUs after the add, of every family.
        Assert.Equal({"Hrusky", "Jablka"}, ListedNames())

        Main.lvContent.Items(1).Selected = True
        ' "1234.5" with a point is accepted as well and becomes 123450 hundredths. PLU 5 moves
        ' Jablka ahead of Hrusky.
        Using New DialogAnswers(FillPlu("Jablka cervene", "5", "101", "1234.5"))
            Main.tsBtnEdit.PerformClick()
        End Using
        Row = ScaleArticles(Scale)(0)
        Assert.Equal("Jablka cervene", Row("Name"))
        Assert.Equal(5L, CLng(Row("PLU")))
        Assert.Equal(123450.0, CDbl(Row("Price")))
        Assert.Equal({"Jablka cervene", "Hrusky"}, ListedNames())
        ' The selection stays on the scale's node, not on family 1, which holds Hrusky.
        Assert.Equal(0L, EpCom.SelectedFamily.Id)

        Main.lvContent.Items(0).Selected = True
        ' Yes answers the delete confirmation.
        Using New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Equal(1, ScaleArticles(Scale).Count)
        ' The other scale's PLU is untouched, so the delete is limited to the scale shown.
        Assert.Equal(1, ScaleArticles(Other).Count)
        Assert.Equal({"Hrusky"}, ListedNames())
    End Sub

    <Fact>
    Public Sub ARightClickOnThePluNodeKeepsItsSelectedRowsForItsMenusDelete()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Scale, "Mrkva", 1, 101, 10)
        NewPlu(Scale, "Cibula", 2, 102, 10)
        NewPlu(Scale, "Cesnak", 3, 103, 10)
        Dim Node As New TreeNode With {.Name = "SCA<" & Scale.Id & ">SEC<" & Scale.Section.Id & ">SHO<" & Scale.ShopID & ">DTA<PLU>"}
        ' A click on the node, and the selection that follows it (which the click's flag lets pass).
        Dim Click = Sub(Button As MouseButtons)
                        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.tvNavigator, {New TreeNodeMouseClickEventArgs(Node, Button, 1, 0, 0)})
                        GetType(TreeView).GetMethod("OnAfterSelect", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.tvNavigator, {New TreeViewEventArgs(Node)})
                    End Sub
        Main.lvContent.Handle.ToString()
        ' A left click lists the three PLUs. Rows 0 and 2 (Mrkva and Cesnak) are then selected.
        Click(MouseButtons.Left)
        Main.lvContent.Items(0).Selected = True
        Main.lvContent.Items(2).Selected = True

        ' A right click on the same node must not list the PLUs again, or the two selected rows
        ' would be lost.
        Click(MouseButtons.Right)
        Using answers As New DialogAnswers(DialogResult.OK)
            Main.cmsiScalePluSelected.PerformClick()
            ' The confirmation names how many rows it will delete.
            Assert.Contains("(2)", answers.Texts.Single())
        End Using
        ' Only the unselected Cibula is left.
        Assert.Equal({"Cibula"}, ScaleArticles(Scale).Cast(Of DataRow).Select(Function(r) CStr(r("Name"))))
    End Sub

    <Fact>
    Public Sub APluAddedUnderAFamilyGoesToTheFamilyPickedInTheEditor()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        Dim Meat As cFamily = NewFamily(Scale, "1")
        Dim Fish As cFamily = NewFamily(Scale, "2")
        ' Giving a family Id selects that family's node, so the list shows only family 1.
        SelectNode(Scale, "PLU", Meat.Id)
        Using New DialogAnswers(Sub(f As Form)
                                    Dim Plu As frmPlu = CType(f, frmPlu)
                                    Plu.txtName.Text = "Losos"
                                    Plu.txtCode.Text = "301"
                                    Plu.tabPlu.SelectedTab = Plu.tpLocation
                                    ' Press opens the family list from the editor and then saves
                                    ' once that list is answered.
                                    Press(Plu, AddressOf Plu.btnFamily.PerformClick, AddressOf Plu.btnOk.PerformClick)
                                End Sub,
                                Sub(f As Form)
                                    Dim List As frmFamiliesList = CType(f, frmFamiliesList)
                                    ' Families are found by the Id in each row's Tag.
                                    List.lvFamilies.Items.Cast(Of ListViewItem).First(Function(i) CLng(i.Tag) = Fish.Id).Selected = True
                                    Press(List, AddressOf List.btnOk.PerformClick)
                                End Sub)
            Main.tsBtnAddPLU.PerformClick()
        End Using

        Dim Article As DataRow = ScaleArticles(Scale)(0)
        ' The link in FamiliesPLU points to the family picked in the editor, not to the one
        ' selected in the tree.
        Assert.Equal(Fish.Id, CLng(Rows("SELECT FamilyID FROM FamiliesPLU WHERE ArticleID = " & Article("ID").ToString)(0)(0)))
        ' The tree still shows family 1, and so does the list.
        Assert.Equal(Meat.Id, EpCom.SelectedFamily.Id)
        ' The list stays filtered to family 1, so the new PLU, now in family 2, is not shown.
        Assert.Empty(ListedNames())
    End Sub

    <Fact>
    Public Sub AddEditAndDeleteAPluOfASectionsCommonScale()
        Dim Common As cScale = NewScale(cScale.ScaleType.EuroScale, True)
        SelectNode(Common, "PLUC")
        Using New DialogAnswers(FillPlu("Syr", "", "401", "3"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
        ' A PLU of a common scale is linked to its section through SectionsPLU.
        Dim Id As Long = CLng(Rows("SELECT ArticleID FROM SectionsPLU WHERE SectionID = " & Common.Section.Id)(0)(0))
        Assert.Equal({"Syr"}, ListedNames())

        Main.lvContent.Items(0).Selected = True
        Using New DialogAnswers(FillPlu("Syr Eidam", "", "401", "3"))
            Main.tsBtnEdit.PerformClick()
        End Using
        Assert.Equal("Syr Eidam", Rows("SELECT Name FROM Articles WHERE ID = " & Id)(0)(0))

        Main.lvContent.Items(0).Selected = True
        Using New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
        End Using
        ' The delete removes the article row itself, not only its link.
        Assert.Equal(0, Rows("SELECT * FROM Articles WHERE ID = " & Id).Count)
    End Sub

    <Fact>
    Public Sub AnAddedPluIsModifiedAndTickingItsRowMarksItSelected()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Scale, "PLU")
        Using New DialogAnswers(FillPlu("Mrkva", "", "501", "0.8"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
        ' Adding through the editor sets the Modified flag.
        Assert.True(CBool(ScaleArticles(Scale)(0)("Modified")))

        ' Ticking or unticking a row writes the Selected column at once, with no save step.
        Main.lvContent.Items(0).Checked = True
        Assert.True(CBool(ScaleArticles(Scale)(0)("Selected")))
        Main.lvContent.Items(0).Checked = False
        Assert.False(CBool(ScaleArticles(Scale)(0)("Selected")))
    End Sub

    <Fact>
    Public Sub TheEditorRefusesAPluNumberAlreadyUsedAndACodeOutOfRange()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Scale, "PLU")
        Using New DialogAnswers(FillPlu("Jablka", "", "101", "1"))
            Main.tsBtnAddPLU.PerformClick()
        End Using

        ' PLU 1 is already taken by Jablka. OK answers the refusal message, and FillPlu then
        ' cancels the editor that is still open.
        Using New DialogAnswers(FillPlu("Hrusky", "1", "102", "1"), DialogResult.OK)
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Assert.Equal(Color.MistyRose, LastPlu.txtPluNumber.BackColor)
        ' Only the field at fault is marked; the code keeps its normal colour.
        Assert.Equal(Color.WhiteSmoke, LastPlu.txtCode.BackColor)

        ' Code 0 is refused in the same way, and the count below shows nothing was stored.
        Using New DialogAnswers(FillPlu("Hrusky", "2", "0", "1"), DialogResult.OK)
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Assert.Equal(Color.MistyRose, LastPlu.txtCode.BackColor)
        Assert.Equal(1, ScaleArticles(Scale).Count)
    End Sub

    <Fact>
    Public Sub TheSelectedPlusCodesGetANewPrefix()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        ' Each code maps to the code expected afterwards. 12345 keeps "345", from position 3 with
        ' length 3, and its "12" becomes 77. 555 is not ticked and stays.
        Dim Codes As New Dictionary(Of Long, Long) From {{12345, 77345}, {12399, 77399}, {555, 555}}
        For Each Code As Long In Codes.Keys
            NewPlu(Scale, "Kod " & Code, 0, Code, 100)
        Next
        SelectNode(Scale, "PLU")
        EpCom.ListArticles_Scale(Main.lvContent, Scale.Id)
        Main.lvContent.Items(0).Checked = True
        Main.lvContent.Items(1).Checked = True
        Main.lvContent.Items(0).Selected = True

        ' The code part from position 3, 3 digits long, stays; the part before it becomes 77.
        Using New DialogAnswers(Sub(f As Form)
                                    Dim Batch As BatchPLUCodeForm = CType(f, BatchPLUCodeForm)
                                    Batch.txtActualCodeStart.Text = "3"
                                    Batch.txtActualCodeLength.Text = "3"
                                    Batch.chkPrefix.Checked = True
                                    Batch.rbPrefixChange.Checked = True
                                    Batch.txtPrefix.Text = "77"
                                    Press(Batch, AddressOf Batch.btnOk.PerformClick)
                                End Sub)
            Main.tsmiBatchPluCode.PerformClick()
        End Using
        For Each Row As DataRow In ScaleArticles(Scale)
            ' "Kod 12345".Substring(4) gives back the starting code, to look up the code expected.
            Assert.Equal(Codes(CLng(Row("Name").ToString.Substring(4))), CLng(Row("Code")))
        Next
    End Sub

    ''' <summary>
    ''' A selected PLU whose code ends before the code part chosen (from 3, 5 long) ends keeps its code.
    ''' </summary>
    <Fact>
    Public Sub ACodeThatEndsBeforeTheChosenPartKeepsItsCode()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Scale, "Kratky", 1, 281234, 100)
        SelectNode(Scale, "PLU")
        EpCom.ListArticles_Scale(Main.lvContent, Scale.Id)
        Main.lvContent.Items(0).Checked = True
        ' 281234 has six digits, but a part from position 3 with length 5 would need seven. It is
        ' not changed.
        Dim Batch As New BatchOperation With {.ScaleId = Scale.Id, .PluCodeStart = 3, .PluCodeLength = 5, .ChangePrefix = True, .ChangeTypePrefix = BatchOperation.ChangeTypes.Change, .Prefix = "29", .Suffix = ""}
        DataStore.ChangeArticleCode(Batch)
        Assert.Equal(281234L, CLng(ScaleArticles(Scale)(0)("Code")))
    End Sub

    <Fact>
    Public Sub ResettingPluNumbersKeepsTheNumberAsTheCodeWhereThereIsNone()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        NewPlu(Scale, "Bez kodu", 42, 0, 100)
        NewPlu(Scale, "S kodom", 43, 7, 100)
        NewPlu(Scale, "Neoznaceny", 44, 8, 100)
        SelectNode(Scale, "PLU")
        EpCom.ListArticles_Scale(Main.lvContent, Scale.Id)
        Main.lvContent.Items(0).Checked = True
        ' The first two rows, PLUs 42 and 43, are ticked; 44 is not.
        Main.lvContent.Items(1).Checked = True

        Main.tsmiBatchPluNumber.PerformClick()
        ' A ticked PLU gets number 0, and one with code 0 takes its old number as its code (42).
        ' Sorting makes the check independent of row order.
        Assert.Equal({"0 42 Bez kodu", "0 7 S kodom", "44 8 Neoznaceny"}, ScaleArticles(Scale).Cast(Of DataRow).Select(Function(r) r("PLU").ToString & " " & r("Code").ToString & " " & r("Name").ToString).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub APluDroppedOnAPelravioKeyIsStoredAndListed()
        Dim Scale As cScale = NewScale(cScale.ScaleType.Pelravio)
        NewPlu(Scale, "Rozky", 1, 11, 10)
        NewPlu(Scale, "Chlieb", 2, 12, 120)
        Dim Other As cScale = NewScale(cScale.ScaleType.Pelravio)
        ' The Direct Keys node shows the keyboard panel in the agenda, with the scale's PLUs.
        SelectNode(Scale, "KEY")
        Main.ListPelravioDirectKeys()
        ' Listing the keys moves the keyboard panel into the agenda panel.
        Assert.Same(Main.panelAgenda, Main.panelDirectKeysPelravio.Parent)
        Assert.Equal(2, Main.lvArticlesDirectKeys.Items.Count)

        ' Dragging a row reads its PLU into EpCom.SelectedArticle; the key takes it when dropped.
        EpCom.SelectedArticle.Id = CLng(Main.lvArticlesDirectKeys.Items(1).Tag)
        ' ReadArticle loads the article for the Id set above into EpCom.SelectedArticle.
        EpCom.ReadArticle()
        Dim Drop As New DragEventArgs(New DataObject(EpCom.SelectedArticle), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)
        ' OnDragDrop is protected, so it is invoked through reflection on key 32's panel, which
        ' raises its DragDrop handler.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.panelPelravioKey32, {Drop})
        Assert.Equal(32L, CLng(Rows("SELECT KeyNumber FROM Articles WHERE Name = 'Chlieb' AND ID IN (SELECT ArticleID FROM ScalesPLU WHERE ScaleID = " & Scale.Id & ")")(0)(0)))

        SelectNode(Other, "KEY")
        Main.ListPelravioDirectKeys()
        ' Another scale's listing clears the key 32 label rather than keeping the previous scale's
        ' PLU.
        Assert.Equal("", Main.lblPelravioKey32.Text)
        SelectNode(Scale, "KEY")
        Main.ListPelravioDirectKeys()
        ' Listing the first scale again shows key 32 holding PLU 2 (Chlieb).
        Assert.Equal("PLU" & vbNewLine & "2", Main.lblPelravioKey32.Text)
    End Sub

End Class
