Imports System.IO
Imports Xunit
Imports Pelbenix.Zalrerix.MUI

' 003 writes its language files next to its own assembly (ThisApplicationPath\mui), as 002 creates it.
Public Class TextsTests

    ''' <summary>
    ''' The mui folder is deleted so that the constructor starts with no language files and must
    ''' write its defaults.
    ''' </summary>
    Private Shared Function FreshTexts() As Texts
        Dim muiFolder As String = Path.Combine(Path.GetDirectoryName(GetType(Texts).Assembly.Location), "mui")
        If Directory.Exists(muiFolder) Then Directory.Delete(muiFolder, True)
        Return New Texts("sk-sk.lang", "EpCom", False)
    End Function

    <Fact>
    Public Sub FreshFolderGetsTheDefaultTextsThatTheProgramAsksFor()
        Dim mui As Texts = FreshTexts()
        Assert.Equal("Skúšobná doba uplynula. Program je potrebné aktivovať.", mui.LocalizedText(10066))
        Assert.Equal("Skúšobná verzia. Zostáva", mui.LocalizedText(10057))
        Assert.Equal("dní do konca skúšobnej doby.", mui.LocalizedText(10059))
    End Sub

    <Fact>
    Public Sub MissingIdGivesTheIdBack()
        ' For an id with no text, the id's digits come back as the text.
        Assert.Equal("99999", FreshTexts().LocalizedText(99999))
    End Sub

    <Fact>
    Public Sub SecondStartWritesTheEnglishFileAndListsBothLanguages()
        ' The first construction writes the Slovak file. The second one finds it, and the test
        ' expects both it and an English file to be listed.
        FreshTexts()
        Dim mui As New Texts("sk-sk.lang", "EpCom", False)
        Assert.Equal("Skúšobná verzia. Zostáva", mui.LocalizedText(10057))
        ' The cultures are sorted before the compare, so the order in which they are listed does
        ' not matter.
        Assert.Equal({"en", "sk-SK"}, mui.AvailableLanguages.Select(Function(l) l.Culture).OrderBy(Function(c) c).ToArray())
    End Sub

End Class
