' Loads single configuration records from an OLE DB database into objects the caller passes in,
' one method per table, and also finds the next unused PLU number for a scale. Every loader
' follows the same path. It logs the call when app logging is on and gives up early when not
' connected. It then replaces the class-level command and DataSet, points the shared data adapter
' at the command, fills, and copies the first returned row into the object's properties. The
' object is the real output; the Int64 result only signals failure, as -1 after an exception has
' been logged and mOk cleared.
Imports System.Data.OleDb

Partial Public Class cDatabase

#Region "DataBase Variables"
#End Region

#Region "Database Methods"


  ''' <summary>
  ''' Looks up the Barcodes row whose ID equals Barcodes.Id and copies its five network and five
  ''' local codes, trimmed, into the same object. When no row matches, the object is left untouched.
  ''' </summary>
  Public Function GetBarcodes(Barcodes As cBarcodes) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetBarcodes", "", "", "", Nothing)

    ' Exit Function returns the Int64 default of 0. Normal completion also returns 0, because no
    ' Return is reached on that path, so the result alone cannot tell a skipped load from a
    ' successful one.
    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      ' The Id is inserted as text, so an Id of 42 gives SELECT * FROM Barcodes WHERE ID = 42.
      ' Each call overwrites the command and DataSet left by any earlier call.
      EpCom_OleDBCommand.CommandText = "SELECT * FROM Barcodes WHERE ID = " & Barcodes.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Barcodes")

      ' Tables(0) is the Barcodes table because the DataSet was created empty just above and Fill
      ' adds only that one table.
      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)
          ' Trim first converts the column to a string, so a DBNull value throws. Control then
          ' goes to the handler and the method returns -1, with the properties assigned before the
          ' failing one already overwritten.
          Barcodes.NetworkSale = Trim(.Item("NetworkSale"))
          Barcodes.NetworkSuper = Trim(.Item("NetworkSuper"))
          Barcodes.NetworkMix = Trim(.Item("NetworkMix"))
          Barcodes.NetworkPack1 = Trim(.Item("NetworkPack1"))
          Barcodes.NetworkPack2 = Trim(.Item("NetworkPack2"))

          Barcodes.LocalSale = Trim(.Item("LocalSale"))
          Barcodes.LocalSuper = Trim(.Item("LocalSuper"))
          Barcodes.LocalMix = Trim(.Item("LocalMix"))
          Barcodes.LocalPack1 = Trim(.Item("LocalPack1"))
          Barcodes.LocalPack2 = Trim(.Item("LocalPack2"))
        End With

      End If

    Catch ex As Exception
      ' mOk is the class-wide status flag; this method clears it on failure but never sets it on
      ' success.
      mOk = False

      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetBarcodes", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

      Return -1
    Finally

    End Try

  End Function
  ''' <summary>
  ''' Same pattern as GetBarcodes against the VATs table, selected by VATs.Id. Columns VAT01 to
  ''' VAT05 are copied into Rate(1) to Rate(5) as returned, without trimming.
  ''' </summary>
  Public Function GetVATs(VATs As cVAT) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetVATs", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM VATs WHERE ID = " & VATs.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "VATs")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)
          VATs.Rate(1) = .Item("VAT01")
          VATs.Rate(2) = .Item("VAT02")
          VATs.Rate(3) = .Item("VAT03")
          VATs.Rate(4) = .Item("VAT04")
          VATs.Rate(5) = .Item("VAT05")
        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetVATs", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally
    End Try

  End Function

  ''' <summary>
  ''' Unlike GetVATs, this selects by scale rather than by Id. The subquery collects every VATId
  ''' linked to VATs.ScaleID in ScalesVATs, and the outer query returns those VATs rows.
  ''' </summary>
  Public Function ReadVATs(VATs As cVAT) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "ReadVATs", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet


      EpCom_OleDBCommand.CommandText = "SELECT * FROM VATs WHERE ID IN (SELECT VATId FROM ScalesVATs WHERE ScaleID = " & VATs.ScaleID.ToString() & ")"
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "VATs")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        ' If more than one VATs row is linked to the scale, only the first row in the order
        ' returned is copied. For example, links to IDs 2 and 5 give two rows, and one of them is
        ' ignored.
        With EpCom_DataSet.Tables(0).Rows(0)
          VATs.Rate(1) = .Item("VAT01")
          VATs.Rate(2) = .Item("VAT02")
          VATs.Rate(3) = .Item("VAT03")
          VATs.Rate(4) = .Item("VAT04")
          VATs.Rate(5) = .Item("VAT05")
        End With

      End If

      ' Both flags become True even when no row matched, so they report that the query ran, not
      ' that any rates were found.
      mOk = True
      VATs.OK = True


    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "ReadVATs", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally
    End Try

  End Function

  ''' <summary>
  ''' Loads the Tares row for Tare.Id and copies Tare01 to Tare10 into Rate(1) to Rate(10) as
  ''' returned, without trimming.
  ''' </summary>
  Public Function GetTares(Tare As cTare) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetTares", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM Tares WHERE ID = " & Tare.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Tares")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)
          Tare.Rate(1) = .Item("Tare01")
          Tare.Rate(2) = .Item("Tare02")
          Tare.Rate(3) = .Item("Tare03")
          Tare.Rate(4) = .Item("Tare04")
          Tare.Rate(5) = .Item("Tare05")
          Tare.Rate(6) = .Item("Tare06")
          Tare.Rate(7) = .Item("Tare07")
          Tare.Rate(8) = .Item("Tare08")
          Tare.Rate(9) = .Item("Tare09")
          Tare.Rate(10) = .Item("Tare10")
        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetTares", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally
    End Try

  End Function
  ''' <summary>
  ''' Loads the Offers row for Offers.Id. Banner plus Offer01 to Offer10 go into Item(1) to
  ''' Item(10), all trimmed, so a DBNull in any of these columns ends in the -1 path.
  ''' </summary>
  Public Function GetOffers(Offers As cOffers) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetOffers", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM Offers WHERE ID = " & Offers.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Offers")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)
          Offers.Banner = Trim(.Item("Banner"))
          Offers.Item(1) = Trim(.Item("Offer01"))
          Offers.Item(2) = Trim(.Item("Offer02"))
          Offers.Item(3) = Trim(.Item("Offer03"))
          Offers.Item(4) = Trim(.Item("Offer04"))
          Offers.Item(5) = Trim(.Item("Offer05"))
          Offers.Item(6) = Trim(.Item("Offer06"))
          Offers.Item(7) = Trim(.Item("Offer07"))
          Offers.Item(8) = Trim(.Item("Offer08"))
          Offers.Item(9) = Trim(.Item("Offer09"))
          Offers.Item(10) = Trim(.Item("Offer10"))

        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetOffers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally
    End Try

  End Function
  ''' <summary>
  ''' Loads the Customers row for Customer.Id. ClientNumber goes into Number as returned, while Name
  ''' and Data01 to Data04 are trimmed.
  ''' </summary>
  Public Function GetCustomers(Customer As Customer) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetCustomers", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM Customers WHERE ID = " & Customer.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Customers")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)
          Customer.Number = .Item("ClientNumber")
          Customer.Name = Trim(.Item("Name"))
          Customer.Data1 = Trim(.Item("Data01"))
          Customer.Data2 = Trim(.Item("Data02"))
          Customer.Data3 = Trim(.Item("Data03"))
          Customer.Data4 = Trim(.Item("Data04"))
          ' Writes the row's ID back into Customer.Id; the row was selected by that same ID, so
          ' the value normally stays the same.
          Customer.Id = .Item("ID")
        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetCustomers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally
    End Try

  End Function
  ''' <summary>
  ''' Loads the HeadingsLegends row for HeadingsLegends.Id into four five-slot collections:
  ''' headings, heading fonts, legends and legend fonts.
  ''' </summary>
  Public Function GetHeadingsLegends(HeadingsLegends As cHeadingLegend) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetHeadingsLegends", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM HeadingsLegends WHERE ID = " & HeadingsLegends.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "HeadingsLegends")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)


          ' Headings and LegendFonts pass through Trim, while HeadingFonts and Legends are
          ' assigned as returned, so the latter two keep any surrounding spaces.
          HeadingsLegends.Headings(1) = Trim(.Item("Heading01"))
          HeadingsLegends.Headings(2) = Trim(.Item("Heading02"))
          HeadingsLegends.Headings(3) = Trim(.Item("Heading03"))
          HeadingsLegends.Headings(4) = Trim(.Item("Heading04"))
          HeadingsLegends.Headings(5) = Trim(.Item("Heading05"))

          HeadingsLegends.HeadingFonts(1) = .Item("FontH01")
          HeadingsLegends.HeadingFonts(2) = .Item("FontH02")
          HeadingsLegends.HeadingFonts(3) = .Item("FontH03")
          HeadingsLegends.HeadingFonts(4) = .Item("FontH04")
          HeadingsLegends.HeadingFonts(5) = .Item("FontH05")

          HeadingsLegends.Legends(1) = .Item("Legend01")
          HeadingsLegends.Legends(2) = .Item("Legend02")
          HeadingsLegends.Legends(3) = .Item("Legend03")
          HeadingsLegends.Legends(4) = .Item("Legend04")
          HeadingsLegends.Legends(5) = .Item("Legend05")

          HeadingsLegends.LegendFonts(1) = Trim(.Item("FontL01"))
          HeadingsLegends.LegendFonts(2) = Trim(.Item("FontL02"))
          HeadingsLegends.LegendFonts(3) = Trim(.Item("FontL03"))
          HeadingsLegends.LegendFonts(4) = Trim(.Item("FontL04"))
          HeadingsLegends.LegendFonts(5) = Trim(.Item("FontL05"))

        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetHeadingsLegends", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally

    End Try

  End Function
  ''' <summary>
  ''' Loads the FreeTexts row for FreeTexts.Id into Freetexts(1) to Freetexts(10).
  ''' </summary>
  Public Function GetFreeTexts(FreeTexts As cFreetexts) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetFreeTexts", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      EpCom_OleDBCommand.CommandText = "SELECT * FROM FreeTexts WHERE ID = " & FreeTexts.Id
      EpCom_OleDBCommand.CommandType = CommandType.Text
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
      EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
      EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "FreeTexts")

      If EpCom_DataSet.Tables(0).Rows.Count > 0 Then

        With EpCom_DataSet.Tables(0).Rows(0)


          ' Only the first five texts are trimmed. Texts six to ten keep any leading or trailing
          ' spaces stored in the database.
          FreeTexts.Freetexts(1) = Trim(.Item("Freetext01"))
          FreeTexts.Freetexts(2) = Trim(.Item("Freetext02"))
          FreeTexts.Freetexts(3) = Trim(.Item("Freetext03"))
          FreeTexts.Freetexts(4) = Trim(.Item("Freetext04"))
          FreeTexts.Freetexts(5) = Trim(.Item("Freetext05"))
          FreeTexts.Freetexts(6) = .Item("Freetext06")
          FreeTexts.Freetexts(7) = .Item("Freetext07")
          FreeTexts.Freetexts(8) = .Item("Freetext08")
          FreeTexts.Freetexts(9) = .Item("Freetext09")
          FreeTexts.Freetexts(10) = .Item("Freetext10")


        End With

      End If

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetFreeTexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally

    End Try

  End Function
  ''' <summary>
  ''' Returns one more than the largest PLU among the articles linked to ScaleID through ScalesPLU.
  ''' For PLUs 3, 7 and 12 it returns 13, so gaps such as 4 are never reused. The result is 1 for a
  ''' scale without articles, 0 when not connected, and -1 after a logged error.
  ''' </summary>
  Public Function GetNextFreePLUNumber(ScaleID As Int64) As Int64

    If AppLogEnabled Then PublicVariables.iLog.SaveAppLog("cDatabase.vb", "GetNextFreePLUNumber", "", "", "", Nothing)

    If Not IsConnected Then Exit Function

    Try

      EpCom_OleDBCommand = New OleDbCommand
      EpCom_DataSet = New DataSet
      ' The scale ID is inlined, so scale 4 gives a subquery of SELECT ArticleID FROM ScalesPLU
      ' WHERE ScaleID = 4.
      EpCom_OleDBCommand.CommandText = "SELECT MAX(PLU) FROM Articles  WHERE ID IN  (SELECT ArticleID FROM ScalesPLU WHERE ScaleID  = " & ScaleID.ToString & ")"
      EpCom_OleDBCommand.CommandType = CommandType.Text
      ' The command runs through ExecuteScalar below, not through the shared data adapter, so the
      ' new DataSet stays empty in this method.
      EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

      Try

        ' MAX over no rows yields DBNull, which means the scale has no articles, so the answer is 1.
        Dim MaxPLU As Object = EpCom_OleDBCommand.ExecuteScalar
        If MaxPLU Is Nothing OrElse IsDBNull(MaxPLU) Then Return 1
        ' MaxPLU is typed Object, so the addition is late-bound on whatever numeric type the
        ' provider returned; a maximum of 12 gives 13.
        Return MaxPLU + 1

      Catch ex As Exception
        ' Any failure while executing is passed on to the outer handler, which logs it and
        ' returns -1.
        Throw
      End Try


    Catch ex As Exception
      ' Reached when setting up or executing the command fails.
      mOk = False
      ' The same logging call as the loaders, tagged with this method's name so the entry can be
      ' told apart from theirs.
      PublicVariables.iLog.SaveErrLog("cDatabase.vb", "GetNextFreePLUNumber", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      Return -1
    Finally

    End Try

  End Function

#End Region

End Class
