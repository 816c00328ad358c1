' Copies shop, section, scale-setting and label records from a source ID to a destination ID
' through one shared OleDb connection and data adapter, and runs arbitrary query text; a small
' cVersion class holds a flag and two version strings. Each method logs its entry when application
' logging is on and leaves at once when not connected, which returns the Long default of 0, the
' same value a finished copy returns. The copy path is always: load the source into an entity
' object with a Get routine, rewrite its keys, then pass it to an Add or Update routine. All
' methods share the command and dataset fields below and the mOk flag, so each call replaces the
' previous call's objects and they must not run at the same time.
Imports System.Data.OleDb
Partial Public Class cDatabase

    ''' <summary>
    ''' Parameterless delegate types for connect and disconnect notifications; nothing in this part
    ''' raises them.
    ''' </summary>
    Public Delegate Sub DBConnectedEventHandler()
    Public Delegate Sub DBDisConnectedEventHandler()


#Region "DB Copy Functions"
    ''' <summary>
    ''' Rebuilt by every query below before use, so its text and connection only describe the most
    ''' recent call.
    ''' </summary>
    Private EpCom_OleDBCommand As OleDb.OleDbCommand
    ''' <summary>
    ''' A fresh DataSet is created before every Fill, so Tables(0) is always the table that Fill
    ''' just produced, whatever name was passed to it.
    ''' </summary>
    Private EpCom_DataSet As DataSet
#End Region


    ''' <summary>
    ''' Duplicates a shop under DestShopID and, when AllStructure is True, copies each of its
    ''' sections too; returns 0 on success or -1 if any step throws.
    ''' </summary>
    Public Function CopyShop(ByVal ScrShopID As Long, ByVal DestShopID As Long, ByVal AllStructure As Boolean) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyShop", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            ' Resets the shared flag so a True left by an earlier call cannot make the Finally
            ' block report success.
            mOk = False

            Dim Shop As New cShop
            Shop.Id = ScrShopID
            GetShop(Shop)

            ' The same object that GetShop filled is re-keyed, so AddShop stores the source shop's
            ' values under the destination ID.
            Shop.Id = DestShopID
            AddShop(Shop)
            ' Keeps the in-memory shop list in step with the new database row.
            EpCom.Shops.Add(Shop)


            If AllStructure Then

                Dim Section As New cSection

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_DataSet = New DataSet
                ' Sections are visited in SectionNumber order, so the copies are created in the
                ' same order; the ID is a Long, so the concatenated text holds only digits and an
                ' optional minus sign.
                EpCom_OleDBCommand.CommandText = "SELECT ID FROM Sections WHERE ShopID = " + ScrShopID.ToString + " ORDER BY SectionNumber"
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                ' The table name "Scales" is never used afterwards; rows are read through
                ' Tables(0).
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Scales")
                For Each dr As DataRow In EpCom_DataSet.Tables(0).Rows
                    ' The section ID is passed as both source and destination, and Shop.Id now
                    ' holds the destination shop's ID as it stands after AddShop.
                    CopySection(dr("ID"), dr("ID"), ScrShopID, Shop.Id, AllStructure)
                Next

            End If


            mOk = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyShop", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ' On the exception path Return -1 has already set the result and mOk is False, so only
            ' a completed run is turned into 0 here.
            If mOk Then CopyShop = 0
        End Try
    End Function


    ''' <summary>
    ''' Overwrites the destination scale's offers with the source scale's offers. Only the first
    ''' ScalesOffers row of each scale is used, and nothing is inserted: if either scale has no row,
    ''' no data changes and the result is still 0.
    ''' </summary>
    Public Function CopyOffers(ByVal ScrScaleID As Long, ByVal DestScaleID As Long) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyOffers", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            mOk = False


            Dim Offers As New cOffers
            Dim dr As DataRow
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesOffers WHERE ScaleID = " + ScrScaleID.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesOffers")
            ' With no source row the method skips straight to the success flag.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                dr = EpCom_DataSet.Tables(0).Rows(0)

                Offers.ShopID = dr("ShopID")
                Offers.ScaleID = dr("ScaleID")
                Offers.Id = dr("OffersId")
                ' The keys read from the source row locate the record that GetOffers loads into
                ' the object.
                GetOffers(Offers)
                Offers.ScaleID = DestScaleID

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesOffers WHERE ScaleID = " + DestScaleID.ToString
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesOffers")
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    dr = EpCom_DataSet.Tables(0).Rows(0)
                    ' Replacing only the keys with the destination row's values makes UpdateOffers
                    ' target the destination's existing record while keeping the content loaded
                    ' from the source; ScaleID here equals DestScaleID because of the WHERE
                    ' clause.
                    Offers.ShopID = dr("ShopID")
                    Offers.ScaleID = dr("ScaleID")
                    Offers.Id = dr("OffersId")
                    UpdateOffers(Offers)
                Else
                End If

            Else

            End If


            mOk = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyOffers", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyOffers = 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as CopyOffers for ScalesVATs keyed by VATId: the first source row's VAT
    ''' settings overwrite the first destination row, and a scale with no row means no change but a
    ''' result of 0.
    ''' </summary>
    Public Function CopyVATs(ByVal ScrScaleID As Long, ByVal DestScaleID As Long) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyVATs", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            mOk = False


            Dim VAT As New cVAT
            Dim dr As DataRow
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesVATs WHERE ScaleID = " + ScrScaleID.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesVATs")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                dr = EpCom_DataSet.Tables(0).Rows(0)

                VAT.ShopID = dr("ShopID")
                VAT.ScaleID = dr("ScaleID")
                VAT.Id = dr("VATId")
                GetVATs(VAT)
                VAT.ScaleID = DestScaleID

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesVATs WHERE ScaleID = " + DestScaleID.ToString
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesVATs")
                ' Without an existing VAT row for the destination scale nothing is written.
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    dr = EpCom_DataSet.Tables(0).Rows(0)
                    VAT.ShopID = dr("ShopID")
                    VAT.ScaleID = dr("ScaleID")
                    VAT.Id = dr("VATId")
                    UpdateVATs(VAT)
                Else
                End If

            Else

            End If


            mOk = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyVATs", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyVATs = 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for ScalesHeadingsLegends keyed by HeadingsLegendsId, so headings and legends
    ''' are only copied onto a scale that already has a row of its own.
    ''' </summary>
    Public Function CopyHeadingsLegends(ByVal ScrScaleID As Long, ByVal DestScaleID As Long) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyHeadingsLegends", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            mOk = False


            Dim HeadingLegend As New cHeadingLegend
            Dim dr As DataRow
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesHeadingsLegends WHERE ScaleID = " + ScrScaleID.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesHeadingsLegends")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                dr = EpCom_DataSet.Tables(0).Rows(0)

                HeadingLegend.ShopID = dr("ShopID")
                HeadingLegend.ScaleID = dr("ScaleID")
                HeadingLegend.Id = dr("HeadingsLegendsId")
                GetHeadingsLegends(HeadingLegend)
                HeadingLegend.ScaleID = DestScaleID

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesHeadingsLegends WHERE ScaleID = " + DestScaleID.ToString
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesHeadingsLegends")
                ' Destination keys replace the source keys just before the update, so the source
                ' record itself is left unchanged.
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    dr = EpCom_DataSet.Tables(0).Rows(0)
                    HeadingLegend.ShopID = dr("ShopID")
                    HeadingLegend.ScaleID = dr("ScaleID")
                    HeadingLegend.Id = dr("HeadingsLegendsId")
                    UpdateHeadingsLegends(HeadingLegend)
                Else
                End If

            Else

            End If


            mOk = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyHeadingsLegends", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyHeadingsLegends = 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for ScalesBarcodes keyed by BarcodesId; only the first row per scale takes
    ''' part.
    ''' </summary>
    Public Function CopyBarcodes(ByVal ScrScaleID As Long, ByVal DestScaleID As Long) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyBarcodes", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            mOk = False


            Dim Barcodes As New cBarcodes
            Dim dr As DataRow
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesBarcodes WHERE ScaleID = " + ScrScaleID.ToString
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesBarcodes")
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                dr = EpCom_DataSet.Tables(0).Rows(0)

                Barcodes.ShopID = dr("ShopID")
                Barcodes.ScaleID = dr("ScaleID")
                Barcodes.Id = dr("BarcodesId")
                GetBarcodes(Barcodes)
                Barcodes.ScaleID = DestScaleID

                EpCom_OleDBCommand = New OleDb.OleDbCommand
                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand.CommandText = "SELECT * FROM ScalesBarcodes WHERE ScaleID = " + DestScaleID.ToString
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
                EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
                EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "ScalesBarcodes")
                ' A missing destination row leaves the barcodes uncopied while the method still
                ' returns 0.
                If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                    dr = EpCom_DataSet.Tables(0).Rows(0)
                    Barcodes.ShopID = dr("ShopID")
                    Barcodes.ScaleID = dr("ScaleID")
                    Barcodes.Id = dr("BarcodesId")
                    UpdateBarcodes(Barcodes)
                Else
                End If

            Else

            End If


            mOk = True

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyBarcodes", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyBarcodes = 0
        End Try
    End Function


    ''' <summary>
    ''' Adds a copy of label SrcLabelId to scale DestScaleID; note the destination comes first in
    ''' the parameter list, unlike the other copy methods.
    ''' </summary>
    Public Function CopyLabel(ByVal DestScaleID As Long, ByVal SrcLabelId As Long) As Long

        If AppLogEnabled = True Then
            iLog.SaveAppLog("cDatabase.vb", "CopyLabel", "", "", "", Nothing)
        End If

        If Not IsConnected Then
            Exit Function
        End If
        Try
            mOk = False
            Dim Lab As New cLabel
            Dim OldScale As Long
            Lab.Id = SrcLabelId
            GetLabel(Lab, Nothing)
            ' The label's scale is saved before it is overwritten so the move can be detected
            ' afterwards.
            OldScale = Lab.ScaleId
            Lab.ScaleId = DestScaleID
            ' AddLabel inserts a new label, so the source label stays where it was.
            AddLabel(Lab)
            ' Free texts are updated only when the label moves to another scale; copying onto its
            ' own scale, for example source scale 3 to DestScaleID 3, just duplicates the label.
            If DestScaleID <> OldScale Then
                UpdateScaleFreeTexts(Lab)
            End If

            mOk = True
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "CopyLabel", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If mOk Then CopyLabel = 0
        End Try
    End Function

    ''' <summary>
    ''' Runs the given text as a command and returns the first result table, or Nothing when not
    ''' connected or when the query throws.
    ''' </summary>
    Public Function RunCustomQuery(ByVal Query As String) As DataTable
        If AppLogEnabled Then
            iLog.SaveAppLog("cDatabase.vb", "RunCustomQuery", "", "", "", Nothing)
        End If
        If Not IsConnected Then
            Exit Function
        End If
        Try
            EpCom_OleDBCommand = New OleDb.OleDbCommand
            EpCom_DataSet = New DataSet
            ' The text is used exactly as received, so callers build the complete statement
            ' themselves.
            EpCom_OleDBCommand.CommandText = Query
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "CustomQuery")
            ' The returned table belongs to this call's DataSet; the next call creates a new
            ' DataSet, so this table is not cleared by later queries.
            Return EpCom_DataSet.Tables(0)

        Catch ex As Exception
            ' Only the failure is recorded; mOk is never set to True in this method, so callers
            ' test the returned value for Nothing instead.
            mOk = False
            iLog.SaveErrLog("cDatabase.vb", "RunCustomQuery", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally


        End Try
    End Function

End Class

''' <summary>
''' Holds a version check result: a flag plus application and database version strings, both of
''' which start empty.
''' </summary>
Public Class cVersion
    ''' <summary>
    ''' A separate field from the mOk in cDatabase; it changes only through the OK property.
    ''' </summary>
    Private mOk As Boolean = False
    Private mAppVersion As String = ""
    Private mDBVersion As String = ""

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public Property AppVersion() As String
        Get
            Return mAppVersion
        End Get
        Set(ByVal Value As String)
            mAppVersion = Value
        End Set
    End Property
    Public Property DBVersion() As String
        Get
            Return mDBVersion
        End Get
        Set(ByVal Value As String)
            mDBVersion = Value
        End Set
    End Property
End Class
