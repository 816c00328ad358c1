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
        Return Path.Combine(ProgramFixture.Folder, "plu_" & Guid.NewGuid.ToString("N").Substring(0, 8) & Extension)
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
        Assert.StartsWith("  ;PLU;Code;Name;", Lines(0))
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

End Class
