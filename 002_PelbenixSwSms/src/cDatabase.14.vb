' Stores links and text records for shops in an OLE DB database through the shared connection
' EpCom_OleDBConnection and the command field EpCom_OleDBCommand, which each method here replaces
' with a new command before each statement it runs. The Link methods upsert the link from an
' article, customer or offer to a section or scale. They count the existing rows for that item,
' then insert a row or update the existing ones. The Add methods insert one record, read its ID
' back with SELECT MAX(ID) and store it on the passed object. For offers, headings/legends and
' free texts they then pass that ID to the matching link methods. Every method first checks
' IsConnected, and on an exception it clears mOk, logs through iLog.SaveErrLog and returns -1.
Imports ADOX
Imports ilog
Imports isdo
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class cDatabase
    Inherits Object

    ''' <summary>
    ''' Points ArticleId at SectionID in SectionsPLU, inserting a row when the article has none and
    ''' otherwise rewriting the SectionID of the rows it has. All IDs are Long values concatenated
    ''' into the SQL text. Returns 0 when the statements ran and -1 after a logged failure.
    ''' </summary>
    Public Function LinkArticleToSection(ByVal ShopId As Long, ByVal ArticleId As Long, ByVal SectionID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkArticleToSection", , , , ) : End If

        ' With no connection the function leaves before the Try, so the result is the Long default
        ' 0, the same value a successful link returns, and no error is logged.
        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The count filters on ArticleId alone, not ShopId, so an article already linked under
            ' any shop takes the update branch below.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM SectionsPLU " & _
                        " WHERE ArticleId = " & ArticleId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            ' pp is an Object holding the scalar, so this is a late-bound comparison: a count of 0
            ' inserts, and any count of 1 or more updates. Example: an article with two existing
            ' rows gets both rows set to the new SectionID.
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsPLU (ShopID, SectionID, ArticleId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & ArticleId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Only SectionID changes here; the ShopID stored on the existing row is kept even
                ' when a different ShopId is passed in.
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsPLU SET  SectionID =  " & SectionID.ToString & " WHERE ArticleId = " & ArticleId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkArticleToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            ' Return -1 sets the function result before the Finally block runs, which is the value
            ' the guard below tests.
            Return -1
        Finally

            ' False converts to 0 for a Long result, so a run that reached here without error
            ' returns 0 while the -1 from the catch is kept.
            If LinkArticleToSection <> -1 Then LinkArticleToSection = False

        End Try

    End Function
    ''' <summary>
    ''' Same count-then-insert-or-update as LinkArticleToSection, against SectionsCustomers and
    ''' keyed by its CustomersId column. Returns 0 on success or when not connected, and -1 after a
    ''' logged failure.
    ''' </summary>
    Public Function LinkCustomerToSection(ByVal ShopId As Long, ByVal CustomerId As Long, ByVal SectionID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkCustomerToSection", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Only CustomersId is matched, so a customer already linked under another shop is
            ' updated rather than given a second row.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM SectionsCustomers " & _
                        " WHERE CustomersId = " & CustomerId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsCustomers (ShopID, SectionID, CustomersId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & CustomerId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' The update rewrites SectionID for every row of this customer and leaves their
                ' ShopID as stored.
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsCustomers SET  SectionID =  " & SectionID.ToString & " WHERE CustomersId = " & CustomerId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkCustomerToSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If LinkCustomerToSection <> -1 Then LinkCustomerToSection = False

        End Try

    End Function
    ''' <summary>
    ''' Same upsert pattern applied to ScalesPLU, linking an article to a scale through the ScaleID
    ''' column; 0 means done or not connected, -1 a logged failure.
    ''' </summary>
    Public Function LinkArticleToScale(ByVal ShopId As Long, ByVal ArticleId As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkArticleToScale", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Counts the scale links the article already has, regardless of shop.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM ScalesPLU " & _
                        " WHERE ArticleId = " & ArticleId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesPLU (ShopID, ScaleID, ArticleId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & ArticleId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' An existing link keeps its ShopID; only ScaleID is replaced on all of the
                ' article's rows.
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesPLU SET  ScaleID =  " & ScaleID.ToString & " WHERE ArticleId = " & ArticleId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkArticleToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If LinkArticleToScale <> -1 Then LinkArticleToScale = False

        End Try

    End Function
    ''' <summary>
    ''' Upserts the customer's row in ScalesCustomers with the given ScaleID, following the same
    ''' count, insert or update and return rules as the other link methods.
    ''' </summary>
    Public Function LinkCustomerToScale(ByVal ShopId As Long, ByVal CustomerId As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkCustomerToScale", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The match is on CustomersId alone.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM ScalesCustomers " & _
                        " WHERE CustomersId = " & CustomerId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesCustomers (ShopID, ScaleID, CustomersId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & CustomerId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Rewrites ScaleID on all of this customer's rows without touching ShopID.
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesCustomers SET  ScaleID =  " & ScaleID.ToString & " WHERE CustomersId = " & CustomerId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkCustomerToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If LinkCustomerToScale <> -1 Then LinkCustomerToScale = False

        End Try

    End Function


    ''' <summary>
    ''' Inserts one Offers row from the banner and ten offer texts, stores the new ID in Offers.Id,
    ''' and then links the offer to its section and scale when those IDs are non-zero. Offers.OK
    ''' becomes True only after all of this has run. The result is 0 then and -1 after a logged
    ''' failure.
    ''' </summary>
    Public Function AddOffers(ByVal Offers As cOffers) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "AddOffers", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            ' OK is cleared first so a failure at any later step leaves it False for the caller.
            Offers.OK = False

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' ShopID is concatenated into the text, while the eleven strings go through ?
            ' placeholders. OLE DB binds these by position, so the parameter names are not used
            ' for matching and the add order below must follow the column list.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Offers (ShopID, Banner, Offer01, Offer02, Offer03, Offer04, Offer05, Offer06, Offer07, Offer08, Offer09, Offer10 ) VALUES (" & Offers.ShopID.ToString & ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
            ' If(x, "") stores a banner or offer that is Nothing as an empty string instead of
            ' passing Nothing as the value.
            EpCom_OleDBCommand.Parameters.AddWithValue("@Banner", If(Offers.Banner, ""))
            For i As Integer = 1 To 10
                ' Offers(i) is read through the default indexed property with 1 to 10.
                ' i.ToString("00") yields @Offer01 to @Offer10 in the same order as the columns.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Offer" & i.ToString("00"), If(Offers(i), ""))
            Next i
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Offers "
            ' The new row's ID is taken as the largest ID in Offers, which relies on the row just
            ' inserted holding the highest ID with no other insert in between.
            Offers.Id = EpCom_OleDBCommand.ExecuteScalar()
            
            ' A SectionID or ScaleID of 0 means that link is skipped. The link methods catch their
            ' own errors and return -1, which is not checked here, so OK still becomes True if a
            ' link step fails.
            If Offers.SectionID <> 0 Then LinkOffersToSection(Offers.ShopID, Offers.Id, Offers.SectionID)
            If Offers.ScaleID <> 0 Then LinkOffersToScale(Offers.ShopID, Offers.Id, Offers.ScaleID)
            Offers.OK = True

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddOffers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            ' Converts the untouched success result to 0 while leaving the -1 from the catch.
            If AddOffers <> -1 Then AddOffers = False

        End Try

    End Function
    ''' <summary>
    ''' Upserts the offer's row in SectionsOffers. AddOffers calls it with the freshly read offer
    ''' ID. Return values follow the other link methods: 0 for done or not connected, -1 for a
    ''' logged failure.
    ''' </summary>
    Public Function LinkOffersToSection(ByVal ShopId As Long, ByVal OffersId As Long, ByVal SectionID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkOffersToSection", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Counts existing section links for this offer ID only.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM SectionsOffers " & _
                        " WHERE OffersId = " & OffersId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsOffers (ShopID, SectionID, OffersId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & OffersId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Replaces SectionID on the offer's existing rows; their ShopID stays as stored.
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsOffers SET  SectionID =  " & SectionID.ToString & " WHERE OffersId = " & OffersId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkOffersToSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If LinkOffersToSection <> -1 Then LinkOffersToSection = False

        End Try

    End Function
    ''' <summary>
    ''' Upserts the offer's row in ScalesOffers with the given ScaleID. It is used by AddOffers, and
    ''' its return values follow the other link methods.
    ''' </summary>
    Public Function LinkOffersToScale(ByVal ShopId As Long, ByVal OffersId As Long, ByVal ScaleID As Long) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "LinkOffersToScale", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            Dim pp As Object

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The match is on OffersId alone.
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) " &
                        "FROM ScalesOffers " & _
                        " WHERE OffersId = " & OffersId.ToString
            pp = EpCom_OleDBCommand.ExecuteScalar()
            If pp = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesOffers (ShopID, ScaleID, OffersId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & OffersId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' Only ScaleID is rewritten for the offer's rows.
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesOffers SET  ScaleID =  " & ScaleID.ToString & " WHERE OffersId = " & OffersId.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()
            End If

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkOffersToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If LinkOffersToScale <> -1 Then LinkOffersToScale = False

        End Try

    End Function

    ''' <summary>
    ''' Inserts one HeadingsLegends row with five headings, five legends and a font value for each,
    ''' reads back the new ID, and links the record to a section and scale when those IDs are
    ''' non-zero. Uses the same OK flag and return rules as AddOffers.
    ''' </summary>
    Public Function AddHeadingsLegends(ByVal HeadingsLegends As cHeadingLegend) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "AddHeadingsLegends", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            HeadingsLegends.OK = False

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The ten font values are concatenated as numbers from HeadingFonts(1..5) and
            ' LegendFonts(1..5), placed between the two groups of placeholders. The ten text
            ' parameters fill the ? marks by position, five headings then five legends, so the two
            ' loops below must keep this order.
            EpCom_OleDBCommand.CommandText = "INSERT INTO HeadingsLegends (ShopID, Heading01, Heading02, Heading03, Heading04, Heading05, FontH01, FontH02, FontH03, FontH04, FontH05, Legend01, Legend02, Legend03, Legend04, Legend05, FontL01, FontL02, FontL03, FontL04, FontL05 ) VALUES (" & HeadingsLegends.ShopID.ToString & ", ?, ?, ?, ?, ?, " & HeadingsLegends.HeadingFonts(1).ToString & ", " & HeadingsLegends.HeadingFonts(2).ToString & ", " & HeadingsLegends.HeadingFonts(3).ToString & ", " & HeadingsLegends.HeadingFonts(4).ToString & ", " & HeadingsLegends.HeadingFonts(5).ToString & ", ?, ?, ?, ?, ?, " & HeadingsLegends.LegendFonts(1).ToString & ", " & HeadingsLegends.LegendFonts(2).ToString & ", " & HeadingsLegends.LegendFonts(3).ToString & ", " & HeadingsLegends.LegendFonts(4).ToString & ", " & HeadingsLegends.LegendFonts(5).ToString & " )"
            For i As Integer = 1 To 5
                ' HeadingsLegends(i) is the default indexed property giving heading i; a Nothing
                ' heading is stored as an empty string.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Heading" & i.ToString("00"), If(HeadingsLegends(i), ""))
            Next i
            For i As Integer = 1 To 5
                ' Legends(i) supplies the second group of five placeholders.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Legend" & i.ToString("00"), If(HeadingsLegends.Legends(i), ""))
            Next i
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM HeadingsLegends "
            ' As in AddOffers, the record's ID is read back as the highest ID in the table.
            HeadingsLegends.Id = EpCom_OleDBCommand.ExecuteScalar()

            ' Zero IDs skip the link; a failing link call logs its own error and does not stop OK
            ' from turning True.
            If HeadingsLegends.SectionID <> 0 Then LinkHeadingsLegendsToSection(HeadingsLegends.ShopID, HeadingsLegends.Id, HeadingsLegends.SectionID)
            If HeadingsLegends.ScaleID <> 0 Then LinkHeadingsLegendsToScale(HeadingsLegends.ShopID, HeadingsLegends.Id, HeadingsLegends.ScaleID)
            HeadingsLegends.OK = True

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddHeadingsLegends", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

            If AddHeadingsLegends <> -1 Then AddHeadingsLegends = False

        End Try

    End Function
    ''' <summary>
    ''' Inserts one FreeTexts row with ten texts, stores the new ID on FreeTexts and links it to a
    ''' section or scale when those IDs are non-zero. Its Finally block is empty, so a successful
    ''' run returns the Long default 0 unchanged, and a failure returns -1.
    ''' </summary>
    Public Function AddFreeTexts(ByVal FreeTexts As cFreetexts) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "AddFreeTexts", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            FreeTexts.OK = False

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' ShopID is concatenated into the text; the ten texts fill the ? marks in the order
            ' they are added below.
            EpCom_OleDBCommand.CommandText = "INSERT INTO FreeTexts (ShopID, Freetext01, Freetext02, Freetext03, Freetext04, Freetext05, Freetext06, Freetext07, Freetext08, Freetext09, Freetext10 ) VALUES (" & FreeTexts.ShopID.ToString & ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
            For i As Integer = 1 To 10
                ' FreeTexts(i) is read through the default indexed property for 1 to 10, with
                ' Nothing stored as an empty string.
                EpCom_OleDBCommand.Parameters.AddWithValue("@Freetext" & i.ToString("00"), If(FreeTexts(i), ""))
            Next i
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM FreeTexts "
            ' The ID comes from MAX(ID), so it relies on this insert being the newest row in
            ' FreeTexts.
            FreeTexts.Id = EpCom_OleDBCommand.ExecuteScalar()

            ' Each link runs only for a non-zero target ID, and its own -1 result is not checked.
            If FreeTexts.SectionID <> 0 Then LinkFreetextsToSection(FreeTexts.ShopID, FreeTexts.Id, FreeTexts.SectionID)
            If FreeTexts.ScaleID <> 0 Then LinkFreeTextsToScale(FreeTexts.ShopID, FreeTexts.Id, FreeTexts.ScaleID)
            FreeTexts.OK = True

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddFreeTexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates MAXIngredientsCount Ingredients rows for Scale.Id, numbered from 0. It then rebuilds
    ''' Scale.Ingredients.List with one Ingredient per row, each holding its index and new ID.
    ''' Scale.OK becomes True only after every row is written, and the result is 0 then or -1 after
    ''' a logged failure.
    ''' </summary>
    Public Function AddIngredients(ByRef Scale As cScale) As Long
        If AppLogEnabled Then : iLog.SaveAppLog("cDatabase.vb", "AddIngredients", , , , ) : End If

        If Not IsConnected() Then Exit Function


        Try
            ' Cleared first so a failure during the loop leaves OK False.
            Scale.OK = False

            EpCom_OleDBCommand = New OleDb.OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            ' One command object serves the whole loop; only its CommandText changes between the
            ' insert and the ID query.
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' Clearing means the list holds only rows created by this call. If an insert fails
            ' midway, the rows already written stay in the table and the list keeps just those
            ' ingredients.
            Scale.Ingredients.List.Clear()
            For n As Integer = 1 To Scale.MAXIngredientsCount
                Dim t As New Ingredient
                ' IngredientNo is zero-based. With MAXIngredientsCount = 3 the rows get 0, 1 and
                ' 2. A count below 1 skips the loop, leaving an empty list with OK set to True.
                t.Index = n - 1
                EpCom_OleDBCommand.CommandText = "INSERT INTO Ingredients (ScaleID, IngredientNo) VALUES (" & Scale.Id.ToString & ", " & t.Index.ToString & ")"
                EpCom_OleDBCommand.ExecuteNonQuery()

                EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Ingredients "
                ' Each row's ID is read right after its insert as the largest ID in Ingredients,
                ' before the next row is added.
                t.Id = EpCom_OleDBCommand.ExecuteScalar()
                ' Debug.Print writes only in builds with the DEBUG constant defined.
                Debug.Print(CStr(t.Id))
                Scale.Ingredients.List.Add(t)
            Next n

            Scale.OK = True

        Catch exs As Exception
            Dim exs1 As Exception = exs
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddIngredients", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", exs1.Source, exs1.Message)
            exs1 = Nothing
            Return -1
        Finally

        End Try

    End Function

End Class
