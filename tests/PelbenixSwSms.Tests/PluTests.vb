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
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        Dim Other As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Other, "PLU")
        Using New DialogAnswers(FillPlu("Hrusky", "", "7", "2"))
            Main.tsBtnAddPLU.PerformClick()
        End Using

        SelectNode(Scale, "PLU")
        Using New DialogAnswers(FillPlu("Jablka", "", "101", "1,25"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Dim Row As DataRow = ScaleArticles(Scale)(0)
        Assert.Equal("Jablka", Row("Name"))
        Assert.Equal(1L, CLng(Row("PLU")))
        Assert.Equal(125.0, CDbl(Row("Price")))
        ' The list shows the scale's own PLUs after the add.
        Assert.Equal({"Jablka"}, ListedNames())

        Main.lvContent.Items(0).Selected = True
        Using New DialogAnswers(FillPlu("Jablka cervene", "5", "101", "1234.5"))
            Main.tsBtnEdit.PerformClick()
        End Using
        Row = ScaleArticles(Scale)(0)
        Assert.Equal("Jablka cervene", Row("Name"))
        Assert.Equal(5L, CLng(Row("PLU")))
        Assert.Equal(123450.0, CDbl(Row("Price")))
        Assert.Equal({"Jablka cervene"}, ListedNames())

        Main.lvContent.Items(0).Selected = True
        Using New DialogAnswers(DialogResult.Yes)
            Main.tsBtnDelete.PerformClick()
        End Using
        Assert.Equal(0, ScaleArticles(Scale).Count)
        Assert.Equal(1, ScaleArticles(Other).Count)
        Assert.Empty(ListedNames())
    End Sub

    <Fact>
    Public Sub APluAddedUnderAFamilyGoesToTheFamilyPickedInTheEditor()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        Dim Meat As cFamily = NewFamily(Scale, "1")
        Dim Fish As cFamily = NewFamily(Scale, "2")
        SelectNode(Scale, "PLU", Meat.Id)
        Using New DialogAnswers(Sub(f As Form)
                                    Dim Plu As frmPlu = CType(f, frmPlu)
                                    Plu.txtName.Text = "Losos"
                                    Plu.txtCode.Text = "301"
                                    Plu.tabPlu.SelectedTab = Plu.tpLocation
                                    Press(Plu, AddressOf Plu.btnFamily.PerformClick, AddressOf Plu.btnOk.PerformClick)
                                End Sub,
                                Sub(f As Form)
                                    Dim List As frmFamiliesList = CType(f, frmFamiliesList)
                                    List.lvFamilies.Items.Cast(Of ListViewItem).First(Function(i) CLng(i.Tag) = Fish.Id).Selected = True
                                    Press(List, AddressOf List.btnOk.PerformClick)
                                End Sub)
            Main.tsBtnAddPLU.PerformClick()
        End Using

        Dim Article As DataRow = ScaleArticles(Scale)(0)
        Assert.Equal(Fish.Id, CLng(Rows("SELECT FamilyID FROM FamiliesPLU WHERE ArticleID = " & Article("ID").ToString)(0)(0)))
        ' The tree still shows family 1, and so does the list.
        Assert.Equal(Meat.Id, EpCom.SelectedFamily.Id)
        Assert.Empty(ListedNames())
    End Sub

    <Fact>
    Public Sub AddEditAndDeleteAPluOfASectionsCommonScale()
        Dim Common As cScale = NewScale(cScale.ScaleType.EuroScale, True)
        SelectNode(Common, "PLUC")
        Using New DialogAnswers(FillPlu("Syr", "", "401", "3"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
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
        Assert.Equal(0, Rows("SELECT * FROM Articles WHERE ID = " & Id).Count)
    End Sub

    <Fact>
    Public Sub AnAddedPluIsModifiedAndTickingItsRowMarksItSelected()
        Dim Scale As cScale = NewScale(cScale.ScaleType.EuroScale)
        SelectNode(Scale, "PLU")
        Using New DialogAnswers(FillPlu("Mrkva", "", "501", "0.8"))
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Assert.True(CBool(ScaleArticles(Scale)(0)("Modified")))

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

        Using New DialogAnswers(FillPlu("Hrusky", "1", "102", "1"), DialogResult.OK)
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Assert.Equal(Color.MistyRose, LastPlu.txtPluNumber.BackColor)
        Assert.Equal(Color.WhiteSmoke, LastPlu.txtCode.BackColor)

        Using New DialogAnswers(FillPlu("Hrusky", "2", "0", "1"), DialogResult.OK)
            Main.tsBtnAddPLU.PerformClick()
        End Using
        Assert.Equal(Color.MistyRose, LastPlu.txtCode.BackColor)
        Assert.Equal(1, ScaleArticles(Scale).Count)
    End Sub

End Class
