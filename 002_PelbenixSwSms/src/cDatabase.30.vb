' Reads scale-related data from an OleDb database into the application's objects. It loads a
' scale's ingredients into a fixed-size slot list, fills a caller's DataSet with customer or
' traceability rows, fetches a single family or shop name, and builds the whole shop, section,
' scale and family tree. Each query method logs the call when AppLogEnabled and returns early when
' IsConnected is False. It then builds a new EpCom_OleDBCommand, binds it to EpCom_OleDBConnection
' and sets it as the SelectCommand of the shared EpCom_OleDBDAdapter before calling Fill. Because
' that command and adapter are class-level and reused, queries run strictly one after another.
' Errors are logged through iLog.SaveErrLog and set mOk to False.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class cDatabase


#Region "Class level variables"
#End Region


#Region "Ingredients"

    ''' <summary>
    ''' Fills Scale.Ingredients.List with one slot per possible ingredient and puts each database
    ''' row into the slot given by its IngredientNo. Scale.OK reports the outcome. On success the
    ''' function itself returns 0, because its return value is never assigned; after an exception it
    ''' returns -1.
    ''' </summary>
    Public Function GetScalesIngredients(ByRef Scale As Sms.cScale) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetScalesIngredients")
        ' In a function returning Long, Return Nothing yields 0, which is the same value a
        ' successful call returns. The other methods in this class use the same early exit.
        If IsConnected = False Then Return Nothing
        Try
            ' OK is cleared first, so any early failure inside the Try leaves the scale marked not
            ' OK.
            Scale.OK = False
            ' When the scale allows no ingredients, nothing is queried or cleared, and the
            ' existing list is left as it was while OK still becomes True.
            If Scale.MAXIngredientsCount > 0 Then
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandText = "SELECT ING.ID,  ING.ScaleID,  ING.ArticleID,  ING.IngredientNo,  ING.ArticlePLUNo,  ING.ArticleTextNo,  ING.IngredientName,  ING.Description01 FROM Ingredients ING " &
                                                 " WHERE ING.ScaleId = " & Scale.Id.ToString &
                                                 " ORDER BY ING.IngredientNo"

                Dim DS As New DataSet
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(DS, "Ingredients")
                ' The list is cleared even when the query returns no rows. In that case it stays
                ' empty and is not filled with placeholders.
                Scale.Ingredients.List.Clear()
                If DS.Tables(0).Rows.Count > 0 Then
                    ' Placeholder slots use zero-based indexes. For example, MAXIngredientsCount =
                    ' 3 gives slots with Index 0, 1 and 2.
                    For i As Integer = 1 To Scale.MAXIngredientsCount
                        Dim r As New Ingredient
                        r.Index = i - 1
                        Scale.Ingredients.List.Add(r)
                    Next
                    If Scale.Ingredients.List.Count > 0 Then
                        For Each row As DataRow In DS.Tables(0).Rows
                            Dim R As New Ingredient
                            With R
                                .Id = row.Item("ID")
                                If IsDBNull(row.Item("ArticleID")) = False Then .PluId = row.Item("ArticleID")
                                If IsDBNull(row.Item("ArticlePLUNo")) = False Then .PluNumber = row.Item("ArticlePLUNo")
                                ' IngredientNo is used directly as the zero-based slot position.
                                ' If it is null, Index keeps the value given by the Ingredient
                                ' constructor.
                                If IsDBNull(row.Item("IngredientNo")) = False Then .Index = row.Item("IngredientNo")
                                If IsDBNull(row.Item("ArticleTextNo")) = False Then .PluTextIndex = row.Item("ArticleTextNo")
                                If IsDBNull(row.Item("IngredientName")) = False Then .Name = row.Item("IngredientName")
                                If IsDBNull(row.Item("Description01")) = False Then .Text = row.Item("Description01")
                            End With
                            ' Replaces the placeholder with a copy, so unused slots stay as empty
                            ' placeholders. With a maximum of 3 and rows for IngredientNo 0 and 2,
                            ' the list becomes row 0, empty placeholder 1, row 2.
                            If IsNothing(Scale.Ingredients.List.Item(R.Index)) = False Then Scale.Ingredients.List.Item(R.Index) = R.Copy
                        Next
                    End If
                End If
            End If
            ' Reached both when rows were loaded and when the table had no rows for this scale.
            Scale.OK = True

        Catch ex As Exception
            Scale.OK = False
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetScalesIngredients", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            ' After an error the list may be partly rebuilt, since it was cleared before the rows
            ' were copied in.
            Return -1
        Finally
        End Try
    End Function



    ''' <summary>
    ''' Adds a "Customers" table to the caller's DataSet. The DataSet is a reference type, so ByVal
    ''' still fills the caller's object. Only customers of the given shop that are linked to the
    ''' scale through ScalesCustomers are returned, ordered by ClientNumber. Returns 0 on success
    ''' and -1 on error.
    ''' </summary>
    Public Function GetScalesCustomersToSend(ByVal DS As DataSet, ByVal ShopID As Long, ByVal ScaleID As Long, ByVal PLUsToSend As cApplication.PluToSend) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetScalesCustomersToSend")
        If IsConnected = False Then Return Nothing
        Try
            EpCom_OleDBCommand = New OleDbCommand
            ' All sends every linked customer. Selected and Modified add a filter on the matching
            ' True flag column. Only these three values produce a query text.
            Select Case PLUsToSend
                Case cApplication.PluToSend.All
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE ShopID = " & ShopID.ToString & " AND ID IN (SELECT CustomersId FROM  ScalesCustomers WHERE ScaleID = " & ScaleID & " ) ORDER BY ClientNumber"
                Case cApplication.PluToSend.Selected
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE ShopID = " & ShopID.ToString & " AND ID IN (SELECT CustomersId FROM  ScalesCustomers WHERE ScaleID = " & ScaleID & " ) AND Selected = True  ORDER BY ClientNumber"
                Case cApplication.PluToSend.Modified
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE ShopID = " & ShopID.ToString & " AND ID IN (SELECT CustomersId FROM  ScalesCustomers WHERE ScaleID = " & ScaleID & " ) AND Modified = True  ORDER BY ClientNumber"

            End Select
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            ' If the DataSet already holds a "Customers" table, Fill merges the rows into it.
            EpCom_OleDBDAdapter.Fill(DS, "Customers")
            GetScalesCustomersToSend = 0
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetScalesCustomersToSend", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Adds a "Traceability" table to the caller's DataSet with the rows linked to the scale
    ''' through ScalesTraceability. On success the return value is never assigned, so it is 0; on
    ''' error it is -1.
    ''' </summary>
    Public Function GetScalesTraceabilityToSend(ByVal DS As DataSet, ByVal ShopID As Long, ByVal ScaleID As Long, ByVal PLUsToSend As cApplication.PluToSend) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetScalesTraceabilityToSend")
        If IsConnected = False Then Return Nothing
        Try

            EpCom_OleDBCommand = New OleDbCommand
            ' Only All and Selected build a query here. Selected adds the Selected = True filter.
            Select Case PLUsToSend
                Case cApplication.PluToSend.All
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability WHERE ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString & ")"
                Case cApplication.PluToSend.Selected
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Traceability WHERE ID IN (SELECT TraceabilityId FROM ScalesTraceability WHERE ScaleID = " & ScaleID.ToString & ") AND Selected = True "
            End Select
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(DS, "Traceability")
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetScalesTraceabilityToSend", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try
    End Function


#End Region

#Region "Scales Structure"
    ''' <summary>
    ''' Loads the Name and FamilyNumber of the family whose ID is Family.Id into the same object. If
    ''' no row matches, the object is left unchanged and 0 is still returned.
    ''' </summary>
    Public Function GetFamily(ByVal Family As cFamily) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetFamily")
        If IsConnected = False Then Return Nothing
        Try

            EpCom_OleDBCommand = New OleDbCommand
            ' The result goes into the class-level EpCom_DataSet, which replaces whatever that
            ' field held before.
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Families WHERE ID = " & Family.Id
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Sections")
            ' Only the first matching row is used. Name is trimmed but FamilyNumber is taken as
            ' stored.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = EpCom_DataSet.Tables(0).Rows(0)
                Family.Name = Trim(row.Item("Name"))
                Family.Number = row.Item("FamilyNumber")
            End If
            GetFamily = 0

        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Looks up the ID of the family with the given number on the given scale. It returns the first
    ''' matching ID, or 0 when none matches. After an exception it logs the error and falls through
    ''' to 0, the same value as no match.
    ''' </summary>
    Public Function GetFamilyIdFromNumber(ByVal ScaleId As Integer, ByVal FamilyNumber As Integer) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetFamily")
        If IsConnected = False Then Return Nothing
        Try

            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            EpCom_OleDBCommand.CommandText = "SELECT ID FROM Families " &
                                             " WHERE FamilyNumber = " & FamilyNumber.ToString &
                                             " AND ScaleID = " & ScaleId.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Families")
            ' For example, FamilyNumber 5 on ScaleId 2 returns that family's ID if a row exists,
            ' otherwise 0.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = EpCom_DataSet.Tables(0).Rows(0)
                Return row.Item("ID")
            Else
                Return 0
            End If

        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetFamilyIdFromNumber", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Copies the trimmed Name of the Shops row whose ID is Department.Id into the given cShop. The
    ''' return value is never assigned on success, so it is 0; on error it is -1.
    ''' </summary>
    Public Function GetDepartment(ByVal Department As cShop) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetDepartment")
        If IsConnected = False Then Return Nothing
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Shops WHERE ID = " & Department.Id
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Departments")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = EpCom_DataSet.Tables(0).Rows(0)
                Department.Name = Trim(row.Item("Name"))
            End If
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetDepartment", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Appends the full hierarchy to Shops without clearing it first. Shops are ordered by Name,
    ''' each shop gets its sections by SectionNumber, each section its scales by ScaleNumber, and
    ''' each kept scale its families by FamilyNumber. Every level is filled in its own DataSet, so
    ''' an inner Fill never disturbs the rows an outer loop is walking.
    ''' </summary>
    Public Function GetShopStructure(ByVal Shops As cShops) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "GetDepartment")
        If IsConnected = False Then Return Nothing
        Try
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Shops ORDER BY Name"
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Shops")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                ' One query runs per shop, per section and per kept scale, on top of the first
                ' query. For example, 2 shops with 3 sections and 5 scales, one of them skipped,
                ' make 1 + 2 + 3 + 4 = 10 queries.
                For Each row_shop As DataRow In EpCom_DataSet.Tables(0).Rows
                    Dim R_Shop As New cShop()
                    R_Shop.Name = Trim(row_shop.Item("Name"))
                    R_Shop.Id = Trim(row_shop.Item("id"))
                    ' The shop is added before its sections are read. After an error the caller's
                    ' Shops therefore holds a partly built tree, and the function returns -1.
                    Shops.Add(R_Shop)
                    ' The command is rebuilt before every inner query because the shared adapter's
                    ' SelectCommand is pointed at each new one in turn.
                    EpCom_OleDBCommand = New OleDbCommand
                    Dim DS_Sections As New DataSet
                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Sections WHERE ShopID = " & R_Shop.Id.ToString & " ORDER BY SectionNumber"
                    EpCom_OleDBCommand.CommandType = CommandType.Text
                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                    EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                    EpCom_OleDBDAdapter.Fill(DS_Sections, "Sections")
                    If DS_Sections.Tables(0).Rows.Count > 0 Then
                        For Each row_section As DataRow In DS_Sections.Tables(0).Rows
                            Dim R_Section As New cSection()
                            ' Name, SectionNumber, Adress, Port, ID and ShopId are read without a
                            ' null check. A null value in any of them ends the whole load in the
                            ' Catch block.
                            R_Section.Name = Trim(row_section.Item("Name"))
                            R_Section.Number = row_section.Item("SectionNumber")
                            R_Section.IP = Trim(row_section.Item("Adress"))
                            R_Section.Port = row_section.Item("Port")
                            R_Section.Id = row_section.Item("ID")
                            R_Section.ShopId = row_section.Item("ShopId")
                            R_Shop.Sections.Add(R_Section)
                            EpCom_OleDBCommand = New OleDbCommand
                            Dim DS_Scales As New DataSet
                            EpCom_OleDBCommand.CommandText = "SELECT * FROM Scales WHERE SectionID = " & R_Section.Id.ToString & " ORDER BY ScaleNumber"
                            EpCom_OleDBCommand.CommandType = CommandType.Text
                            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                            EpCom_OleDBDAdapter.Fill(DS_Scales, "Scales")
                            If DS_Scales.Tables(0).Rows.Count > 0 Then
                                For Each row_scale As DataRow In DS_Scales.Tables(0).Rows
                                    Dim R_Scale As New cScale
                                    ' Only the four known scale types are kept, and each depends
                                    ' on its enabling flag. CT12 is gated by EoEuroscale, the same
                                    ' flag as EuroScale. A skipped scale is not added and its
                                    ' families are not read. The section's common scale, of no
                                    ' type, is kept too.
                                    R_Scale.Type = row_scale.Item("ScaleType")
                                    If R_Scale.Type = cScale.ScaleType.EuroScale Then
                                        If EpCom.EoEuroscale = False Then Continue For
                                    ElseIf R_Scale.Type = cScale.ScaleType.Pelravio Then
                                        If EpCom.EoPelravio = False Then Continue For
                                    ElseIf R_Scale.Type = cScale.ScaleType.DallazaArgeo Then
                                        If EpCom.EoDallazaArgeo = False Then Continue For
                                    ElseIf R_Scale.Type = cScale.ScaleType.CT12 Then
                                        If EpCom.EoEuroscale = False Then Continue For
                                    ElseIf Not CBool(row_scale.Item("CommonScale")) Then
                                        Continue For
                                    End If
                                    ' Unlike the section fields, the optional scale fields are
                                    ' copied only when not null, so they otherwise keep the
                                    ' defaults of cScale.
                                    If IsDBNull(row_scale.Item("DefaultScale")) = False Then R_Scale.DefaultScale = row_scale.Item("DefaultScale")
                                    R_Scale.Name = Trim(row_scale.Item("Name"))
                                    R_Scale.Number = row_scale.Item("ScaleNumber")
                                    If IsDBNull(row_scale.Item("Adress")) = False Then R_Scale.IpAdress = Trim(row_scale.Item("Adress"))
                                    If IsDBNull(row_scale.Item("Port")) = False Then R_Scale.Port = Trim(row_scale.Item("Port"))
                                    If IsDBNull(row_scale.Item("RsPortName")) = False Then R_Scale.RS232PortName = Trim(row_scale.Item("RsPortName"))
                                    If IsDBNull(row_scale.Item("RsPortBaudRate")) = False Then R_Scale.RS232BaudRate = row_scale.Item("RsPortBaudRate")
                                    If IsDBNull(row_scale.Item("RsPortParity")) = False Then R_Scale.RS232Parity = row_scale.Item("RsPortParity")
                                    If IsDBNull(row_scale.Item("RsPortDataBits")) = False Then R_Scale.RS232DataBits = row_scale.Item("RsPortDataBits")
                                    If IsDBNull(row_scale.Item("RsPortStopBits")) = False Then R_Scale.RS232StopBits = row_scale.Item("RsPortStopBits")
                                    ' Section.Id is set on the scale's own Section object, not on
                                    ' the R_Section built above; only that Id links the two.
                                    R_Scale.Section.Id = row_scale.Item("SectionID")
                                    R_Scale.Id = row_scale.Item("ID")
                                    R_Scale.ShopID = row_scale.Item("ShopID")
                                    ' Copies the shop name onto each scale so it can be shown
                                    ' without walking back up the tree.
                                    R_Scale.ShopName = R_Shop.Name
                                    ' Reached only by scales that passed the type filter, so
                                    ' skipped scales appear nowhere in the tree.
                                    R_Section.Scales.Add(R_Scale)
                                    EpCom_OleDBCommand = New OleDbCommand
                                    Dim DS_Families As New DataSet
                                    EpCom_OleDBCommand.CommandText = "SELECT * FROM Families WHERE ScaleID = " & R_Scale.Id.ToString & " ORDER BY FamilyNumber"
                                    EpCom_OleDBCommand.CommandType = CommandType.Text
                                    EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                                    EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                                    EpCom_OleDBDAdapter.Fill(DS_Families, "Families")
                                    If DS_Families.Tables(0).Rows.Count > 0 Then
                                        For Each row_Family As DataRow In DS_Families.Tables(0).Rows
                                            Dim R_Family As New cFamily
                                            R_Family.Name = Trim(row_Family.Item("Name"))
                                            R_Family.Number = row_Family.Item("FamilyNumber")
                                            R_Family.Id = row_Family.Item("ID")
                                            ' Families carry the shop's Id and Name from the outer
                                            ' loop, not values read from the Families row.
                                            R_Family.ShopID = R_Shop.Id
                                            R_Family.ShopName = R_Shop.Name
                                            R_Scale.Families.Add(R_Family)
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If
            ' Reached only after every level has been read without error, including when no shops
            ' exist.
            GetShopStructure = 0
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "GetDepartment", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Copies one customer to another scale, section and shop. It builds a Customer with the source
    ''' ids, passes it to GetCustomers, swaps in the destination ids and passes it to AddCustomer.
    ''' mOk is False during the copy and True only when both calls complete.
    ''' </summary>
    Public Function CopyCustomer(ByVal ScrCustomerID As Long, ByVal ScrScaleID As Long, ByVal DestScaleID As Long, ByVal ScrSectionID As Long, ByVal DestSectionID As Long, ByVal ScrShopID As Long, ByVal DestShopID As Long) As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "CopyCustomer")
        If IsConnected = False Then Return Nothing
        Try
            mOk = False
            Dim C As New Customer
            C.Id = ScrCustomerID
            C.ScaleID = ScrScaleID
            C.SectionID = ScrSectionID
            C.ShopID = ScrShopID
            ' The three source location ids are set together with Id before the call, so
            ' GetCustomers works on the same object that is then re-addressed.
            GetCustomers(C)
            C.ScaleID = DestScaleID
            C.SectionID = DestSectionID
            C.ShopID = DestShopID
            ' Neither GetCustomers nor AddCustomer has its return value checked. The result is 0
            ' unless one of them throws, in which case the error is logged and -1 is returned.
            AddCustomer(C, False, False)

            mOk = True
            CopyCustomer = 0
        Catch ex As Exception
            Dim e As Exception = ex
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyCustomer", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            e = Nothing
            Return -1
        Finally
        End Try

    End Function
#End Region

End Class
