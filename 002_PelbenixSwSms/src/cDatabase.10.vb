' Database routines that read the Version row, encrypt and decrypt setting strings with a key
' built from a user name, find the earliest Scales entry date, and add or delete sections and add
' shops. Every routine works through the class-level command, adapter, dataset and connection
' fields, so each one builds a fresh command and attaches the shared connection before running
' SQL. The routines that run SQL first check IsConnected and leave with their default result when
' it is not True. On an exception they set mOk to False, and all but GetMinWeighingDate write an
' error log entry. AddSection writes the section row and then its configuration rows and a default
' label. DeleteSection removes scales, link rows and configuration rows before the section row
' itself.
Imports System.Data.OleDb
Imports Pelbenix.Licensing
Imports Pelbenix.Licensing.Encryption

Partial Public Class cDatabase


    ''' <summary>
    ''' Fills the ByRef outputs from the first row of the Version table and returns 0. It returns -1
    ''' when the table has no rows or any step throws. When not connected it returns 0 and leaves
    ''' the outputs unchanged, so callers cannot tell that case from success by the return value
    ''' alone.
    ''' </summary>
    Public Function GetVersion(ByRef AppName As String, ByRef DbVersion As String, ByRef AppVersion As String, ByRef DataSetID As String) As Long
        GetVersion = 0
        If AppLogEnabled Then iLog.SaveAppLog("Access.vb", "GetVersion")
        If Not IsConnected = True Then Exit Function
        Try
            ' A new DataSet on each call means Tables(0) is always the "Version" table just
            ' filled, with no rows left over from earlier queries.
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Version"
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Version")
            ' Only the first row is read; any further rows are ignored.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim Record As DataRow = EpCom_DataSet.Tables(0).Rows(0)
                AppVersion = Trim(Record("AppVersion"))
                DbVersion = Trim(Record("DBVersion"))
                ' DataSetID may be null in the table, and a null becomes an empty string instead
                ' of reaching Trim.
                If IsDBNull(Record("DataSetID")) Then DataSetID = "" Else _
                DataSetID = Trim(Record("DataSetID"))
            Else
                Return -1 ' no record exists
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Access.vb", "GetVersion", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            Return -1 ' error

        Finally

        End Try
    End Function
    ''' <summary>
    ''' Encrypts with Rijndael, using key material made by wrapping the user name as "+name-". The
    ''' result comes back as hex text. DecryptSettings can read it back only when given the same
    ''' user name. On an exception it logs and returns Nothing, because no Return runs.
    ''' </summary>
    Public Function EncryptSettings(ByVal SettingString As String, ByVal UserName As String) As String
        Try
            Dim Symmetric As New Symmetric(Encryption.Symmetric.Provider.Rijndael, True)
            Dim Key As New Encryption.Data("+" + UserName + "-")
            Dim encryptedData As Encryption.Data = Symmetric.Encrypt(New Encryption.Data(SettingString), Key)

            Return encryptedData.ToHex

        Catch ex As Exception
            mOk = False
            Dim aewex As Exception = ex
            iLog.SaveErrLog("cDatabase.vb", "EncryptSettings", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            aewex = Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Reverse of EncryptSettings. It loads the hex text back into a data object, builds the key
    ''' from the user name in the same "+name-" form, and returns the decrypted text. Any exception,
    ''' for example from text that is not valid hex, is logged and gives Nothing.
    ''' </summary>
    Public Function DecryptSettings(ByVal SettingString As String, ByVal UserName As String) As String
        Try
            Dim Symmetric As New Symmetric(Encryption.Symmetric.Provider.Rijndael, True)
            Dim Key As New Encryption.Data("+" + UserName + "-")
            Dim DataEn As New Encryption.Data
            Dim DataDecr As Encryption.Data
            ' Assigning Hex turns the stored hex string back into the cipher bytes that Decrypt
            ' expects.
            DataEn.Hex = SettingString
            DataDecr = Symmetric.Decrypt(DataEn, Key)

            Return DataDecr.ToString

        Catch ex As Exception
            mOk = False
            Dim aewex As Exception = ex
            iLog.SaveErrLog("cDatabase.vb", "DecryptSettings", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            aewex = Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object: the smallest Scales.EntryDate when the
    ''' table has rows, otherwise Nothing. Rows are counted first so that an empty table returns
    ''' Nothing rather than the DBNull that MIN gives over no rows. Exceptions set mOk to False and
    ''' return Nothing without writing a log entry.
    ''' </summary>
    Public Function GetMinWeighingDate()
        If AppLogEnabled Then iLog.SaveAppLog("Access.vb", "GetMinWeighingDate")
        If Not IsConnected = True Then Exit Function
        Try
            Dim res As Long = 0
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandText = "SELECT Count(EntryDate) FROM Scales"
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The count is converted implicitly to Long; for example, 0 rows sends control to the
            ' Return Nothing branch.
            res = EpCom_OleDBCommand.ExecuteScalar
            If res > 0 Then
                ' The same command object is reused with new text; setting the type and connection
                ' again does not change them.
                EpCom_OleDBCommand.CommandText = "SELECT MIN(EntryDate) FROM Scales"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                Return EpCom_OleDBCommand.ExecuteScalar
            Else
                Return Nothing
            End If
        Catch ex As System.Exception
            mOk = False
            Dim aewex As Exception = ex
            aewex = Nothing
            Return Nothing
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Inserts the section and writes the results back into the caller's object: Number may be
    ''' replaced, and Id, DefaultLabelID and OK are set. The function never assigns a success value,
    ''' so it returns 0 on success and -1 on an exception. OK is set True only after every step has
    ''' succeeded.
    ''' </summary>
    Public Function AddSection(ByVal Section As cSection) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "AddSection")
        If Not IsConnected = True Then Exit Function
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Sections " & _
                                             " WHERE SectionNumber = " & Section.Number.ToString & " AND ShopID = " & Section.ShopId.ToString()
            ' If the number is already used in the same shop, for example section 3 in shop 5, it
            ' is replaced with the value from GetNextFreeSectionNumber for that shop before the
            ' insert.
            If EpCom_OleDBCommand.ExecuteScalar() > 0 Then
                Section.Number = GetNextFreeSectionNumber(Section.ShopId)
            End If
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Shop ID and section number go into the SQL as literal numbers. Name, address and
            ' port are bound to the ? markers by position, so the AddWithValue calls must stay in
            ' column order. Null fields are stored as empty strings.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Sections (ShopID, SectionNumber, Name, Adress, Port ) VALUES (" & _
                                         Section.ShopId & ", " & Section.Number & ", ?, ?, ? )"
            EpCom_OleDBCommand.Parameters.AddWithValue("@Name", If(Section.Name, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@Adress", If(Section.IP, ""))
            EpCom_OleDBCommand.Parameters.AddWithValue("@Port", If(Section.Port, ""))
            EpCom_OleDBCommand.ExecuteNonQuery()
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The new section ID is taken as the highest ID in the whole table. This gives the new
            ' row's ID only if no other insert into Sections happens between the two statements.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Sections "
            Section.Id = EpCom_OleDBCommand.ExecuteScalar

            'Insert Section Configuration
            Section.Barcodes.ShopID = Section.ShopId
            ' Each configuration block is stamped with the shop, the new section ID and ScaleID 0
            ' before its Add method runs. This is why these steps must come after the ID lookup
            ' above.
            Section.Barcodes.SectionID = Section.Id
            Section.Barcodes.ScaleID = 0
            AddBarcodes(Section.Barcodes)

            Section.VATs.ShopID = Section.ShopId
            Section.VATs.SectionID = Section.Id
            Section.VATs.ScaleID = 0
            AddVATs(Section.VATs)

            Section.HeadingsLegends.ShopID = Section.ShopId
            Section.HeadingsLegends.SectionID = Section.Id
            Section.HeadingsLegends.ScaleID = 0
            AddHeadingsLegends(Section.HeadingsLegends)

            Section.FreeTexts.ShopID = Section.ShopId
            Section.FreeTexts.SectionID = Section.Id
            Section.FreeTexts.ScaleID = 0
            AddFreeTexts(Section.FreeTexts)

            Section.Offers.ShopID = Section.ShopId
            Section.Offers.SectionID = Section.Id
            Section.Offers.ScaleID = 0
            AddOffers(Section.Offers)


            ' Reuses the command left over from the MAX(ID) query, so its connection is already
            ' set. It adds label number 0 named DEFAULT to the new section.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Labels (SectionID, LabelNumber, Name) VALUES " & _
                                     "(" & Section.Id.ToString & ", 0, 'DEFAULT')"
            EpCom_OleDBCommand.ExecuteNonQuery()
            ' The label ID is read as the highest label ID for this section. Right after creation,
            ' that is the DEFAULT label just inserted.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Labels" & _
                                             " WHERE SectionID = " & Section.Id.ToString
            Section.DefaultLabelID = EpCom_OleDBCommand.ExecuteScalar

            Section.OK = True 'returns OK
        Catch ex As System.Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Dim aewex As Exception = ex
            aewex = Nothing
            Return -1 ' error
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Removes a section and everything hung off it, in order. First the scales go through
    ''' DeleteScale, then the PLU links. Next, for barcodes, headings/legends, VATs and offers, it
    ''' reads the linked ID, deletes the link rows and deletes that configuration row. Then labels
    ''' and free-text links go, and the section row is deleted last. Each step is a separate
    ''' statement. An exception logs, returns -1 and leaves the earlier deletions already carried
    ''' out. It returns 0 on success or when not connected.
    ''' </summary>
    Public Function DeleteSection(ByVal Section As cSection) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "DeleteSection")
        If Not IsConnected = True Then Exit Function
        Try
            Section.OK = 0
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT ID FROM Scales " & _
                                                " WHERE SectionID = " & Section.Id.ToString
            EpCom_DataSet = New DataSet
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            ' Only the scale IDs are loaded; each is then deleted one by one through DeleteScale.
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesIDs")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                For Each SR As DataRow In EpCom_DataSet.Tables(0).Rows
                    Dim Scale As New cScale
                    Scale.Id = CLng(SR.Item("ID"))
                    ' Each cScale gets only its ID and the section ID before it is passed to
                    ' DeleteScale.
                    Scale.Section.Id = Section.Id
                    DeleteScale(Scale)
                Next
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsPLU " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(BarcodesId) FROM SectionsBarcodes " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            ' BarcodesId is reused to hold each linked configuration ID in turn: barcodes,
            ' headings/legends, VATs, then offers.
            Dim BarcodesId As Long
            Try
                ' With no matching link row, MAX returns DBNull and the conversion to Long throws.
                ' The inner Catch then sets 0, so the DELETE by ID that follows runs with ID = 0
                ' instead of stopping the whole method.
                BarcodesId = EpCom_OleDBCommand.ExecuteScalar()
            Catch ex As System.Exception
                BarcodesId = 0
            End Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The linked ID has to be read before its link rows are deleted, because that ID is
            ' found only through this table.
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsBarcodes " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM Barcodes " & _
                                             " WHERE ID = " & BarcodesId.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(HeadingsLegendsId) FROM SectionsHeadingsLegends " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            Try
                ' From here the variable holds the headings/legends ID, with the same fallback to
                ' 0 when nothing is found.
                BarcodesId = EpCom_OleDBCommand.ExecuteScalar()
            Catch ex As System.Exception
                BarcodesId = 0
            End Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsHeadingsLegends " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM HeadingsLegends " & _
                                             " WHERE ID = " & BarcodesId.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(VATId) FROM SectionsVATs " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            Try
                ' Now holds the VAT ID read from SectionsVATs.
                BarcodesId = EpCom_OleDBCommand.ExecuteScalar()
            Catch ex As System.Exception
                BarcodesId = 0
            End Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsVATs " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM VATs " & _
                                             " WHERE ID = " & BarcodesId.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT MAX(OffersId) FROM SectionsOffers " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            Try
                ' Now holds the offers ID read from SectionsOffers.
                BarcodesId = EpCom_OleDBCommand.ExecuteScalar()
            Catch ex As System.Exception
                BarcodesId = 0
            End Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsOffers " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM Offers " & _
                                             " WHERE ID = " & BarcodesId.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' Deletes every label of the section, including the DEFAULT label that AddSection
            ' creates.
            EpCom_OleDBCommand.CommandText = "DELETE FROM Labels " & _
                                                " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "DELETE FROM SectionsFreetexts " & _
                                             " WHERE SectionID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' The section row goes last, after every row that refers to it by SectionID has been
            ' removed.
            EpCom_OleDBCommand.CommandText = "DELETE FROM Sections " & _
                                             " WHERE ID = " & Section.Id.ToString
            EpCom_OleDBCommand.ExecuteNonQuery()

            Section.OK = True 'returns OK
        Catch ex As System.Exception
            mOk = False
            iLog.SaveErrLog("cData.vb", "DeleteSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Dim aewex As Exception = ex
            aewex = Nothing
            Return -1 ' error
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Inserts a shop and writes the new ID back to Shop.Id. OK is cleared at the start and set
    ''' True only after the insert and the ID lookup succeed. It returns 0 on success, -1 on an
    ''' exception, and 0 with the object unchanged when not connected.
    ''' </summary>
    Public Function AddShop(ByVal Shop As cShop) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "AddShop")
        If Not IsConnected = True Then Exit Function
        Try
            Shop.OK = False
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "SELECT COUNT(*) FROM Shops " & _
                                             " WHERE Name = ? "
            EpCom_OleDBCommand.Parameters.AddWithValue("@Name", Trim(If(Shop.Name, "")))
            ' A duplicate name gets " [New]" appended once without a second check, so "Main"
            ' becomes "Main [New]". The check and the insert both use the trimmed name.
            If EpCom_OleDBCommand.ExecuteScalar() > 0 Then
                Shop.Name = Shop.Name + " [New]"
            End If

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBCommand.CommandText = "INSERT INTO Shops (Name ) VALUES (? )"
            EpCom_OleDBCommand.Parameters.AddWithValue("@Name", Trim(Shop.Name))
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            ' As in AddSection, the new ID is taken as the highest ID in the table, so a
            ' concurrent insert into Shops could be picked up instead.
            EpCom_OleDBCommand.CommandText = "SELECT MAX(ID) FROM Shops "
            Shop.Id = EpCom_OleDBCommand.ExecuteScalar

            Shop.OK = True 'returns OK
        Catch ex As System.Exception
            Dim aewex As Exception = ex
            Shop.OK = False
            mOk = False
            iLog.SaveErrLog("cData.vb", "AddShop", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            aewex = Nothing
            Return -1 ' error
        Finally
        End Try

    End Function
End Class
