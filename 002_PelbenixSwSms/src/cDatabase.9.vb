' Builds and opens the application's local database. When the file at DataSource is missing, an
' ADOX catalog creates it, the OleDb connection is opened on it, and then the tables, pending
' updates and starter records are written in that order. The starter records are one shop with one
' section, two scales sharing that section, one family per scale and five label layouts for the
' first scale. Each record's Id feeds the next record's foreign keys. Every routine shares the
' class's connection, command, adapter and data-set fields, so they must run one at a time, and
' each replaces the command it needs. All of them log entry when AppLogEnabled and log exceptions
' through iLog; the routines returning a code give 0 on success, -1 on failure, and 0 when
' IsConnected is False.
Option Explicit On

Imports System.Data.OleDb
Imports ADOX
Imports System.IO


Imports System.Data.SqlClient
Imports IdSection
Imports idShoper


Partial Public Class cDatabase

#Region "Class variables"
#End Region

#Region "Class properties"

#End Region

#Region "Data events"
#End Region

#Region "Public Methods"

#Region "Connection"
    ''' <summary>
    ''' Closes the shared connection and raises DBDisConnected only after Close succeeds. A failed
    ''' close is logged and returns -1 without the event. When IsConnected is already False the
    ''' function returns 0 without closing anything.
    ''' </summary>
    Public Function DisConnect() As Long

        'Funkcia panel sa odpoji
        Dim Result As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "DisConnect", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function
        Try
            EpCom_OleDBConnection.Close()
            RaiseEvent DBDisConnected()
            Result = 0
        Catch ex As Exception
            Call iLog.SaveErrLog("cDatabase.vb", "DisConnect", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Result = -1
        Finally
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Creates the database only when the file does not exist. An existing file is just
    ''' reconnected, with no tables or default data added. Any open connection is dropped first so
    ''' the shared connection can be given the new connection string.
    ''' </summary>
    Private Function CreateDatabase() As Long
        'Vytvorenie novej databázy a tabuliek
        Dim Result As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "CreateDatabase", "", "", "", Nothing)
        If IsConnected Then
            DisConnect()
        End If
        Try

            If File.Exists(DataSource) Then
                Connect()
            Else
                ' NewDbFile.Create writes an empty database file for the given provider and path.
                ' The catalog keeps its own connection open, and the next call closes it through
                ' late binding because ActiveConnection is typed as Object.
                NewDbFile = New CatalogClass
                ' The string built from Provider and DataSource is stored in OleDBConnectionString
                ' and is the same one the shared connection opens below.
                OleDBConnectionString = "Provider=" & Provider & ";Data Source=" & DataSource
                NewDbFile.Create(OleDBConnectionString)
                CallByName(NewDbFile.ActiveConnection, "Close", CallType.Method)
                EpCom_OleDBConnection.ConnectionString = OleDBConnectionString
                EpCom_OleDBConnection.Open()
                ' IsConnected has to be set here by hand because CreateTables, PerformUpdates and
                ' CreateDefaultData each exit at once when it is False. The order matters: tables
                ' first, then updates on that schema, then default rows that need the tables.
                ' Their return codes are not read, so Result is 0 unless an exception reaches this
                ' Catch.
                IsConnected = True
                CreateTables()
                PerformUpdates()
                CreateDefaultData()
            End If

            Result = 0
            NewDbFile = Nothing
        Catch ex As Exception
            Call iLog.SaveErrLog("cDatabase.vb", "CreateDatabase", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Result = -1
        Finally

        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Adds one shop, one section, a Pelravio scale with labels and an Euroscale, each scale with a
    ''' family.
    ''' </summary>
    Public Function CreateDefaultData() As Long
        'Vytvorenie nevytvorenie default dát
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "CreateDefaultData", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function
        Try

            ' The shop is given only a Name. Every record below copies sh.Id after AddShop(sh) has
            ' run, so those records must stay after that call.
            Dim sh As New cShop

            sh.Name = "Obchod"


            AddShop(sh)

            Dim Se As New cSection
            Se.Name = "Oddelenie"
            Se.Number = 1
            Se.ShopName = "Obchod"
            Se.IP = "192.168.000.100"
            Se.Port = "6000"
            Se.ShopId = sh.Id

            AddSection(Se)
            ' Both scales share the section object Se and the scale Number 1. They differ in Type
            ' and in how they connect. This one uses a serial port at 9600 baud, 8 data bits, one
            ' stop bit and no parity. The second one uses an IP address and port.
            Dim SC As New cScale
            SC.ShopID = sh.Id
            SC.ShopName = sh.Name
            SC.Section = Se
            SC.Name = "Pelravio ILC"
            SC.Type = cScale.ScaleType.Pelravio
            SC.Number = 1
            SC.RS232PortName = "COM1"
            SC.RS232BaudRate = 9600
            SC.RS232DataBits = 8
            SC.RS232StopBits = IO.Ports.StopBits.One
            SC.RS232Parity = IO.Ports.Parity.None

            AddScale(SC)

            ' Each scale gets its own family with Number 0 and the same name, linked through
            ' Scale. AddFamily therefore follows the AddScale call for that scale.
            Dim Fa As New cFamily
            Fa.Number = 0
            Fa.Name = "Nezaradené"
            Fa.ShopID = sh.Id
            Fa.Scale = SC

            AddFamily(Fa)
            ' The label layouts are tied to SC.Id, so this call must come after AddScale(SC). Only
            ' the Pelravio scale gets default labels; the Euroscale gets none.
            CreateDefaultLabelsPelravio(SC.Id)

            '********************************************************************************euro
            Dim SC2 As New cScale
            SC2.ShopID = sh.Id
            SC2.ShopName = sh.Name
            SC2.Section = Se
            SC2.Name = "Euroscale"
            SC2.Type = cScale.ScaleType.EuroScale
            SC2.Number = 1
            SC2.IpAdress = "192.168.000.101"
            SC2.Port = "6000"

            AddScale(SC2)

            Dim Fa2 As New cFamily
            Fa2.Number = 0
            Fa2.Name = "Nezaradené"
            Fa2.ShopID = sh.Id
            Fa2.Scale = SC2

            AddFamily(Fa2)
            '********************************************************************************


            CreateDefaultData = 0
        Catch ex As Exception
            ' Only a failure changes mOk here; success leaves it as CreateDefaultLabelsPelravio
            ' set it. Records added before the failing step are not removed.
            mOk = False
            Call iLog.SaveErrLog("cDatabase.vb", "CreateDefaultData", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            CreateDefaultData = -1
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Adds five label layouts, numbered 1 to 5, for the scale whose Id is ScaleID. Each layout
    ''' fills only some of its fields, using eight-digit code strings, and all five use the height
    ''' value "45". mOk is cleared on entry and set again only after the last AddLabel. It therefore
    ''' tells callers whether all five were passed in without an exception. A failure stops at that
    ''' layout, and the ones before it have already been added.
    ''' </summary>
    Public Function CreateDefaultLabelsPelravio(ScaleID As Long) As Long
        'Vytvorenie nevytvorenie default dát
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "CreateDefaultData", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function
        Try
            mOk = False
            'Libra1
            Dim La As New cLabel
            ' Only the first layout fills the caption texts Text1 to Text9, with Text10 left
            ' empty. The other layouts leave them at whatever cLabel holds by default.
            La.Name = "LIBRA1"
            La.Number = 1
            La.ScaleId = ScaleID
            La.Text1 = "HMOTNOST"
            La.Text2 = "KG"
            La.Text3 = "DATUM BALENIA"
            La.Text4 = "HM.CELKOM"
            La.Text5 = "SPOTREBUJTE DO"
            La.Text6 = "EUR/KG"
            La.Text7 = "CELKOM"
            La.Text8 = "EUR"
            La.Text9 = "J.CENA"
            La.Text10 = ""

            La.PluDescription1 = "00501311"        'Adress()
            La.Weight = "03503611"                'On line 11
            La.Barcode = "00503140"              'On line 40
            La.PackagingDate = "03702701"         'On line 27
            La.FreeText1 = "03703101"
            La.FreeText2 = "04903611"
            La.FreeText3 = "00702701"
            La.LabelHeight = "45"
            La.LabelDescription = "45 mm, Názov, Dátum balenia, Hmotnosť, Čiarový kód"
            ' This first layout is also passed to UpdateLabel after AddLabel; the other four go
            ' only through AddLabel.
            AddLabel(La)
            UpdateLabel(La)
            'Libra2
            Dim La2 As New cLabel
            ' The second layout keeps the first layout's Weight, Barcode, PackagingDate and
            ' FreeText1 to FreeText3 codes. It uses a different PluDescription1 code and adds
            ' PriceOperations, AmountTotal and FreeText6 to FreeText9.
            La2.Name = "LIBRA2"
            La2.Number = 2
            La2.ScaleId = ScaleID
            La2.PluDescription1 = "00500811"        'Adress()
            La2.Weight = "03503611"                'On line 11
            La2.PriceOperations = "02501600"        'On line 15
            La2.AmountTotal = "02502000"          'On line 20
            La2.Barcode = "00503140"              'On line 40
            La2.PackagingDate = "03702701"         'On line 27
            La2.FreeText1 = "03703101"
            La2.FreeText2 = "04903611"
            La2.FreeText3 = "00702701"
            La2.FreeText6 = "04201600"
            La2.FreeText7 = "00702000"
            La2.FreeText8 = "04202000"
            La2.FreeText9 = "00701600"
            La2.LabelHeight = "45"
            La2.LabelDescription = "45 mm, Názov, Dátum balenia, Hmotnosť, Cena, Čiarový kód "

            AddLabel(La2)


            'Libra3
            Dim La3 As New cLabel
            ' Layouts three and four fill PluDescription1 to PluDescription4 with identical codes
            ' in both.
            La3.Name = "LIBRA3"
            La3.Number = 3
            La3.ScaleId = ScaleID
            La3.PluDescription1 = "00500811"        'Adress()
            La3.PluDescription2 = "00501400"        'On line 14
            La3.PluDescription3 = "00501700"        'On line 17
            La3.PluDescription4 = "00502000"        'On line 20
            La3.Weight = "03503611"                'On line 11
            La3.Barcode = "00503140"              'On line 40
            La3.PackagingDate = "03702701"         'On line 27
            La3.FreeText1 = "03703101"
            La3.FreeText2 = "04903611"
            La3.FreeText3 = "00702701"
            La3.LabelHeight = "45"
            La3.LabelDescription = "45 mm, Názov, 3 riadky popisu, Dátum balenia, Hmotnosť, Čiarový kód "

            AddLabel(La3)

            'Libra4
            Dim La4 As New cLabel
            ' The fourth layout differs from the third in its date fields. PackagingDate and
            ' FreeText3 get new codes, while Expiry and FreeText5 take the codes the third layout
            ' uses for PackagingDate and FreeText3.
            La4.Name = "LIBRA4"
            La4.Number = 4
            La4.ScaleId = ScaleID
            La4.PluDescription1 = "00500811"        'Adress()
            La4.PluDescription2 = "00501400"        'On line 14
            La4.PluDescription3 = "00501700"        'On line 17
            La4.PluDescription4 = "00502000"        'On line 20
            La4.Weight = "03503611"                'On line 11
            La4.Barcode = "00503140"              'On line 40
            La4.PackagingDate = "03702401"         'On line 24
            La4.Expiry = "03702701"         'On line 27
            La4.FreeText1 = "03703101"
            La4.FreeText2 = "04903611"
            La4.FreeText3 = "00702401"
            La4.FreeText5 = "00702701"
            La4.LabelHeight = "45"
            La4.LabelDescription = "45 mm, Názov, 3 riadky popisu, Dátum balenia, Dátum spotreby, Hmotnosť, Čiarový kód "
            AddLabel(La4)


            'Libra5
            Dim La5 As New cLabel
            ' The fifth layout sets only Weight and FreeText2, with codes used by none of the
            ' other four.
            La5.Name = "LIBRA5"
            La5.Number = 5
            La5.ScaleId = ScaleID
            La5.Weight = "01002211"                'On line 11
            La5.FreeText2 = "03302211"
            La5.LabelHeight = "45"
            La5.LabelDescription = "45 mm, Iba hmotnosť"
            AddLabel(La5)


            mOk = True
            Return 0
        Catch ex As Exception
            mOk = False
            Call iLog.SaveErrLog("cDatabase.vb", "CreateDefaultLabelsPelravio", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Runs one CREATE TABLE statement per table on a single reused command, then seeds the Version
    ''' table. The order matters because each REFERENCES clause names a table that must already
    ''' exist. Shops comes before everything keyed by ShopID, Sections and Scales before the tables
    ''' pointing at them, Articles before the PLU tables, and Roles before Users. The first failing
    ''' statement jumps to the Catch, so tables made before it remain and later ones are never
    ''' created.
    ''' </summary>
    Private Function CreateTables() As Long
        Dim Result As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "CreateTables", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function


        Try

            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ''Main tables
            EpCom_OleDBCommand.CommandText = "CREATE TABLE Version(ID COUNTER NOT NULL PRIMARY KEY,AppVersion TEXT(10),DBVersion TEXT(10))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Shops(ID COUNTER NOT NULL PRIMARY KEY,Name TEXT(25),Selected BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Sections(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionNumber Long,Name TEXT(25),Adress TEXT(25),Port TEXT(5),Selected BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Scales(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleNumber Long,SectionID Long REFERENCES Sections(ID),Name TEXT(25),Adress TEXT(25),Port TEXT(25),ScaleType Long,CommonScale BIT,Selected BIT, TEXT01 TEXT(25),TEXT02 TEXT(25),TEXT03 TEXT(25),TEXT04 TEXT(25),TEXT05 TEXT(25),TEXT06 TEXT(25),TEXT07 TEXT(25),TEXT08 TEXT(25),TEXT09 TEXT(25),TEXT10 TEXT(25) )"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Labels(ID COUNTER NOT NULL PRIMARY KEY,ScaleID Long REFERENCES Scales(ID),SectionID Long REFERENCES Sections(ID),LabelNumber Long,Name TEXT(25),Selected BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Families(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long REFERENCES Scales(ID),FamilyNumber Long,Name TEXT(25),Selected BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsScales(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long REFERENCES Sections(ID),ScaleID Long REFERENCES Scales(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Articles(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),Code Long,PLU Long,Price Double,Weighed Long,Shelf Long,Font Long,Name Text(25),Tare Double,BestBefore Long,Label Long ,VAT Long,EAN13 Text(13),Description01 Text(25),Description02 Text(25),Description03 Text(25),Description04 Text(25),Description05 Text(25),Description06 Text(25),Description07 Text(25),Description08 Text(25),Description09 Text(25),Description10 Text(25),Description11 Text(25),Description12 Text(25),Description13 Text(25),Description14 Text(25),Description15 Text(25),Description16 Text(25),Description17 Text(25),Description18 Text(25),Description19 Text(25),Description20 Text(25),Font01 Long,Font02 Long,Font03 Long,Font04 Long,Font05 Long,Font06 Long,Font07 Long,Font08 Long,Font09 Long,Font10 Long,Font11 Long,Font12 Long,Font13 Long,Font14 Long,Font15 Long,Font16 Long,Font17 Long,Font18 Long,Font19 Long,Font20 Long,Modified BIT,Selected BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            ' Tables named Scales, Sections or Families followed by a record type are link tables.
            ' Each row ties one scale, section or family to one record of that type by its ID and
            ' also carries ShopID.
            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesPLU(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),ArticleId Long REFERENCES Articles(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsPLU(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),ArticleId Long REFERENCES Articles(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE FamiliesPLU(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),FamilyID Long  REFERENCES Families(ID),ArticleId Long REFERENCES Articles(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()



            EpCom_OleDBCommand.CommandText = "CREATE TABLE Barcodes(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),NetworkSale TEXT(12),NetworkSuper TEXT(12),NetworkMix TEXT(12),NetworkPack1 TEXT(12),NetworkPack2 TEXT(12),LocalSale TEXT(12),LocalSuper TEXT(12),LocalMix TEXT(12),LocalPack1 TEXT(12),LocalPack2 TEXT(12),Selected BIT )"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsBarcodes(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),BarcodesId Long REFERENCES Barcodes(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesBarcodes(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),BarcodesId Long REFERENCES Barcodes(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE VATs(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),VAT01 Long,VAT02 Long,VAT03 Long,VAT04 Long,VAT05 Long,Selected BIT )"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsVATs(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),VATId Long REFERENCES VATs(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesVATs(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),VATId Long REFERENCES VATs(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE HeadingsLegends(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),Heading01 Text(25),Heading02 Text(25),Heading03 Text(25),Heading04 Text(25),Heading05 Text(25),FontH01 Long,FontH02 Long,FontH03 Long,FontH04 Long,FontH05 Long,Legend01 Text(25),Legend02 Text(25),Legend03 Text(25),Legend04 Text(25),Legend05 Text(25),FontL01 Long,FontL02 Long,FontL03 Long,FontL04 Long,FontL05 Long,Selected BIT )"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsHeadingsLegends(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),HeadingsLegendsId Long REFERENCES HeadingsLegends(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesHeadingsLegends(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),HeadingsLegendsId Long REFERENCES HeadingsLegends(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE FreeTexts(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),Freetext01 Text(25),Freetext02 Text(25),Freetext03 Text(25),Freetext04 Text(25),Freetext05 Text(25),Freetext06 Text(25),Freetext07 Text(25),Freetext08 Text(25),Freetext09 Text(25),Freetext10 Text(25), Selected BIT )"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsFreetexts(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),FreetextsId Long REFERENCES Freetexts(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesFreetexts(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),FreetextsId Long REFERENCES Freetexts(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Offers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),Banner Text(100),Offer01 Text(16),Offer02 Text(16),Offer03 Text(16),Offer04 Text(16),Offer05 Text(16),Offer06 Text(16),Offer07 Text(16),Offer08 Text(16),Offer09 Text(16),Offer10 Text(16))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsOffers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),OffersId Long REFERENCES Offers(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesOffers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),OffersId Long REFERENCES Offers(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()


            EpCom_OleDBCommand.CommandText = "CREATE TABLE Roles(ID COUNTER NOT NULL PRIMARY KEY,Name TEXT(50),Selected BIT,Deleted BIT,Operator TEXT(50))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Users(ID COUNTER NOT NULL PRIMARY KEY,Name TEXT(50),Login TEXT(50),Pass TEXT(50),Role LONG REFERENCES Roles(ID),MustChangePW BIT,Locked BIT,ExpiresNever BIT,ExpiresOn DATE,Selected BIT,Deleted BIT,Operator TEXT(50))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE Customers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ClientNumber Long,Name Text(25),Data01 Text(25),Data02 Text(25),Data03 Text(25),Data04 Text(25),Selected BIT,Deleted BIT,Modified BIT)"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE SectionsCustomers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),SectionID Long  REFERENCES Sections(ID),CustomersId Long REFERENCES Customers(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            EpCom_OleDBCommand.CommandText = "CREATE TABLE ScalesCustomers(ID COUNTER NOT NULL PRIMARY KEY,ShopID Long REFERENCES Shops(ID),ScaleID Long  REFERENCES Scales(ID),CustomersId Long REFERENCES Customers(ID))"
            EpCom_OleDBCommand.ExecuteNonQuery()

            ' Seeds the Version row with an empty AppVersion and DBVersion '1.0'. ReadVersion
            ' later reads the row with the highest ID.
            EpCom_OleDBCommand.CommandText = "INSERT INTO Version (AppVersion, DBVersion) VALUES ('','1.0')"
            EpCom_OleDBCommand.ExecuteNonQuery()
            Result = 0

        Catch ex As Exception
            ' Debug.Print writes only in debug builds; the error log call below runs in every
            ' build.
            Debug.Print(ex.Message)
            Call iLog.SaveErrLog("cDatabase.vb", "CreateTables", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Result = -1
        Finally
        End Try
        Return Result
    End Function

#End Region

#Region "Common"

    ''' <summary>
    ''' Reads the Version row with the highest ID into the caller's Version object. That object must
    ''' already exist, because its fields are assigned rather than the variable. OK is True after a
    ''' successful read and False for an empty table or any exception. If no connection is open, the
    ''' function returns 0 without touching Version.
    ''' </summary>
    Public Function ReadVersion(ByRef Version As cVersion) As Long
        'Načítanie verzie aplikácie z databazy
        Dim Result As Long
        If AppLogEnabled Then iLog.SaveAppLog("cDatabase.vb", "ReadVersion", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function

        Try
            EpCom_DataSet = New DataSet
            EpCom_OleDBCommand = New OleDbCommand
            EpCom_OleDBCommand.CommandType = CommandType.Text
            EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

            ' The subquery picks the row with the largest ID, so a database holding several
            ' Version rows reports the newest one.
            EpCom_OleDBCommand.CommandText = "SELECT * FROM Version WHERE ID=(SELECT MAX(ID) FROM Version)"
            EpCom_OleDBDAdapter.SelectCommand = EpCom_OleDBCommand
            EpCom_OleDBDAdapter.Fill(EpCom_DataSet, "Version")
            ' Tables(0) is the "Version" table because EpCom_DataSet was just replaced with a new,
            ' empty DataSet.
            If EpCom_DataSet.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = EpCom_DataSet.Tables(0).Rows(0)

                ' Verziu aplikacie berieme z Application
                With Version
                    ' CStr throws on a Null column, which lands in the Catch and returns -1. The
                    ' empty AppVersion written by CreateTables is a string rather than Null, so it
                    ' reads back as empty.
                    .AppVersion = Trim(CStr(dr.Item("AppVersion")))
                    .DBVersion = Trim(CStr(dr.Item("DBVersion")))
                    .OK = True
                End With
            Else
                ' Verzia neexistuje  tabuľka je asi prázdna
                Version.OK = False
            End If
            Result = 0
        Catch ex As Exception

            Call iLog.SaveErrLog("cDatabase.vb", "ReadVersion", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Result = -1
            Version.OK = False
        Finally
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Makes sure the Version table carries an encrypted data-set ID and sets mDataSetID and
    ''' mCreationDate from it. When GetVersion returns an empty ID, the current date and time is
    ''' encrypted with the fixed key and stored, as text in the current culture's format. Otherwise
    ''' the stored value is reused. Decrypting mDataSetID gives back the time the ID was first
    ''' stamped, which is kept in mCreationDate.
    ''' </summary>
    Private Function CheckDataSetID() As Long
        Dim Result As Long = 0
        If AppLogEnabled Then iLog.SaveAppLog("Access.vb", "CheckDataSetID", "", "", "", Nothing)
        If Not (IsConnected) Then Exit Function

        Try

            Dim xSetsString As String = ""
            Dim xVersionString As String = ""
            Dim xAppVersionString As String = ""
            Dim xDataSetID As String = ""
            ' The same key value is passed as a Long to EncryptSettings and as its text to
            ' DecryptSettings.
            Dim xEncryptPassword As Long = 399094 'default: 399094

            Call GetVersion(xAppVersionString, xSetsString, xVersionString, xDataSetID)
            If IsDBNull(xDataSetID) Or xDataSetID.Length = 0 Then
                Dim MyString As String
                Dim ID As String = Now.ToString

                MyString = EncryptSettings(ID, xEncryptPassword)

                ' The UPDATE has no WHERE clause, so every row of Version gets the same ID. OleDb
                ' binds the ? placeholder by position, so the parameter name given to AddWithValue
                ' plays no part in matching.
                Dim MyComm As String = "UPDATE Version SET DataSetID = ?"

                EpCom_DataSet = New DataSet
                EpCom_OleDBCommand = New OleDbCommand
                EpCom_OleDBCommand.CommandType = CommandType.Text
                EpCom_OleDBCommand.Connection = EpCom_OleDBConnection

                EpCom_OleDBCommand.CommandText = MyComm
                EpCom_OleDBCommand.Parameters.AddWithValue("@DataSetID", MyString)
                EpCom_OleDBCommand.ExecuteNonQuery()
                mDataSetID = MyString
            Else
                mDataSetID = xDataSetID

            End If

            ' A failed decryption is swallowed here. mCreationDate keeps its previous value and
            ' the function still returns 0.
            Try
                mCreationDate = DecryptSettings(mDataSetID, xEncryptPassword.ToString)
            Catch ex As Exception

            End Try
            Result = 0
        Catch ex As Exception
            ' Errors before the decryption step clear mOk and return -1 directly from this Catch.
            mOk = False
            Call iLog.SaveErrLog("Access.vb", "CheckDataSetID", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
        Return Result

    End Function

#End Region


#End Region

#Region "Private Methods"

#End Region

#Region "Shared Methods"

#End Region

End Class
