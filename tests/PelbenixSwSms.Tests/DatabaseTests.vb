Imports System.IO
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' cDatabase's own methods on the program's database, which the fixture created fresh through
''' cDatabase.Connect (SQLite behind the OleDb stand-in).
''' </summary>
<Collection("Program")>
Public Class DatabaseTests

    ''' <summary>
    ''' Adds a shop straight to the store. The object passed in carries the Id and OK flag the store
    ''' sets.
    ''' </summary>
    Private Shared Function NewShop(ByVal Name As String) As cShop
        Dim shop As New cShop With {.Name = Name}
        DataStore.AddShop(shop)
        Return shop
    End Function

    ''' <summary>
    ''' Adds a section with a dotted, zero-padded address and port 6000. The name follows the
    ''' number, so number 7 gives "Section 7".
    ''' </summary>
    Private Shared Function NewSection(ByVal Shop As cShop, ByVal Number As Long) As cSection
        Dim section As New cSection With {.ShopId = Shop.Id, .Number = Number, .Name = "Section " & Number, .IP = "127.000.000.001", .Port = "6000"}
        DataStore.AddSection(section)
        Return section
    End Function

    <Fact>
    Public Sub AShopIsAddedReadRenamedAndDeleted()
        Dim shop As cShop = NewShop("Database shop")
        Assert.True(shop.OK)

        ' A new cShop given only an Id shows the stored name, so setting Id reads the row back.
        ' The rename and delete checks below rely on this.
        Dim stored As New cShop With {.Id = shop.Id}
        Assert.Equal("Database shop", stored.Name)

        stored.Name = "Database shop renamed"
        DataStore.UpdateShop(stored)
        Assert.Equal("Database shop renamed", New cShop With {.Id = shop.Id}.Name)

        DataStore.DeleteShop(stored)
        ' After the delete, OK is True and a shop made with that Id has Name Nothing, because no
        ' row is found.
        Assert.True(stored.OK)
        Assert.Null(New cShop With {.Id = shop.Id}.Name)
    End Sub

    <Fact>
    Public Sub ASecondShopWithTheSameNameIsMarkedNew()
        NewShop("Twin shop")
        ' A second shop with a name already stored is not refused. It is stored with " [New]"
        ' appended.
        Assert.Equal("Twin shop [New]", NewShop("Twin shop").Name)
    End Sub

    <Fact>
    Public Sub ASectionIsAddedReadUpdatedAndDeletedAndATakenNumberIsReplaced()
        Dim shop As cShop = NewShop("Sections shop")
        Dim section As cSection = NewSection(shop, 7)
        Assert.True(section.OK)
        ' Number 7 is taken in this shop, so the second section is stored as 8 and not refused.
        Assert.Equal(8L, NewSection(shop, 7).Number)

        Dim stored As New cSection With {.Id = section.Id}
        Assert.Equal("Section 7", stored.Name)
        Assert.Equal("127.000.000.001", stored.IP)

        stored.Name = "Section seven"
        DataStore.UpdateSection(stored)
        Assert.Equal("Section seven", New cSection With {.Id = section.Id}.Name)

        DataStore.DeleteSection(stored)
        Assert.True(stored.OK)
        Assert.Null(New cSection With {.Id = section.Id}.Name)
    End Sub

    <Fact>
    Public Sub AScaleAndAnArticleAreAddedReadUpdatedAndDeleted()
        Dim shop As cShop = NewShop("Scales shop")
        Dim section As cSection = NewSection(shop, 1)
        Dim scale As New cScale With {.ShopID = shop.Id, .Section = section, .Number = 1, .Name = "Scale one", .Type = cScale.ScaleType.EuroScale, .IpAdress = "127.000.000.001", .Port = "6000"}
        DataStore.AddScale(scale)
        Assert.True(scale.OK)

        Dim storedScale As New cScale With {.Id = scale.Id}
        Assert.Equal("Scale one", storedScale.Name)
        Assert.Equal(cScale.ScaleType.EuroScale, storedScale.Type)
        storedScale.Name = "Scale uno"
        DataStore.UpdateScale(storedScale)
        Assert.Equal("Scale uno", New cScale With {.Id = scale.Id}.Name)

        ' The article is stored with PLU 12, code 1012 and price 199. Price reads back as 199D,
        ' and the name is compared after Trim, as it may come back padded.
        Dim article As New cArticle With {.Scale = storedScale, .Section = section, .Name = "Apples", .PluNumber = 12, .Code = 1012, .Price = 199}
        DataStore.AddArticle(article, False)
        Assert.True(article.OK)
        Dim storedArticle As New cArticle With {.Id = article.Id}
        DataStore.GetArticle(storedArticle)
        Assert.Equal("Apples", storedArticle.Name.Trim())
        Assert.Equal(12L, storedArticle.PluNumber)
        Assert.Equal(199D, storedArticle.Price)

        storedArticle.Name = "Pears"
        ' The update is given the scale and section again, together with the new name.
        storedArticle.Scale = storedScale
        storedArticle.Section = section
        DataStore.UpdateArticle(storedArticle)
        Dim updated As New cArticle With {.Id = article.Id}
        DataStore.GetArticle(updated)
        Assert.Equal("Pears", updated.Name.Trim())

        DataStore.DeleteArticle(updated, True)
        Dim deleted As New cArticle With {.Id = article.Id}
        DataStore.GetArticle(deleted)
        ' A deleted article reads back with an empty name, while a deleted shop, section or scale
        ' reads back with Nothing.
        Assert.Equal("", deleted.Name)

        DataStore.DeleteScale(storedScale)
        Assert.Null(New cScale With {.Id = scale.Id}.Name)
    End Sub

    <Fact>
    Public Sub WithoutAConnectionNothingIsStored()
        ' The path lies in a folder that does not exist, so Connect returns -1 and IsConnected
        ' stays False.
        Dim missingFolder As String = Path.Combine(ProgramFixture.Folder, "NoSuchFolder", "EpCom.mdb")
        Dim unconnected As New cDatabase With {.DataSource = missingFolder}
        Assert.Equal(-1L, unconnected.Connect())
        Assert.False(unconnected.IsConnected)

        Dim shop As New cShop With {.Name = "Never stored"}
        unconnected.AddShop(shop)
        ' AddShop on the unconnected database leaves OK False and Id 0: nothing is stored and no
        ' Id is given.
        Assert.False(shop.OK)
        Assert.Equal(0L, shop.Id)
    End Sub

End Class
