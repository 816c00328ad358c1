' Removes scales and families with their dependent rows, and adds VAT and tare sets with their
' links to sections and scales, all through SQL text sent over the class's shared OleDb
' connection. Every method shares the class-level command, dataset and adapter fields, so each
' query replaces the previous command object. DeleteScale calls DeleteFamily once per family of
' the scale, and DeleteFamily may call DeleteArticle for each linked article. AddVATs and AddTares
' call the link methods after reading back the new ID. Each method returns 0 on success or -1
' after logging, and when not connected it exits at once with 0.
#Region " Libraries "

Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing

#End Region

Partial Public Class cDatabase

#Region " Members "

    ' Ep Connection

#End Region

#Region " Database Methods "

    ''' <summary>
    ''' Deletes the rows tied to the scale before the Scales row itself. The IDs of the single
    ''' shared barcode, heading/legend, VAT and offer records are each read through their link table
    ''' before that link table is cleared.
    ''' </summary>
    Public Function DeleteScale(ByVal Scale As cScale) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "DeleteScale")
        ' Exit Function runs here before the Try, so the Finally never runs; the result stays at
        ' the Long default of 0 and Scale.OK is left as it was.
        If Not IsConnected Then Exit Function
        Try
            ' OK stays False unless every statement below succeeds, because an exception jumps to
            ' the Catch before the assignment at the end.
            Scale.OK = False
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ArticleTextBlocks " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "SELECT ID FROM Families " & _
                " WHERE ScaleID = " & Scale.Id.ToString
            End With
            EpCom_DataSet = New DataSet
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            ' The shared adapter fills a new DataSet, so Tables(0) is the family list for this
            ' scale only.
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "FamiliesIDs")
            Dim myRow As DataRow
            Dim myFamily As cFamily
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                ' The enumerator is taken from this Rows collection before the first DeleteFamily
                ' call. Nested calls replace EpCom_DataSet, but the loop keeps walking the
                ' original family rows.
                For Each myRow In EpCom_DataSet.Tables(0).Rows
                    myFamily = New cFamily
                    myFamily.Id = myRow("ID")
                    ' DeleteFamily copies these section and scale IDs onto each article it
                    ' deletes, so they must be set before the call.
                    myFamily.Scale.Section.Id = Scale.Section.Id
                    myFamily.Scale.Id = Scale.Id
                    ' True is passed on to DeleteArticle as DeleteAlsoIngredients when the
                    ' family's articles are deleted. The -1 that DeleteFamily returns on error is
                    ' not checked, so a failed family does not stop the rest of this delete.
                    Call DeleteFamily(myFamily, True)
                Next
            End If
            myFamily = Nothing

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM SectionsScales " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesPLU " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM Tares " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesTares " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            Dim BarcodeID As Long
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' MAX yields one ID even when the scale links several barcodes. For example, links
                ' to barcodes 3 and 5 give 5, and only Barcodes row 5 is removed below. The ID has
                ' to be read now, because the link rows that lead to it are deleted next.
                .CommandText = "SELECT MAX(BarcodesId) FROM ScalesBarcodes " & _
                " WHERE ScaleID = " & Scale.Id.ToString
            End With
            Try
                ' With no link rows, MAX returns DBNull and the conversion to Long throws. The
                ' inner Catch turns that into 0, so the later DELETE targets ID 0 instead of
                ' aborting the whole scale delete.
                BarcodeID = EpCom_OleDBCommand.ExecuteScalar
            Catch ex As Exception
                BarcodeID = 0
            End Try

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesBarcodes " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Runs after the link rows are gone and uses the ID saved above.
                .CommandText = "DELETE FROM Barcodes " & _
                " WHERE ID = " & BarcodeID.ToString
                .ExecuteNonQuery()
            End With

            Dim HeadingsLegendId As Long
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Same pattern as barcodes: read the highest linked heading/legend ID, clear the
                ' links, then delete that one record.
                .CommandText = "SELECT MAX(HeadingsLegendsId) FROM ScalesHeadingsLegends " & _
                " WHERE ScaleID = " & Scale.Id.ToString
            End With
            Try
                HeadingsLegendId = EpCom_OleDBCommand.ExecuteScalar
            Catch ex As Exception
                HeadingsLegendId = 0
            End Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesHeadingsLegends " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM HeadingsLegends " & _
                " WHERE ID = " & HeadingsLegendId.ToString
                .ExecuteNonQuery()
            End With

            Dim VATId As Long
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Same pattern for the VAT set linked to the scale; 0 is used when no link exists.
                .CommandText = "SELECT MAX(VATId) FROM ScalesVATs " & _
                " WHERE ScaleID = " & Scale.Id.ToString
            End With
            Try
                VATId = EpCom_OleDBCommand.ExecuteScalar
            Catch ex As Exception
                VATId = 0
            End Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesVATs " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM VATs " & _
                " WHERE ID = " & VATId.ToString
                .ExecuteNonQuery()
            End With

            Dim OfferID As Long
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Same pattern for offers linked to the scale.
                .CommandText = "SELECT MAX(OffersId) FROM ScalesOffers " & _
                " WHERE ScaleID = " & Scale.Id.ToString
            End With
            Try
                OfferID = EpCom_OleDBCommand.ExecuteScalar
            Catch ex As Exception
                OfferID = 0
            End Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesOffers " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM Offers " & _
                " WHERE ID = " & OfferID.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Labels, free texts, traceability and ingredients are removed by ScaleID alone,
                ' with no lookup through a link table.
                .CommandText = "DELETE FROM Labels " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesFreetexts " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM ScalesTraceability " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM Ingredients " & _
                " WHERE ScaleID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' The Scales row goes last, after everything that references its ID.
                .CommandText = "DELETE FROM Scales " & _
                " WHERE ID = " & Scale.Id.ToString
                .ExecuteNonQuery()
            End With
            Scale.OK = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "DeleteScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            ' Exit Function inside the Catch still runs the Finally. Because the result is already
            ' -1 there, the Finally leaves it unchanged.
            DeleteScale = -1
            Exit Function
        Finally
            ' Any path that did not set -1 ends here with 0.
            If DeleteScale <> -1 Then DeleteScale = 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts a family for its scale, moving it to a free number if the requested number is taken.
    ''' It then writes the new row's ID back into the Family object.
    ''' </summary>
    Public Function AddFamily(ByVal Family As cFamily) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "AddFamily")
        ' Returns 0 without touching Family.OK when there is no connection.
        If Not IsConnected Then Exit Function
        Try
            Family.OK = False
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Val turns the number into a numeric literal for the query, so a number like "12"
                ' is compared as 12 within the same scale.
                .CommandText = "SELECT COUNT(*) FROM Families " & _
                " WHERE FamilyNumber = " & Val(Family.Number.ToString) & _
                " AND ScaleID = " & Family.Scale.Id.ToString
            End With
            ' A nonzero count means the number is already used on this scale. Family.Number is
            ' then replaced, so the caller may see a different number after the call.
            If EpCom_OleDBCommand.ExecuteScalar > 0 Then
                Family.Number = GetNextFreeFamilyNumber(Family.Scale.Id)
            End If

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' The shop, scale and number are put into the SQL as text. The name goes through
                ' the single ? placeholder, because OleDb binds parameters by position, not by the
                ' "@Name" label.
                .CommandText = "INSERT INTO Families (ShopID, ScaleID, FamilyNumber, Name )" & _
                " VALUES (" & Family.ShopID & ", " & Family.Scale.Id & _
                ", " & CLng(Family.Number) & ", ? )"
                ' A Nothing name is stored as an empty string.
                .Parameters.AddWithValue("@Name", If(Family.Name, String.Empty))
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Takes the highest ID in the whole Families table, with no filter, and uses it as
                ' the ID of the row just inserted.
                .CommandText = "SELECT MAX(ID) FROM Families "
            End With
            Family.Id = EpCom_OleDBCommand.ExecuteScalar
            Family.OK = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            AddFamily = -1
            Exit Function
        Finally
            ' 0 on success; -1 survives from the Catch.
            If AddFamily <> -1 Then AddFamily = 0
        End Try
    End Function

    ''' <summary>
    ''' Deletes a family's article links and the family row. It deletes the articles themselves only
    ''' when the DeletePluWithFamily setting is on.
    ''' </summary>
    Public Function DeleteFamily(ByVal Family As cFamily, ByVal DeleteAlsoIngredients As Boolean) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "DeleteFamily")
        ' Returns 0 without touching Family.OK when there is no connection.
        If Not IsConnected Then Exit Function
        Try
            Family.OK = False
            ' With the setting off, the articles in FamiliesPLU stay in the database and only
            ' their links to this family are removed below.
            If EpCom.Settings.DeletePluWithFamily Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                With EpCom_OleDBCommand
                    .CommandType = System.Data.CommandType.Text
                    .Connection = EpCom_OleDBConnection
                    .CommandText = "SELECT ArticleID FROM FamiliesPLU " & _
                    " WHERE FamilyID = " & Family.Id.ToString
                End With
                EpCom_DataSet = New DataSet
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ArticleIDs")
                Dim myRow As DataRow
                Dim myArticle As cArticle
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    ' Each ArticleID row becomes a cArticle carrying the family, section and scale
                    ' IDs that DeleteArticle is given. DeleteArticle's return value is not
                    ' checked.
                    For Each myRow In EpCom_DataSet.Tables(0).Rows
                        myArticle = New cArticle
                        myArticle.Id = myRow("ArticleID")
                        myArticle.Family.Id = Family.Id
                        myArticle.Section.Id = Family.Scale.Section.Id
                        myArticle.Scale.Id = Family.Scale.Id
                        ' DeleteAlsoIngredients is passed through unchanged; DeleteScale always
                        ' sends True.
                        Call DeleteArticle(myArticle, DeleteAlsoIngredients)
                    Next
                End If
                myArticle = Nothing
            End If

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Link rows are removed before the Families row, whether or not the articles were
                ' deleted.
                .CommandText = "DELETE FROM FamiliesPLU " & _
                " WHERE FamilyID = " & Family.Id.ToString
                .ExecuteNonQuery()
            End With
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                .CommandText = "DELETE FROM Families " & _
                " WHERE ID = " & Family.Id.ToString
                .ExecuteNonQuery()
            End With
            Family.OK = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "DeleteFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            DeleteFamily = -1
            Exit Function
        Finally
            If DeleteFamily <> -1 Then DeleteFamily = 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one VAT set of five rates and links it to a section and/or scale when those IDs are
    ''' nonzero.
    ''' </summary>
    Public Function AddVATs(ByVal VAT As cVAT) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "AddVATs")
        ' Returns 0 without touching VAT.OK when there is no connection.
        If Not IsConnected Then Exit Function
        Try
            VAT.OK = False
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Rates 1 to 5 fill VAT01 to VAT05 in order. Each rate's ToString text is placed
                ' directly into the SQL.
                .CommandText = "INSERT INTO VATs (ShopID, VAT01, VAT02, VAT03, VAT04, VAT05 ) " & _
                "VALUES (" & VAT.ShopID.ToString & ", " & VAT.Rate(1).ToString & ", " & _
                VAT.Rate(2).ToString & ", " & VAT.Rate(3).ToString & ", " & VAT.Rate(4).ToString & ", " & VAT.Rate(5).ToString & " )"
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' The highest ID in VATs is read back as the new set's ID, which the link calls
                ' below depend on.
                .CommandText = "SELECT MAX(ID) FROM VATs "
            End With
            VAT.Id = EpCom_OleDBCommand.ExecuteScalar
            ' A SectionID or ScaleID of 0 means no link. The link methods' return values are
            ' ignored, so a failed link still leaves OK set to True.
            If VAT.SectionID <> 0 Then LinkVATToSection(VAT.ShopID, VAT.Id, VAT.SectionID)
            If VAT.ScaleID <> 0 Then LinkVATToScale(VAT.ShopID, VAT.Id, VAT.ScaleID)
            VAT.OK = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddVATs", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            AddVATs = -1
            Exit Function
        Finally
            If AddVATs <> -1 Then AddVATs = 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one set of ten tare values and then links it like AddVATs. The Tares insert has no
    ''' ShopID column; ShopID is used only by the link calls.
    ''' </summary>
    Public Function AddTares(ByVal Tare As cTare) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "AddTares")
        ' Returns 0 without touching Tare.OK when there is no connection.
        If Not IsConnected Then Exit Function
        Try
            Tare.OK = False
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' Rates 1 to 10 map in order onto Tare01 to Tare10.
                .CommandText = "INSERT INTO Tares (Tare01, Tare02, Tare03, Tare04, Tare05, Tare06, Tare07, Tare08, Tare09, Tare10 ) " & _
                "VALUES (" & Tare.Rate(1).ToString & ", " & _
                Tare.Rate(2).ToString & ", " & Tare.Rate(3).ToString & ", " & _
                Tare.Rate(4).ToString & ", " & Tare.Rate(5).ToString & ", " & _
                Tare.Rate(6).ToString & ", " & Tare.Rate(7).ToString & ", " & _
                Tare.Rate(8).ToString & ", " & Tare.Rate(9).ToString & ", " & _
                Tare.Rate(10).ToString & " )"
                .ExecuteNonQuery()
            End With

            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' The highest ID in Tares is read back as the ID of the set just inserted.
                .CommandText = "SELECT MAX(ID) FROM Tares "
            End With
            Tare.Id = EpCom_OleDBCommand.ExecuteScalar
            ' Links are made only for nonzero IDs, and their results are not checked.
            If Tare.SectionID <> 0 Then LinkTareToSection(Tare.ShopID, Tare.Id, Tare.SectionID)
            If Tare.ScaleID <> 0 Then LinkTareToScale(Tare.ShopID, Tare.Id, Tare.ScaleID)
            Tare.OK = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "AddTares", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            AddTares = -1
            Exit Function
        Finally
            If AddTares <> -1 Then AddTares = 0
        End Try
    End Function

    ''' <summary>
    ''' Sets or moves the section link of one VAT set. It does not set an OK flag; the caller learns
    ''' of failure only through the -1 return.
    ''' </summary>
    Public Function LinkVATToSection(ByVal ShopId As Long, ByVal VATsId As Long, ByVal SectionID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "LinkVATToSection")
        ' Returns 0 without doing anything when there is no connection.
        If Not IsConnected Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            With EpCom_OleDBCommand
                .CommandType = System.Data.CommandType.Text
                .Connection = EpCom_OleDBConnection
                ' The count is taken per VAT ID only, so a VAT set is treated as having at most
                ' one section link.
                .CommandText = "SELECT COUNT(*) FROM SectionsVATs " & _
                " WHERE VATId = " & VATsId.ToString
            End With
            ' No existing link means a new row is inserted with the given shop, section and VAT
            ' IDs.
            If EpCom_OleDBCommand.ExecuteScalar = 0 Then
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                With EpCom_OleDBCommand
                    .CommandType = System.Data.CommandType.Text
                    .Connection = EpCom_OleDBConnection
                    .CommandText = "INSERT INTO SectionsVATs (ShopID, SectionID, VATId ) " & _
                    "VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & VATsId.ToString & " )"
                    .ExecuteNonQuery()
                End With
            Else
                EpCom_OleDBCommand = New OleDb.OleDbCommand
                With EpCom_OleDBCommand
                    .CommandType = System.Data.CommandType.Text
                    .Connection = EpCom_OleDBConnection
                    ' An existing link is moved instead. For example, VAT 12 linked to section 3
                    ' and called with section 4 ends with SectionID 4, and the stored ShopID is
                    ' left unchanged.
                    .CommandText = "UPDATE SectionsVATs SET " & _
                    " SectionID =  " & SectionID.ToString & _
                    " WHERE VATId = " & VATsId.ToString
                    .ExecuteNonQuery()
                End With
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "LinkVATToSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            LinkVATToSection = -1
            Exit Function
        Finally
            ' 0 on success; -1 survives from the Catch.
            If LinkVATToSection <> -1 Then LinkVATToSection = 0
        End Try
    End Function

#End Region

End Class
