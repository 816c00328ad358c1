' Stand-in for the EuroScale driver, the COM class ElbeNix.Garrenia (001 is only its interop; the COM
' server is not here and COM does not run under Mono). Compiled into 002 as source, so it takes the place
' of the interop's CoClass interface; the structs stay those of 001. It is a plain scale in memory, one per
' address given to Configure ("ip:port", shared by every instance): it keeps what is sent to it, answers
' Query_Item_GA from the items it holds and hands out the tickets found in its ticket folder.
' Return codes as 002 reads them: 0 OK, 1 already configured, 3 bad TCP/IP parameters (Configure) or a
' ticket file not in the form below, 4 data not found (no such item or ticket), 1004 not configured,
' 1101 file access error.
'
' Tickets: <program folder>\EuroScale\<ip>_<port>\*.txt, one ticket a file, put there by a user or a test.
' Each line is one record of "name=value" pairs split by blanks; the names are the fields of
' Garrenia_CabTick (line "T") and Garrenia_LinTick (lines "L"), date DDMMYY and Hour HHMMSS:
'   T type=2 NTicket=15 date=310124 Hour=101500 Section=1 Machine=1 Vendor=2 Client=0 amount=1234 Cancelled=0
'   L Number=1 Item_Code=1 Item_Pes=1500 Item_Price=823 amount=1234 Weighted=1 positive=1 Cancelled=0 BovineCard=0
' nLines is the count of "L" lines. Query_Ticket hands out the first file (by name) of the asked type once
' and renames it to *.txt.read; Erase_Totals deletes all of the folder's tickets.
Imports System.IO
Imports System.Reflection

Namespace Global.ElbeNix

    Public Class Garrenia

#Region "Scale memory"
        ''' <summary>What one scale holds.</summary>
        Public Class ScaleMemory
            Public Property Items As New SortedDictionary(Of Integer, Garrenia_FullItem)
            Public Property HeadingLegend As Garrenia_HeadingLegend
            Public Property FreeText As Garrenia_HeadingLegend
            Public Property BarCode As Garrenia_BarCode
            Public Property Vat As Garrenia_Vat
            Public Property Banners As Garrenia_Publi
            Public Property Clients As New Dictionary(Of Integer, String())
            Public Property Cards As New Dictionary(Of Integer, Garrenia_Card)
            Public Property Traceabilities As New Dictionary(Of Integer, Trazabilidad)
            Public Property TicketFolder As String
        End Class

        Private Shared ReadOnly mScales As New Dictionary(Of String, ScaleMemory)
        Private mScale As ScaleMemory

        ''' <summary>The scale at Address ("ip:port"), made on first use; Nothing for an address that Configure refuses.</summary>
        Public Shared Function Scale(ByVal Address As String) As ScaleMemory
            Dim Parts() As String = Address.Split(":"c)
            Dim Octets() As String = Parts(0).Split("."c)
            Dim Port As Integer
            If Parts.Length <> 2 OrElse Octets.Length <> 4 OrElse Not Integer.TryParse(Parts(1), Port) OrElse Port < 1 OrElse Port > 65535 Then Return Nothing
            For i As Integer = 0 To 3
                Dim Octet As Integer
                ' Decimal, leading zeros dropped: the program writes 192.168.000.101.
                If Octets(i).Length = 0 OrElse Not Octets(i).All(AddressOf Char.IsDigit) OrElse Not Integer.TryParse(Octets(i), Octet) OrElse Octet > 255 Then Return Nothing
                Octets(i) = Octet.ToString()
            Next
            Dim Key As String = String.Join(".", Octets) & "_" & Port.ToString()
            SyncLock mScales
                If Not mScales.ContainsKey(Key) Then
                    mScales(Key) = New ScaleMemory With {.TicketFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EuroScale", Key)}
                End If
                Return mScales(Key)
            End SyncLock
        End Function
#End Region

#Region "Connection"
        Public Sub Reset()
            mScale = Nothing
        End Sub

        Public Function Configure(ByVal MachineID As Integer, ByVal TypeConf As Integer, ByVal sConfigure As String) As Integer
            If mScale IsNot Nothing Then Return 1
            mScale = Scale(sConfigure)
            Return If(mScale Is Nothing, 3, 0)
        End Function
#End Region

#Region "Items"
        Public Function Send_FullItem(ByRef FullItem As Garrenia_FullItem) As Integer
            If mScale Is Nothing Then Return 1004
            Dim Item As Garrenia_FullItem = FullItem
            ' The caller keeps filling its own arrays: the scale keeps copies.
            If Item.Desc IsNot Nothing Then Item.Desc = CType(Item.Desc.Clone(), String())
            If Item.Desc2040 IsNot Nothing Then Item.Desc2040 = CType(Item.Desc2040.Clone(), String())
            If Item.FDesc IsNot Nothing Then Item.FDesc = CType(Item.FDesc.Clone(), Integer())
            SyncLock mScales
                mScale.Items(Item.Code) = Item
            End SyncLock
            Return 0
        End Function

        Public Function Erase_Item(ByVal Mode As Integer, ByVal Item_ID As Integer) As Integer
            If mScale Is Nothing Then Return 1004
            SyncLock mScales
                Return If(mScale.Items.Remove(Item_ID), 0, 4)
            End SyncLock
        End Function

        Public Function Kill_All_Item() As Integer
            If mScale Is Nothing Then Return 1004
            SyncLock mScales
                mScale.Items.Clear()
            End SyncLock
            Return 0
        End Function

        ''' <summary>
        ''' The item Code as a fixed-width record (code 0-5, PLU 6-9, label 10-11, tare code 12-14, family
        ''' 15-18, name 19-43, price 44-50, expiry 51-53, tare 54-58, best before 59-61, VAT 62, W/U 63,
        ''' label 64-66, EAN13 67-78, texts 1 to 20 of 25 characters from 79). For a code the scale does not
        ''' hold, the record of the next code it holds, or only the code (6 characters) when there is none.
        ''' </summary>
        Public Function Query_Item_GA(ByVal Code As Integer, ByVal Mode As Integer) As String
            If mScale Is Nothing Then Return ""
            Dim Item As Garrenia_FullItem
            SyncLock mScales
                Dim NextCodes = mScale.Items.Keys.Where(Function(k) k >= Code)
                If Not NextCodes.Any() Then Return Field(Code, 6)
                Item = mScale.Items(NextCodes.First())
            End SyncLock
            Dim Record As New System.Text.StringBuilder
            Record.Append(Field(Item.Code, 6)).Append(Field(Item.Plu, 4)).Append(Field(Item.Etq, 2)).Append(Field(0, 3))
            Record.Append(Field(Item.Family, 4)).Append(Field(Item.Text, 25)).Append(Field(Item.Price, 7))
            Record.Append(Field(Item.Caducity, 3)).Append(Field(Item.Tare, 5)).Append(Field(Item.Pref, 3)).Append(Field(Item.vat, 1))
            Record.Append(If(Item.weight <> 0, "W", "U")).Append(Field(Item.Etq, 3)).Append(Field(Item.EAN13, 12))
            ' Texts 1 to 19 are Desc(1 to 19), text 20 is Desc2040(0), as cArticle.Texts fills them.
            For i As Integer = 1 To 20
                Dim Texts() As String = If(i < 20, Item.Desc, Item.Desc2040)
                Dim Index As Integer = If(i < 20, i, 0)
                Record.Append(Field(If(Texts IsNot Nothing AndAlso Index < Texts.Length, Texts(Index), ""), 25))
            Next
            Return Record.ToString()
        End Function

        Private Shared Function Field(ByVal Value As Integer, ByVal Width As Integer) As String
            Dim Text As String = Value.ToString().PadLeft(Width, "0"c)
            Return Text.Substring(Text.Length - Width)
        End Function

        Private Shared Function Field(ByVal Value As String, ByVal Width As Integer) As String
            Return If(Value, "").PadRight(Width).Substring(0, Width)
        End Function
#End Region

#Region "Other data"
        Public Function Send_Vat(ByRef VatTypes As Garrenia_Vat) As Integer
            If mScale Is Nothing Then Return 1004
            mScale.Vat = VatTypes
            Return 0
        End Function

        Public Function Send_BarCode(ByRef BarCode As Garrenia_BarCode) As Integer
            If mScale Is Nothing Then Return 1004
            mScale.BarCode = BarCode
            Return 0
        End Function

        Public Function Send_HeadingLegend(ByRef HeadingLegend As Garrenia_HeadingLegend) As Integer
            If mScale Is Nothing Then Return 1004
            mScale.HeadingLegend = HeadingLegend
            Return 0
        End Function

        Public Function Send_FreeText(ByRef FreeText As Garrenia_HeadingLegend) As Integer
            If mScale Is Nothing Then Return 1004
            mScale.FreeText = FreeText
            Return 0
        End Function

        Public Function Send_Banners(ByRef Publi As Garrenia_Publi) As Integer
            If mScale Is Nothing Then Return 1004
            mScale.Banners = Publi
            Return 0
        End Function

        Public Function Send_Client(ByVal Client_Code As Integer, ByVal Nom_Cli As String, ByVal Data1 As String, ByVal Data2 As String, ByVal Data3 As String, ByVal Data4 As String, ByVal Erase_Client As Integer) As Object
            If mScale Is Nothing Then Return 1004
            SyncLock mScales
                If Erase_Client <> 0 Then
                    If Not mScale.Clients.Remove(Client_Code) Then Return 4
                Else
                    mScale.Clients(Client_Code) = {Nom_Cli, Data1, Data2, Data3, Data4}
                End If
            End SyncLock
            Return 0
        End Function

        Public Function Send_Card(ByRef card As Garrenia_Card) As Integer
            If mScale Is Nothing Then Return 1004
            SyncLock mScales
                mScale.Cards(card.Number) = card
            End SyncLock
            Return 0
        End Function

        Public Function send_Trazabilidad(ByRef Traza As Trazabilidad) As Integer
            If mScale Is Nothing Then Return 1004
            Dim Copy As Trazabilidad = Traza
            If Copy.DescTraza IsNot Nothing Then Copy.DescTraza = CType(Copy.DescTraza.Clone(), String())
            SyncLock mScales
                mScale.Traceabilities(Copy.Code) = Copy
            End SyncLock
            Return 0
        End Function
#End Region

#Region "Tickets"
        ''' <summary>The next ticket of type lType not yet handed out; 4 when there is none.</summary>
        Public Function Query_Ticket(ByVal lType As Integer, ByRef Cabecera As Garrenia_CabTick) As Integer
            If mScale Is Nothing Then Return 1004
            Try
                SyncLock mScales
                    For Each File As String In TicketFiles("*.txt")
                        Dim Ticket As Garrenia_CabTick = ReadTicket(File)
                        If Ticket.type = lType Then
                            IO.File.Move(File, File & ".read")
                            Cabecera = Ticket
                            Return 0
                        End If
                    Next
                End SyncLock
                Return 4
            Catch ex As IOException
                Return 1101
            Catch ex As Exception
                Return 3
            End Try
        End Function

        ''' <summary>The ticket of type lType numbered lNumber, handed out or not; 4 when there is none.</summary>
        Public Function Query_One_Ticket(ByVal lType As Integer, ByVal lMode As Integer, ByVal lMatch As Integer, ByVal lNumber As Integer, ByRef Cabecera As Garrenia_CabTick) As Integer
            If mScale Is Nothing Then Return 1004
            Try
                SyncLock mScales
                    For Each File As String In TicketFiles("*.txt*")
                        Dim Ticket As Garrenia_CabTick = ReadTicket(File)
                        If Ticket.type = lType AndAlso Ticket.NTicket = lNumber Then
                            Cabecera = Ticket
                            Return 0
                        End If
                    Next
                End SyncLock
                Return 4
            Catch ex As IOException
                Return 1101
            Catch ex As Exception
                Return 3
            End Try
        End Function

        ''' <summary>Hands out every ticket of type lType not yet handed out, written one after the other into sFilePath; 4 when there is none.</summary>
        Public Function Query_All_Tickets(ByVal lType As Integer, ByVal Mode As Integer, ByVal sFilePath As String) As Integer
            If mScale Is Nothing Then Return 1004
            Try
                Dim Count As Integer = 0
                SyncLock mScales
                    For Each File As String In TicketFiles("*.txt")
                        If ReadTicket(File).type = lType Then
                            IO.File.AppendAllText(sFilePath, IO.File.ReadAllText(File).TrimEnd() & Environment.NewLine)
                            IO.File.Move(File, File & ".read")
                            Count += 1
                        End If
                    Next
                End SyncLock
                Return If(Count = 0, 4, 0)
            Catch ex As IOException
                Return 1101
            Catch ex As Exception
                Return 3
            End Try
        End Function

        ''' <summary>Deletes every ticket of the scale, handed out or not.</summary>
        Public Function Erase_Totals(ByVal No_Reinit As Integer) As Integer
            If mScale Is Nothing Then Return 1004
            Try
                SyncLock mScales
                    For Each File As String In TicketFiles("*.txt*")
                        IO.File.Delete(File)
                    Next
                End SyncLock
                Return 0
            Catch ex As IOException
                Return 1101
            End Try
        End Function

        Private Function TicketFiles(ByVal Pattern As String) As String()
            If Not Directory.Exists(mScale.TicketFolder) Then Return New String() {}
            Dim Files() As String = Directory.GetFiles(mScale.TicketFolder, Pattern)
            Array.Sort(Files, StringComparer.Ordinal)
            Return Files
        End Function

        Private Shared Function ReadTicket(ByVal File As String) As Garrenia_CabTick
            Dim Ticket As ValueType = New Garrenia_CabTick
            Dim Lines As New List(Of Garrenia_LinTick)
            For Each Text As String In IO.File.ReadAllLines(File)
                Dim Words() As String = Text.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If Words.Length = 0 Then Continue For
                Select Case Words(0)
                    Case "T"
                        SetFields(Ticket, Words)
                    Case "L"
                        Dim Line As ValueType = New Garrenia_LinTick
                        SetFields(Line, Words)
                        Lines.Add(CType(Line, Garrenia_LinTick))
                    Case Else
                        Throw New FormatException(File & ": " & Text)
                End Select
            Next
            Dim Result As Garrenia_CabTick = CType(Ticket, Garrenia_CabTick)
            Result.Lines = Lines.ToArray()
            Result.nLines = Lines.Count
            Return Result
        End Function

        ''' <summary>Sets the fields named in Words(1 ...) ("name=value") on the boxed struct Record (a ValueType: an Object would be copied on each pass).</summary>
        Private Shared Sub SetFields(ByVal Record As ValueType, ByVal Words() As String)
            For Each Word As String In Words.Skip(1)
                Dim Pair() As String = Word.Split("="c)
                Dim Info As FieldInfo = Record.GetType().GetField(Pair(0), BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If Pair.Length <> 2 OrElse Info Is Nothing Then Throw New FormatException(Word)
                Info.SetValue(Record, Convert.ChangeType(Pair(1), Info.FieldType))
            Next
        End Sub
#End Region

    End Class

End Namespace
