' Writes scale ingredients, heading and legend links, free-text links, barcodes, VAT rates and
' tare rates from in-memory objects into OLE DB tables, with one method for each kind of write.
' Every method has the same shape: it logs entry when AppLogEnabled is set, returns 0 at once when
' IsConnected is False, and builds a fresh OleDbCommand in the shared EpCom_OleDBCommand field on
' the shared EpCom_OleDBConnection. It then runs the command and returns 0 on success, or sets mOk
' to False, logs the exception and returns -1. The Link methods keep one join-table row per item,
' inserting it on the first call and moving it to the new section or scale on later calls.
' AddBarcodes inserts a row, reads back its ID and then passes that ID to LinkBarcodesToSection
' and LinkBarcodesToScale, which reuse the same command field.
Imports System.Data.OleDb
Imports Microsoft.Win32

Imports System.Text.Encoding

Partial Public Class cDatabase

    ''' <summary>
    ''' Writes the scale's ingredient list into the Ingredients table, whose rows are keyed by
    ''' ScaleId and IngredientNo. Rows are only updated, never inserted, so the slots must already
    ''' exist in the table. Scale.OK is cleared on entry and set only after the writes finish, so a
    ''' caller can check it after an exception.
    ''' </summary>
    Public Function UpdateIngredients(ByRef Scale As cScale) As Long

        ' Entry is logged before the connection check, so calls made while disconnected still
        ' appear in the app log.
        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateIngredients", "", "", "", Nothing)

        ' When disconnected, the function exits with the Long default of 0 and leaves Scale.OK at
        ' whatever value it had before.
        If IsConnected = False Then Exit Function

        Try

            Scale.OK = False

            ' Each call builds a new command object in the class-wide field, so text and
            ' parameters from an earlier write never carry over into this one.
            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' Rows are written only when the list holds exactly MAXIngredientsCount entries. With
            ' any other count, no row is touched and execution falls through to setting OK to
            ' True.
            If Scale.MAXIngredientsCount = Scale.Ingredients.List.Count Then
                ' All slots of this scale are blanked first, so a slot with no matching ingredient
                ' in the list ends up Null instead of keeping data from an earlier save.
                EpCom_OleDBCommand.CommandText = "UPDATE Ingredients SET  ArticleID = Null,  ArticlePLUNo = Null,  ArticleTextNo = Null,  IngredientName = Null,  Description01 = Null  WHERE ScaleId = " & Scale.Id.ToString
                EpCom_OleDBCommand.ExecuteNonQuery()

                For Each objIngredients In Scale.Ingredients.List

                    ' Entries with a PluId of 0 or less are skipped and keep the Nulls written
                    ' above. For example, entries with Index 1, 2 and 3 and PluIds 12, 0 and 7
                    ' leave IngredientNo 2 Null for this scale.
                    If objIngredients.PluId > 0 Then
                        ' The same command object is reused across loop iterations, so the
                        ' previous ingredient's parameters must be removed before new ones are
                        ' added.
                        EpCom_OleDBCommand.Parameters.Clear()
                        ' Numeric ids and the slot number go straight into the SQL text, while the
                        ' two text columns go through positional ? placeholders.
                        EpCom_OleDBCommand.CommandText = "UPDATE Ingredients SET " &
                    " ArticleID = " & objIngredients.PluId.ToString & ", " &
                    " ArticlePLUNo = " & objIngredients.PluNumber.ToString & ", " &
                    " ArticleTextNo = " & objIngredients.PluTextIndex.ToString & ", " &
                    " IngredientName = ?, " &
                    " Description01 = ? " &
                    " WHERE IngredientNo = " & objIngredients.Index.ToString & " AND ScaleId = " & Scale.Id.ToString
                        ' OLE DB binds ? placeholders by position, not by the @ names, so these
                        ' two calls must stay in the order IngredientName, then Description01. A
                        ' Nothing value is replaced with an empty string.
                        EpCom_OleDBCommand.Parameters.AddWithValue("@IngredientName", If(objIngredients.Name, ""))
                        EpCom_OleDBCommand.Parameters.AddWithValue("@Description01", If(objIngredients.Text, ""))
                        EpCom_OleDBCommand.ExecuteNonQuery()
                    End If
                Next
            Else

            End If

            ' This line is reached both after the writes and when the count check skipped them.
            Scale.OK = True

            ' Return Nothing in a function returning Long yields 0, which is the success value;
            ' the catch block returns -1.
            Return Nothing

        Catch ex As Exception
            ' mOk is a class-level flag cleared on any failure. Scale.OK stays False because the
            ' exception skips the line that sets it.
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateIngredients", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Puts a heading/legend item into a section. The lookup filters only on HeadingsLegendsId, so
    ''' an item has at most one row in SectionsHeadingsLegends, and calling again moves it instead
    ''' of adding a second link.
    ''' </summary>
    Public Function LinkHeadingsLegendsToSection(ShopId As Long, HeadingsLegendsId As Long, SectionID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkHeadingsLegendsToSection", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM SectionsHeadingsLegends " & " WHERE HeadingsLegendsId = " & HeadingsLegendsId.ToString

            ' ExecuteScalar returns an Object, and the comparison with 0 converts the COUNT result
            ' at run time. A count of 0 means no link row exists yet, so one is inserted with all
            ' three ids.
            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsHeadingsLegends (ShopID, SectionID, HeadingsLegendsId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & HeadingsLegendsId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                ' An existing row has only its SectionID changed; ShopID keeps the value from the
                ' first insert. For example, item 5 linked to section 2 and called with SectionID
                ' 9 ends with its single row pointing at section 9 and the old ShopID.
                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsHeadingsLegends SET " &
                    " SectionID =  " & SectionID.ToString &
                    " WHERE HeadingsLegendsId = " & HeadingsLegendsId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkHeadingsLegendsToSection", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Uses the same insert-or-move pattern as LinkHeadingsLegendsToSection, against
    ''' ScalesHeadingsLegends. Because the check is keyed only on HeadingsLegendsId, each item is
    ''' tied to at most one scale.
    ''' </summary>
    Public Function LinkHeadingsLegendsToScale(ShopId As Long, HeadingsLegendsId As Long, ScaleID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkHeadingsLegendsToScale", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesHeadingsLegends " & " WHERE HeadingsLegendsId = " & HeadingsLegendsId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesHeadingsLegends (ShopID, ScaleID, HeadingsLegendsId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & HeadingsLegendsId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                ' Only ScaleID is rewritten on this path. ShopID from the original insert is left
                ' as it was, so the ShopId argument matters only when a row is first created.
                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesHeadingsLegends SET " &
                    " ScaleID =  " & ScaleID.ToString &
                    " WHERE HeadingsLegendsId = " & HeadingsLegendsId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkHeadingsLegendsToScale", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Links a free text to a scale in ScalesFreeTexts using insert-or-move. The existence check
    ''' uses FreeTextsId alone, so a free text belongs to at most one scale.
    ''' </summary>
    Public Function LinkFreeTextsToScale(ShopId As Long, FreeTextsId As Long, ScaleID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkFreeTextsToScale", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesFreeTexts " & " WHERE FreeTextsId = " & FreeTextsId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesFreetexts (ShopID, ScaleID, FreetextsId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & FreeTextsId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                ' A repeat call with a different ScaleID moves the existing link rather than
                ' adding a row; the ShopId argument is not used on this path.
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesFreetexts SET " &
                    " ScaleID =  " & ScaleID.ToString &
                    " WHERE FreetextsId = " & FreeTextsId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkFreeTextsToScale", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Section version of LinkFreeTextsToScale: there is one SectionsFreetexts row per FreetextsId,
    ''' inserted on the first call and re-pointed to SectionID on later calls.
    ''' </summary>
    Public Function LinkFreetextsToSection(ShopId As Long, FreetextsId As Long, SectionID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkFreetextsToSection", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM SectionsFreetexts " & " WHERE FreetextsId = " & FreetextsId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsFreetexts (ShopID, SectionID, FreetextsId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & FreetextsId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsFreetexts SET " &
                    " SectionID =  " & SectionID.ToString &
                    " WHERE FreetextsId = " & FreetextsId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkFreetextsToSection", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates a Barcodes row from the ten barcode strings, stores its new ID back into
    ''' Barcodes.Id, and links the row to a section and/or a scale when those ids are set.
    ''' Barcodes.OK becomes True only after all of this completes without an exception.
    ''' </summary>
    Public Function AddBarcodes(Barcodes As cBarcodes) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "AddBarcodes", "", "", "", Nothing)

        ' When disconnected, Barcodes.Id is left unchanged and no link is made.
        If IsConnected = False Then Exit Function

        Try

            Barcodes.OK = False

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' ShopID is placed in the SQL text, and the ten ? placeholders are filled by position
            ' from the calls below, so their order must match the column list exactly.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Barcodes (ShopID, NetworkSale, NetworkSuper, NetworkMix, NetworkPack1, NetworkPack2, LocalSale, LocalSuper, LocalMix, LocalPack1, LocalPack2 ) VALUES (" & Barcodes.ShopID.ToString & ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
            ' Each Nothing barcode string is stored as an empty string rather than Null.
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkSale", If(Barcodes.NetworkSale, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkSuper", If(Barcodes.NetworkSuper, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkMix", If(Barcodes.NetworkMix, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkPack1", If(Barcodes.NetworkPack1, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkPack2", If(Barcodes.NetworkPack2, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalSale", If(Barcodes.LocalSale, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalSuper", If(Barcodes.LocalSuper, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalMix", If(Barcodes.LocalMix, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalPack1", If(Barcodes.LocalPack1, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalPack2", If(Barcodes.LocalPack2, ""))
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The new row's ID is taken as the largest ID in the table, which identifies this
            ' insert only if it produced the highest ID at that moment.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Barcodes "
            Barcodes.Id = EpCom_OleDBCommand.ExecuteScalar


            ' A SectionID or ScaleID of 0 means no link is made. The link methods replace
            ' EpCom_OleDBCommand, so they run only after this method's own commands are done.
            ' Their return values are not examined here; they log their own failures.
            If Not Barcodes.SectionID = 0 Then
                LinkBarcodesToSection(Barcodes.ShopID, Barcodes.Id, Barcodes.SectionID)
            End If

            ' One barcode set can be linked to both a section and a scale, because each link goes
            ' into its own join table.
            If Not Barcodes.ScaleID = 0 Then
                LinkBarcodesToScale(Barcodes.ShopID, Barcodes.Id, Barcodes.ScaleID)
            End If

            Barcodes.OK = True

            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "AddBarcodes", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Rewrites all ten barcode strings of the row whose ID is Barcodes.Id, leaving ShopID and the
    ''' section and scale links untouched. An Id that matches no row updates nothing, yet OK still
    ''' ends up True.
    ''' </summary>
    Public Function UpdateBarcodes(Barcodes As cBarcodes) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateBarcodes", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            Barcodes.OK = False

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "UPDATE Barcodes SET " &
                "NetworkSale = ?, NetworkSuper = ?, NetworkMix = ?, " &
                "NetworkPack1 = ?, NetworkPack2 = ?, " &
                "LocalSale = ?, LocalSuper = ?, LocalMix = ?, " &
                "LocalPack1 = ?, LocalPack2 = ? " &
                " WHERE ID = " & Barcodes.Id.ToString
            ' Placeholders bind by position, so this order must mirror the SET list above.
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkSale", If(Barcodes.NetworkSale, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkSuper", If(Barcodes.NetworkSuper, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkMix", If(Barcodes.NetworkMix, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkPack1", If(Barcodes.NetworkPack1, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@NetworkPack2", If(Barcodes.NetworkPack2, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalSale", If(Barcodes.LocalSale, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalSuper", If(Barcodes.LocalSuper, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalMix", If(Barcodes.LocalMix, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalPack1", If(Barcodes.LocalPack1, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@LocalPack2", If(Barcodes.LocalPack2, ""))

            EpCom_OleDBCommand.ExecuteNonQuery()


            Barcodes.OK = True

            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateBarcodes", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Keeps one SectionsBarcodes row per BarcodesId: the first call inserts it and later calls
    ''' move it to SectionID. AddBarcodes calls this after reading the new ID.
    ''' </summary>
    Public Function LinkBarcodesToSection(ShopId As Long, BarcodesId As Long, SectionID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkBarcodesToSection", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM SectionsBarcodes " & " WHERE BarcodesId = " & BarcodesId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO SectionsBarcodes (ShopID, SectionID, BarcodesId ) VALUES (" & ShopId.ToString & ", " & SectionID.ToString & ", " & BarcodesId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE SectionsBarcodes SET " &
                    " SectionID =  " & SectionID.ToString &
                    " WHERE BarcodesId = " & BarcodesId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkBarcodesToSection", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Scale version using ScalesBarcodes, with the same one-row-per-BarcodesId rule. The ShopId
    ''' argument matters only on insert.
    ''' </summary>
    Public Function LinkBarcodesToScale(ShopId As Long, BarcodesId As Long, ScaleID As Long) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "LinkBarcodesToScale", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM ScalesBarcodes " & " WHERE BarcodesId = " & BarcodesId.ToString

            If EpCom_OleDBCommand.ExecuteScalar = 0 Then

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "INSERT INTO ScalesBarcodes (ShopID, ScaleID, BarcodesId ) VALUES (" & ShopId.ToString & ", " & ScaleID.ToString & ", " & BarcodesId.ToString & " )"
                EpCom_OleDBCommand.ExecuteNonQuery()
            Else

                EpCom_OleDBCommand = New OleDbCommand()
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBCommand.CommandText = "UPDATE ScalesBarcodes SET " &
                    " ScaleID =  " & ScaleID.ToString &
                    " WHERE BarcodesId = " & BarcodesId.ToString

                EpCom_OleDBCommand.ExecuteNonQuery()
            End If


            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "LinkBarcodesToScale", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Writes five rates into VAT01 to VAT05 of the VATs row whose ID is VATs.Id. Rate is read with
    ''' indexes 1 to 5, so index 1 maps to VAT01. The values go into the SQL text in their string
    ''' form, so that form must be a number the database accepts.
    ''' </summary>
    Public Function UpdateVATs(VATs As cVAT) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateVATs", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            ' OK is cleared before the write so that a failure leaves it False.
            VATs.OK = False

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "UPDATE VATs SET " &
                "VAT01 = " & VATs.Rate(1).ToString & ", VAT02 = " & VATs.Rate(2) & ", VAT03 = " & VATs.Rate(3) & ", " &
                "VAT04 = " & VATs.Rate(4) & ", VAT05 = " & VATs.Rate(5) & "  WHERE ID = " & VATs.Id.ToString

            EpCom_OleDBCommand.ExecuteNonQuery()

            VATs.OK = True

            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cData.vb", "UpdateVATs", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Uses the same scheme as UpdateVATs for ten tare values: Rate(1) to Rate(10) fill Tare01 to
    ''' Tare10 of the row whose ID is Tares.Id, with each value written straight into the SQL text.
    ''' </summary>
    Public Function UpdateTares(Tares As cTare) As Long

        If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "UpdateTares", "", "", "", Nothing)

        If IsConnected = False Then Exit Function

        Try

            Tares.OK = False

            EpCom_OleDBCommand = New OleDbCommand()
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "UPDATE Tares SET " &
                "Tare01 = " & Tares.Rate(1).ToString & ", Tare02 = " & Tares.Rate(2) & ", Tare03 = " & Tares.Rate(3) & ", " &
                "Tare04 = " & Tares.Rate(4) & ", Tare05 = " & Tares.Rate(5) & ", " &
                "Tare06 = " & Tares.Rate(6).ToString & ", Tare07 = " & Tares.Rate(7) & ", Tare08 = " & Tares.Rate(8) & ", " &
                "Tare09 = " & Tares.Rate(9) & ", Tare10 = " & Tares.Rate(10) & "  WHERE ID = " & Tares.Id.ToString

            ' A Tares.Id that matches no row changes nothing, and Tares.OK is still set to True on
            ' the next line.
            EpCom_OleDBCommand.ExecuteNonQuery()

            Tares.OK = True

            Return Nothing

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cDatabase.vb", "UpdateTares", My.Computer.Name, AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

End Class
