' Drives one weighing indicator over a serial port using a line-based text protocol: each request
' is a comma-separated command ending in CR LF, and each reply is read by polling the port until a
' CR LF arrives or ErrorTime (5000 ms) passes. RequestScale asks for the firmware name and picks
' the matching IndicatorTemplate from IndicatorModelsAvailable. The write methods then search that
' template's DatabasesAvailable for a database type to get the indicator's database index, and
' send WREC records, each with a sum-mod-256 checksum. Port, Command, Instring, Response, Writing,
' Receiving and mERR are fields shared by every method, so only one exchange can run at a time.
' Results are Long codes: 0 for success, 200 or 201 for an unexpected reply, and -1 for a timeout,
' a missing database or a logged exception.
Option Strict Off

Imports System.Drawing.Color
Imports Pelbenix.Sw.Sms.DallazaScale
Imports System
Imports System.ComponentModel
Imports System.Threading
Imports iLogLibrary
Imports System.Array

''' <summary>
''' Holds the serial settings, the connected indicator's template and the lists sent to it. The
''' constructor fixes the template to the EGT-AF05 model until RequestScale or ChangeIndicatorType
''' replaces it.
''' </summary>
Public Class DallazaScale



    Public Sub New()
        MyBase.New()


        ' The return code of Initialize is discarded here, so a failure during construction shows
        ' only through OK and the iLog entry.
        Call Initialize()

    End Sub

    ''' <summary>
    ''' Tags the exchange in progress through the Writing and Receiving fields. A method sets both
    ''' before it writes, and resets both to None once a CR LF-terminated reply has been read.
    ''' </summary>
    Public Enum DataType
        None
        ArticleBasicWrite
        ArticleBasicRead
        ArticleDelete
        ArticleVAT
        VAT
        DateTime
        HeadingsLegend
        Barcodes
        Logo
        ArticleEAN13
        ScaleVersion
        ArticleDescription5Read
        ArticleDescription10Write
        Article10
        Article5Read
        Label
        TextsFree
        HeadingTexts
        PackingDate
        LotNumber
        RequestScale
        CloseScale
        Tare
    End Enum

    Public Enum MemoryAllocationModes
        None
        ProductsOnly
        FixedProducts
        FixedIngredients
        Dynamic
    End Enum

    Public Enum IndicatorTypes
        None
        E_AF01
        E_AF02
        E_AF03
        E_AF04
        E_AF05
        E_AF08
        E_BATCH
        E_BATCH1
        E_CHECK
        EGT_AF01
        EGT_AF02
        EGT_AF03
        EGT_AF04
        EGT_AF05
        EGT_AF08
        EGT_BATCH
        EGT_BATCH1
        EGT_CHECK
    End Enum

    ''' <summary>
    ''' Compared with DatabaseTemplate.DbType when a method searches the connected template's
    ''' DatabasesAvailable. The first entry of the wanted type supplies the database index sent in
    ''' each WREC command, and MAX_ProductsCount and MAX_IngredientsCount read its RecordsCount.
    ''' </summary>
    Public Enum DatabaseTypes
        None
        PRODUCTS_DB
        INGREDIENTS_DB
        INPUT_TEXT_DB
        TARE_DB
        CUSTOMER_DB
        VEHICLE_DB
        OPERATOR_DB
        ARTICLE_DB
        SUPPLIER_DB
        CARDS_DB
        PROGRESSIVE_DB
        MATERIAL_DB
        FORMULA_DB
        ACTIVITY_DB
        DATAS_DB
    End Enum

    Dim mId As Long
    Dim mOk As Boolean = False
    Dim mVersion As String = "1.0.0.0"
    Dim mKey As String = ""
    Dim mName As String = ""
    ''' <summary>
    ''' Set by Initialize and replaced by ChangeIndicatorType or by RequestScale when the firmware
    ''' name matches a model. Every database lookup in this class loops over its DatabasesAvailable.
    ''' </summary>
    Dim mConnectedIndicator As IndicatorTemplate
    Dim mIngredients As Ingredients = New Ingredients()
    Dim mArticles As cArticles = New cArticles()
    Dim mIndicatorModelsAvailable As IndicatorModels = New IndicatorModels()

    Dim mScaleNumber As String = "01"
    ''' <summary>
    ''' Serial defaults are COM2, 9600 baud, 8 data bits, no parity and one stop bit. They are
    ''' copied into Port only at the moment a method opens it.
    ''' </summary>
    Dim mPortName As String = "COM2"
    Dim mBaudRate As Int32 = 9600
    Dim mParity As System.IO.Ports.Parity = IO.Ports.Parity.None
    Dim mDataBits As Int32 = 8
    Dim mStopBits As System.IO.Ports.StopBits = IO.Ports.StopBits.One
    Dim mMemoryMode As MemoryAllocationModes = MemoryAllocationModes.ProductsOnly
    ''' <summary>
    ''' A stored count, kept apart from MAX_ProductsCount, which comes from the connected template.
    ''' The clear methods here use the counts of the cScale passed to them instead.
    ''' </summary>
    Dim mProductsCount As Int32 = 1000
    Dim mIngredientsCount As Int32 = 0

    ''' <summary>
    ''' WriteTares reads these by 1-based index, from 1 to Count, when it is asked to send the
    ''' internal tares.
    ''' </summary>
    Dim mTares As cTare = New cTare(300)


    ''' <summary>
    ''' One SerialPort is reused by every exchange. WriteTares and the two clear methods close it
    ''' when they finish, while RequestScale, SendArticle and SendCustomer leave it open for the
    ''' next call.
    ''' </summary>
    Private WithEvents Port As New System.IO.Ports.SerialPort
    Private WithEvents Writer As New System.Windows.Forms.Timer
    Private WithEvents Reader As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Tick counts in milliseconds from My.Computer.Clock.TickCount. ElapsedTime is their
    ''' difference, and every wait loop gives up once it exceeds ErrorTime.
    ''' </summary>
    Private TimeOne As Int32
    Private TimeTwo As Int32
    Private ElapsedTime As Int32
    Private ErrorTime As Int32 = 5000
    Private Receiving As DataType = DataType.None
    Private Writing As DataType = DataType.None

    ''' <summary>
    ''' Command holds the outgoing text. The WREC methods start it as the bare keyword, and
    ''' SendArticle and SendCustomer extend it with the database index and slot. Instring gathers
    ''' raw received text across polls until CR LF appears, and Response is that text without its
    ''' last two characters.
    ''' </summary>
    Private Command As String = ""
    Private Instring As String = ""
    Private Response As String = ""
    Private ResponseChecksum As String = ""
    Private CommandChecksum As String = ""

    Private STX As Char = Chr(2)
    Private ETX As Char = Chr(3)
    Private NULL As Char = Chr(0)
    ''' <summary>
    ''' CR followed by LF ends every command sent, and finding that pair in Instring is the
    ''' condition that ends each polling loop.
    ''' </summary>
    Private CR As Char = Chr(13)
    Private LF As Char = Chr(10)

    Private CRpos As Int32 = 0
    ''' <summary>
    ''' Status code held as a string. Methods return it through a Long result under Option Strict
    ''' Off, so "0", "200" and "201" become 0, 200 and 201. Each public exchange method resets it at
    ''' its start.
    ''' </summary>
    Dim mERR As String = ""



    ''' <summary>
    ''' Initializes the class: local variables are initially set to a known value.
    ''' </summary>
    ''' <returns>An integer: 0 if initialization is succesful, negative value otherwise</returns>
    ''' <remarks></remarks>
    Private Function Initialize() As Long
        Try

            Call PerformLocalization()

            ' Default model until RequestScale recognises the connected one. The same name is what
            ' ToString returns.
            mName = "EGT-AF05"
            mConnectedIndicator = New IndicatorTemplate(mName, "")


        Catch ex As Exception
            ' Every method in this class catches the same way: OK is set False, the error is
            ' written through iLog.SaveErrLog with machine, user, source and message, and the
            ' method returns its failure value.
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("DallazaScale.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' This field is Shared, so changing it changes the text cut-off for every DallazaScale at once.
    ''' </summary>
    Public Shared mMaxTextLength_DallazaArgeo As Int32 = 30
    Private Function PerformLocalization() As Long

        Try


        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("DallazaScale.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try
        Return 0
    End Function

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property


    ''' <summary>
    ''' Starts False and is set False again by every catch in this class; only a caller's Set makes
    ''' it True. A caller that wants to detect failures therefore sets it True before calling and
    ''' checks it afterwards.
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property


    Public ReadOnly Property Version() As String
        Get
            Return (mVersion)
        End Get
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property


    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(value As String)
            mKey = value
        End Set
    End Property

#Region "Properties"

    '-----------------------------------------------------------------------------
    ' PROPERTIES
    '-----------------------------------------------------------------------------


    Public Property Tares() As cTare
        Get
            Return mTares
        End Get

        Set(ByVal value As cTare)
            mTares = value
        End Set
    End Property


    ''' <summary>
    ''' Read-only view of the shared cut-off. Changing the limit goes through the public Shared
    ''' field itself, which affects every instance.
    ''' </summary>
    Public Shared ReadOnly Property MaxTextLength_DallazaArgeo() As Integer
        Get
            Return mMaxTextLength_DallazaArgeo
        End Get
    End Property


    ''' <summary>
    ''' Returns the RecordsCount of the first INGREDIENTS_DB entry in the connected template, or 0
    ''' when there is none. The Return inside the loop leaves at once, so the check after the loop
    ''' runs only when no entry matched.
    ''' </summary>
    Public ReadOnly Property MAX_IngredientsCount() As Integer
        Get
            Dim tmpDB As DatabaseTemplate
            Dim isDb_INGREDIENTS_DB_Found As Boolean = False
            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.INGREDIENTS_DB Then
                    isDb_INGREDIENTS_DB_Found = True
                    Return tmpDB.RecordsCount
                End If
            Next
            If isDb_INGREDIENTS_DB_Found = False Then
                Return 0
            End If
        End Get
    End Property


    ''' <summary>
    ''' Same search as MAX_IngredientsCount, for PRODUCTS_DB. The value follows whichever template
    ''' is connected, so it can change after RequestScale or ChangeIndicatorType.
    ''' </summary>
    Public ReadOnly Property MAX_ProductsCount() As Integer
        Get
            Dim tmpDB As DatabaseTemplate
            Dim isDb_PRODUCTS_DB_Found As Boolean = False
            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.PRODUCTS_DB Then
                    isDb_PRODUCTS_DB_Found = True
                    Return tmpDB.RecordsCount
                End If
            Next
            If isDb_PRODUCTS_DB_Found = False Then
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' A plain stored value. It is not tied to MAX_IngredientsCount or to the length of the
    ''' Ingredients list.
    ''' </summary>
    Public Property IngredientsCount() As Integer
        Get
            Return (mIngredientsCount)
        End Get
        Set(ByVal value As Integer)
            mIngredientsCount = value
        End Set
    End Property


    Public Property ProductsCount() As Integer
        Get
            Return (mProductsCount)
        End Get
        Set(ByVal value As Integer)
            mProductsCount = value
        End Set
    End Property


    Public Property MemoryMode() As MemoryAllocationModes
        Get
            Return Me.mMemoryMode
        End Get

        Set(ByVal value As MemoryAllocationModes)
            Me.mMemoryMode = value
        End Set
    End Property


    ''' <summary>
    ''' Read-only here; only RequestScale and ChangeIndicatorType replace the template behind it.
    ''' </summary>
    Public ReadOnly Property ConnectedIndicator() As IndicatorTemplate
        Get
            Return (mConnectedIndicator)
        End Get
    End Property

    ''' <summary>
    ''' Candidate templates that SelectIndicatorType matches against the firmware name by their
    ''' FwName.
    ''' </summary>
    Public ReadOnly Property IndicatorModelsAvailable() As IndicatorModels
        Get
            Return (mIndicatorModelsAvailable)
        End Get
    End Property

    ''' <summary>
    ''' Gets/sets the ingredients list.
    ''' </summary>
    ''' <value>An <see cref="Ingredients">Ingredients</see> that is the list of the present/desired ingredients.</value>
    ''' <remarks>The <see cref="Ingredients">Ingredients</see> object contains, in its List property, the list of ingredients.</remarks>
    Public Property Ingredients() As Ingredients
        Get
            Return (Me.mIngredients)
        End Get
        Set(ByVal value As Ingredients)
            Me.mIngredients = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the products list.
    ''' </summary>
    ''' <value>A <see cref="Articles">Articles</see> that is the list of the present/desired products.</value>
    ''' <remarks>The <see cref="Articles">Articles</see> object contains, in its List property, the list of products.</remarks>
    Public Property Articles() As cArticles
        Get
            Return (Me.mArticles)
        End Get
        Set(ByVal value As cArticles)
            Me.mArticles = value
        End Set
    End Property

    ''' <summary>
    ''' Settings stored through these properties reach Port only when a method opens it.
    ''' RequestScale also closes an open port whose name differs from mPortName.
    ''' </summary>
    Public Property PortName() As String
        Get
            Return mPortName
        End Get
        Set(value As String)
            mPortName = value
        End Set
    End Property


    Public Property BaudRate() As Int32
        Get
            Return mBaudRate
        End Get
        Set(value As Int32)
            mBaudRate = value
        End Set
    End Property


    Public Property Parity() As System.IO.Ports.Parity
        Get
            Return mParity
        End Get
        Set(value As System.IO.Ports.Parity)
            mParity = value
        End Set
    End Property


    Public Property DataBits() As Int32
        Get
            Return mDataBits
        End Get
        Set(value As Int32)
            mDataBits = value
        End Set
    End Property


    Public Property StopBits() As System.IO.Ports.StopBits
        Get
            Return mStopBits
        End Get
        Set(value As System.IO.Ports.StopBits)
            mStopBits = value
        End Set
    End Property


#End Region

    '-----------------------------------------------------------------------------
    ' PUBLIC METHODS
    '-----------------------------------------------------------------------------

    Public Overrides Function ToString() As String
        ' Returns the model name. RequestScale leaves that name unchanged even when it swaps the
        ' template for the recognised one.
        Return (mName)
    End Function


    ''' <summary>
    ''' Performs a shallow copy of the current DallazaScale.
    ''' </summary>
    ''' <returns>The copy of the current DallazaScale</returns>
    Public Function Copy() As DallazaScale
        Try

            ' MemberwiseClone copies field references, so the copy shares Port, the timers, the
            ' lists and the template with this instance. Opening or closing the port through
            ' either one affects both.
            Copy = CType(MemberwiseClone(), DallazaScale)

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("DallazaScale.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Copy = Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Performs a set of tasks to debug the class activity.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>At present time it's just a skeleton, but it will be used in the future, for testing purposes.</remarks>
    Private Function PerformDebugReport() As Long
        Try

            Debug.Print("DallazaScale.vb")

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("DallazaScale.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Builds a fresh template from the given name, as Initialize does, without looking in
    ''' IndicatorModelsAvailable, and renames the scale to that name. Returns 0, or -1 when building
    ''' the template throws.
    ''' </summary>
    Public Function ChangeIndicatorType(ByVal Type As String) As Long
        Try

            Call PerformLocalization()

            mName = Type
            mConnectedIndicator = New IndicatorTemplate(mName, "")

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("DallazaScale.vb", "ChangeIndicatorType", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Sends VER and waits up to ErrorTime for one CR LF-terminated reply. Returns 0 when the
    ''' reply's third field names a known model; 200 when the reply does not have three fields, does
    ''' not start with VER, or names an unknown model; and -1 on timeout, an unopened port or an
    ''' exception.
    ''' </summary>
    Public Function RequestScale() As Long


        Try
            ' Under Option Strict Off the one-character string converts to a Char array, giving
            ' the single comma delimiter that Split uses.
            Dim tmpSplitCharArray As Char() = ","
            Dim tmpSplitArray As String()


            ' Starts at -1, so only a parsed reply sets 0 or 200. A timeout returns -1 directly
            ' without touching it.
            mERR = "-1"

            ' A reply that is accepted has the form VER,a,b, where b after Trim must equal the
            ' FwName of one of the available models.
            Command = "VER" & CR & LF
            Writing = DataType.RequestScale


            ' Port settings are applied only when the port is closed. Changing BaudRate while it
            ' is open takes effect only after some method closes it; a job for a scale on another
            ' port closes it here.
            If Port.IsOpen AndAlso Port.PortName <> mPortName Then Port.Close()
            If Not Port.IsOpen Then
                Port.PortName = mPortName
                Port.BaudRate = mBaudRate
                Port.Parity = mParity
                Port.DataBits = mDataBits
                Port.StopBits = mStopBits
                Port.Open()
            End If

            If Port.IsOpen Then

                Receiving = DataType.RequestScale
                Port.Write(Command)

                ' Polling order: the elapsed time is checked first, then any waiting bytes are
                ' appended to Instring, then Instring is searched for CR LF. InStr is 1-based, so
                ' CRpos stays 0 until the pair arrives.
                TimeOne = My.Computer.Clock.TickCount
                Do

                    TimeTwo = My.Computer.Clock.TickCount

                    ElapsedTime = TimeTwo - TimeOne
                    ' On timeout the method returns -1 at once. Text already gathered stays in
                    ' Instring, and Writing and Receiving keep their RequestScale tags.
                    If ElapsedTime > ErrorTime Then Return -1

                    If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                    CRpos = InStr(Instring, CR & LF)
                    If CRpos > 0 Then
                        Writing = DataType.None
                        Receiving = DataType.None

                        ' Drops the last two characters, which are the CR LF when the reply ends
                        ' there. Instring is then emptied so that the next exchange starts from
                        ' nothing.
                        Response = Instring.Substring(0, Instring.Length - 2)
                        Instring = ""

                        Rem Inivio: stringa ricevuta dalla pesa in equilibrio
                        Rem       : VER,<rev1>,<rev2>[CR,LF]

                        Try
                            tmpSplitArray = Response.Split(tmpSplitCharArray)

                        Catch ex As Exception

                        End Try


                        ' Exactly three comma-separated fields are required. For example, VER,a,b
                        ' splits into three parts, and b, trimmed, is the name that is looked up.
                        If tmpSplitArray.Count = 3 Then

                            If UCase(tmpSplitArray(0)) = "VER" Then

                                ' SelectIndicatorType returns Nothing for an unknown firmware
                                ' name; the template stays as it was then, since the loops over
                                ' DatabasesAvailable in this class need one.
                                Dim Indicator As IndicatorTemplate = SelectIndicatorType(Trim(tmpSplitArray(2)))

                                If Not IsNothing(Indicator) Then
                                    mConnectedIndicator = Indicator
                                    mERR = "0"
                                Else
                                    mERR = "200"
                                End If

                            Else
                                mERR = "200"
                            End If

                        Else
                            mERR = "200"
                        End If

                        Exit Do
                    End If

                    ' DoEvents lets the window process its messages during the busy wait, so the
                    ' interface stays responsive while the scale answers.
                    System.Windows.Forms.Application.DoEvents()

                Loop While CRpos <= 0

                ' mERR is a string here. Option Strict Off converts it to the Long result, for
                ' example "200" to 200.
                Return mERR
            Else
                Return (-1)
            End If

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            ' Logged under the name cDallazaArgeo.vb and with PublicVariables.AppUser.Name,
            ' whereas Initialize logs the Windows user.
            iLog.SaveErrLog("cDallazaArgeo.vb", "RequestScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try


    End Function


    ''' <summary>
    ''' Writes tares to the connected TARE_DB at slots 1 onward. By default it sends ten values from
    ''' Scale.Tares; when SendInternalTares is True it sends every entry of this instance's Tares
    ''' and shows a crstatus progress form. It closes the port at the end and returns mERR, or -1
    ''' when no TARE_DB exists or an exception occurs.
    ''' </summary>
    Public Function WriteTares(ByVal Scale As cScale, Optional ByVal SendInternalTares As Boolean = False) As Long

        Try
            Dim tmpSplitCharArray As Char() = ","
            Dim tmpSplitArray As String()

            mERR = "0"


            Command = "WREC"


            Dim tmpDB As DatabaseTemplate


            Dim tmpDBTare As String = ""
            Dim tmpDBTare_DB_INDEX As Int32 = -1

            Dim isDb_TARE_DB_Found As Boolean = False


            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.TARE_DB Then
                    tmpDBTare_DB_INDEX = tmpDB.DbIndexInIndicator
                    isDb_TARE_DB_Found = True
                    Exit For
                End If
            Next


            Dim f As New crstatus


            If isDb_TARE_DB_Found Then
                ' Without SendInternalTares the count is fixed at ten, so Scale.Tares must accept
                ' the indices 1 to 10.
                Dim tmpTareSelected = 10
                If SendInternalTares = True Then
                    tmpTareSelected = mTares.Count

                    f.Show()
                End If

                For i = 1 To tmpTareSelected

                    ' The percentage divides by the count plus one, so it stays below 100. With 10
                    ' tares, i = 1 gives Int(100 / 11) = 9 and i = 10 gives Int(1000 / 11) = 90.
                    f.SetProgressValue("Import ", CInt(Int(i * 100 / (tmpTareSelected + 1))), i, tmpTareSelected)
                    System.Windows.Forms.Application.DoEvents()


                    Dim TareString As String = ""

                    ' Decimal places come from the global settings when the selected scale uses
                    ' the global weight decimal point, and otherwise from that scale's own value.
                    ' Both read EpCom.SelectedScale, not the Scale argument.
                    Dim DecPlace = 0
                    If EpCom.SelectedScale.UseGlobalDecPlaceForWeight = True Then
                        DecPlace = EpCom.Settings.WeightDecimalPoint
                    Else
                        DecPlace = EpCom.SelectedScale.DecimalPlaceWeight
                    End If

                    If SendInternalTares = True Then
                        ' Tares are stored as whole numbers and scaled down. With DecPlace 3, a
                        ' tare of 1500 becomes 1.5, which is formatted to three decimals with a
                        ' leading zero kept below 1; commas become dots and a semicolon is
                        ' appended, giving 1.500;.
                        TareString = Replace(FormatNumber(CInt(mTares(i)) / (10 ^ DecPlace), DecPlace, TriState.True, TriState.UseDefault, TriState.UseDefault), ",", ".") & ";"
                    Else
                        TareString = Replace(FormatNumber(CInt(Scale.Tares(i)) / (10 ^ DecPlace), DecPlace, TriState.True, TriState.UseDefault, TriState.UseDefault), ",", ".") & ";"
                    End If

                    ' The checksum sums the character codes of the payload only, takes the result
                    ' mod 256, and sends it as two upper-case hex digits. For 1.500; the codes 49,
                    ' 46, 53, 48, 48 and 59 sum to 303, and 303 mod 256 = 47, sent as 2F.
                    Dim Checksum_HEX As Int32 = 0

                    For j = 0 To TareString.Length - 1
                        Checksum_HEX = Checksum_HEX + Asc(TareString.Substring(j, 1))
                    Next

                    Checksum_HEX = Checksum_HEX Mod 256

                    Dim ChecksumString As String = Checksum_HEX.ToString("X2")


                    Dim fullMessage As String = ""

                    ' The full line is WREC, database index, four-digit slot, payload, checksum
                    ' and CR LF. Slot 3 holding the tare above, in a database of index 2, reads
                    ' WREC,2,0003,1.500;,2F.
                    fullMessage = Command & "," & Trim(tmpDBTare_DB_INDEX.ToString) & "," & i.ToString("0000") & "," & TareString & "," & Checksum_HEX.ToString("X2") & CR & LF

                    Writing = DataType.Tare

                    If Not Port.IsOpen Then
                        Port.PortName = mPortName
                        Port.BaudRate = mBaudRate
                        Port.Parity = mParity
                        Port.DataBits = mDataBits
                        Port.StopBits = mStopBits
                        Port.Open()
                    End If


                    If Port.IsOpen Then

                        Receiving = DataType.Tare


                        Port.Write(fullMessage)


                        TimeOne = My.Computer.Clock.TickCount
                        Do
                            TimeTwo = My.Computer.Clock.TickCount

                            ElapsedTime = TimeTwo - TimeOne
                            If ElapsedTime > ErrorTime Then
                                ' A timeout jumps straight to L_ERR, so the remaining tares in the
                                ' loop are not sent.
                                GoTo L_ERR
                            End If

                            If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                            CRpos = InStr(Instring, CR & LF)
                            If CRpos > 0 Then
                                Writing = DataType.None
                                Receiving = DataType.None

                                Response = Instring.Substring(0, Instring.Length - 2)
                                Instring = ""


                                Try
                                    tmpSplitArray = Response.Split(tmpSplitCharArray)
                                Catch ex As Exception

                                End Try


                                If tmpSplitArray.Count = 3 Then

                                    If UCase(tmpSplitArray(0)) = "WREC" Then

                                        ' The acknowledgement must echo the slot as four digits in
                                        ' its third field, such as WREC,2,0003 for slot 3. Any
                                        ' other reply sets 201, and the loop still moves on to the
                                        ' next tare.
                                        If UCase(tmpSplitArray(2)) = i.ToString("0000") Then
                                        Else
                                            mERR = "201"
                                        End If

                                    Else
                                        mERR = "201"
                                    End If

                                Else
                                    mERR = "201"
                                End If

                                Exit Do
                            End If

                            System.Windows.Forms.Application.DoEvents()

                        Loop While CRpos <= 0

                    End If
                Next
L_ERR:
                WriteTares = mERR
            Else
                WriteTares = -1
            End If

            ' The port is closed after the tares, including after a timeout, because L_ERR lands
            ' before this line.
            If Port.IsOpen Then Port.Close()

            If SendInternalTares = True Then
                f.Close()
            End If

        Catch ex As Exception
            If Port.IsOpen Then Port.Close()
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "WriteTares", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.StackTrace, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Overwrites every product slot from 1 to Scale.MAXProductsCount in the connected PRODUCTS_DB
    ''' with the payload NULL, one acknowledged WREC at a time. Progress is shown in a bar laid over
    ''' the itemX row of frmMain.lvProgress and in the status strip. It closes the port and returns
    ''' mERR, or -1 when no PRODUCTS_DB exists or an exception occurs.
    ''' </summary>
    Public Function ClearAllPlusInScale(ByVal Scale As cScale, ByVal itemX As ListViewItem) As Long

        Try

            'Declarations
            Dim Progress As Int64 = 0
            Dim Prg As New ProgressBar
            Dim Mh As Rectangle
            ' The bar occupies the third column of the row: it starts after columns 0 and 1 and
            ' takes column 2's width and the row's height. With widths 120 and 80 it is placed 200
            ' pixels right of the row's left edge.
            Mh = itemX.Bounds
            Mh.Width = (frmMain.lvProgress.Columns(2).Width)
            Mh.X = Mh.X + (frmMain.lvProgress.Columns(1).Width) + (frmMain.lvProgress.Columns(0).Width)
            Prg.Parent = frmMain.lvProgress
            Prg.SetBounds(Mh.X, Mh.Y, Mh.Width, Mh.Height)
            Prg.Style = ProgressBarStyle.Continuous
            Prg.Visible = True
            frmMain.Cursor = Cursors.Default


            ' Uses the cScale's MAXProductsCount, not this class's MAX_ProductsCount, as both the
            ' loop bound and the bar maximum, so Progress ends exactly at Maximum.
            Prg.Maximum = Scale.MAXProductsCount
            Dim MaxProdCount As Int64 = Scale.MAXProductsCount

            Prg.Value = Progress
            'Inizialize Status to OK
            mERR = "0"


            Command = "WREC"


            Dim tmpDBArticle As String = ""
            Dim tmpDBArticle_DB_INDEX As Int32 = -1

            Dim isDb_PRODUCTS_DB_Found As Boolean = False


            Dim tmpDB As DatabaseTemplate
            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.PRODUCTS_DB Then
                    tmpDBArticle_DB_INDEX = tmpDB.DbIndexInIndicator
                    isDb_PRODUCTS_DB_Found = True
                    Exit For
                End If
            Next


            If isDb_PRODUCTS_DB_Found Then


                For p = 1 To Scale.MAXProductsCount

                    Progress = Progress + 1
                    frmMain.tsSlItems.Text = Progress.ToString

                    Dim tmpProduct As String = ""

                    ' Every slot gets the same payload, so its checksum never changes. N, U, L and
                    ' L are 78 + 85 + 76 + 76 = 315, and 315 mod 256 = 59, hex 3B, so slot 1 is
                    ' sent as WREC,<index>,0001,NULL,3B.
                    tmpProduct = "NULL"

                    Dim Checksum_HEX As Int32 = 0

                    For j = 0 To tmpProduct.Length - 1
                        Checksum_HEX = Checksum_HEX + Asc(tmpProduct.Substring(j, 1))
                    Next

                    Checksum_HEX = Checksum_HEX Mod 256

                    Dim ChecksumString As String = Checksum_HEX.ToString("X2")


                    Dim fullMessage As String = ""

                    fullMessage = Command & "," & Trim(tmpDBArticle_DB_INDEX.ToString) & "," & p.ToString("0000") & "," & tmpProduct & "," & Checksum_HEX.ToString("X2") & CR & LF


                    ' The tags reuse the article values; here they only mark that a write and its
                    ' reply are in progress.
                    Writing = DataType.ArticleBasicWrite

                    If Not Port.IsOpen Then
                        Port.PortName = mPortName
                        Port.BaudRate = mBaudRate
                        Port.Parity = mParity
                        Port.DataBits = mDataBits
                        Port.StopBits = mStopBits
                        Port.Open()
                    End If


                    If Port.IsOpen Then

                        Receiving = DataType.ArticleBasicRead


                        Port.Write(fullMessage)


                        TimeOne = My.Computer.Clock.TickCount
                        Do
                            TimeTwo = My.Computer.Clock.TickCount

                            ElapsedTime = TimeTwo - TimeOne
                            ' A timeout ends the wait for this slot only. The For loop then goes
                            ' on to the next slot and updates the progress as usual.
                            If ElapsedTime > ErrorTime Then
                                ClearAllPlusInScale = -1
                                Exit Do
                            End If

                            If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                            CRpos = InStr(Instring, CR & LF)
                            If CRpos > 0 Then
                                Writing = DataType.None
                                Receiving = DataType.None

                                Rem Invio stringa ricevuta dalla pesa 
                                Rem       : WREC,<dbindex>,<slot>[CR,LF]
                                Dim tmpSplitCharArray As Char() = ","
                                Dim tmpSplitArray As String()

                                Response = Instring.Substring(0, Instring.Length - 2)
                                Instring = ""

                                Try
                                    tmpSplitArray = Response.Split(tmpSplitCharArray)
                                Catch ex As Exception

                                End Try


                                If tmpSplitArray.Count = 3 Then

                                    If UCase(tmpSplitArray(0)) = "WREC" Then

                                        If UCase(tmpSplitArray(2)) = p.ToString("0000") Then
                                        Else
                                            mERR = "201"
                                        End If

                                    Else
                                        mERR = "201"
                                    End If

                                Else
                                    mERR = "201"
                                End If

                                Exit Do
                            End If

                            System.Windows.Forms.Application.DoEvents()

                        Loop While CRpos <= 0

                    End If


                    'Progress bar section
                    frmMain.tsslblStatus.Text = EpCom.MUI.UiText(1564) & "  " & Progress.ToString & " / " & MaxProdCount.ToString
                    Prg.Value = Progress
                Next

                ' mERR stays 201 once any reply is wrong, since no later slot resets it. It is 0
                ' only when every reply that arrived echoed its slot.
                ClearAllPlusInScale = mERR
            Else
                ClearAllPlusInScale = -1
            End If
            ' Hiding the bar is wrapped in its own Try, so a UI error here does not skip closing
            ' the port below.
            Try
                frmMain.tsslblStatus.Text = ""

                Prg.Visible = False
                Prg = Nothing

            Catch ex As Exception

            End Try

            If Port.IsOpen Then Port.Close()

        Catch ex As Exception
            If Port.IsOpen Then Port.Close()
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "ClearAllPlusInScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Works like ClearAllPlusInScale, but over slots 0 to Scale.MAXIngredientsCount - 1 of
    ''' INGREDIENTS_DB, the slots that the ingredients are allocated to.
    ''' </summary>
    Public Function ClearAllIngredientsInScale(ByVal Scale As cScale, ByVal itemX As ListViewItem) As Long

        Try

            'Declarations
            Dim Progress As Int64 = 0
            Dim Prg As New ProgressBar
            Dim Mh As Rectangle
            Mh = itemX.Bounds
            Mh.Width = (frmMain.lvProgress.Columns(2).Width)
            Mh.X = Mh.X + (frmMain.lvProgress.Columns(1).Width) + (frmMain.lvProgress.Columns(0).Width)
            Prg.Parent = frmMain.lvProgress
            Prg.SetBounds(Mh.X, Mh.Y, Mh.Width, Mh.Height)
            Prg.Style = ProgressBarStyle.Continuous
            Prg.Visible = True
            frmMain.Cursor = Cursors.Default

            Prg.Maximum = Scale.MAXIngredientsCount
            Dim MaxIngCount As Int64 = Scale.MAXIngredientsCount
            Prg.Value = Progress

            'Inizialize Status to OK
            mERR = "0"


            Command = "WREC"


            Dim tmpDBIngredient As String = ""
            Dim tmpDBIngredient_DB_INDEX As Int32 = -1

            Dim isDb_INGREDIENTS_DB_Found As Boolean = False

            Dim tmpDB As DatabaseTemplate
            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.INGREDIENTS_DB Then
                    tmpDBIngredient_DB_INDEX = tmpDB.DbIndexInIndicator
                    isDb_INGREDIENTS_DB_Found = True
                    Exit For
                End If
            Next


            If isDb_INGREDIENTS_DB_Found Then
                ' Slots here are 0-based, from 0 to MAXIngredientsCount - 1, while product slots
                ' start at 1. With a count of 500, the last slot sent is 0499.
                For Ing = 0 To Scale.MAXIngredientsCount - 1

                    Progress = Progress + 1
                    frmMain.tsSlItems.Text = Progress.ToString
                    'Building the substring

                    Dim tmpIngredient As String = ""

                    tmpIngredient = "NULL"

                    Dim Checksum_HEX As Int32 = 0

                    For j = 0 To tmpIngredient.Length - 1
                        Checksum_HEX = Checksum_HEX + Asc(tmpIngredient.Substring(j, 1))
                    Next

                    Checksum_HEX = Checksum_HEX Mod 256

                    Dim ChecksumString As String = Checksum_HEX.ToString("X2")

                    Dim fullMessage As String = ""

                    fullMessage = Command & "," & Trim(tmpDBIngredient_DB_INDEX.ToString) & "," & Ing.ToString("0000") & "," & tmpIngredient & "," & Checksum_HEX.ToString("X2") & CR & LF

                    Writing = DataType.ArticleBasicWrite

                    If Not Port.IsOpen Then
                        Port.PortName = mPortName
                        Port.BaudRate = mBaudRate
                        Port.Parity = mParity
                        Port.DataBits = mDataBits
                        Port.StopBits = mStopBits
                        Port.Open()
                    End If

                    If Port.IsOpen Then

                        Receiving = DataType.ArticleBasicRead


                        Port.Write(fullMessage)


                        TimeOne = My.Computer.Clock.TickCount
                        Do
                            TimeTwo = My.Computer.Clock.TickCount

                            ElapsedTime = TimeTwo - TimeOne
                            If ElapsedTime > ErrorTime Then
                                ClearAllIngredientsInScale = -1
                                Exit Do
                            End If

                            If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                            CRpos = InStr(Instring, CR & LF)
                            If CRpos > 0 Then
                                Writing = DataType.None
                                Receiving = DataType.None

                                Rem Invio stringa ricevuta dalla pesa 
                                Rem       : WREC,<dbindex>,<slot>[CR,LF]
                                Dim tmpSplitCharArray As Char() = ","
                                Dim tmpSplitArray As String()

                                Response = Instring.Substring(0, Instring.Length - 2)
                                Instring = ""

                                Try
                                    tmpSplitArray = Response.Split(tmpSplitCharArray)
                                Catch ex As Exception

                                End Try


                                If tmpSplitArray.Count = 3 Then

                                    If UCase(tmpSplitArray(0)) = "WREC" Then

                                        If UCase(tmpSplitArray(2)) = Ing.ToString("0000") Then
                                        Else
                                            mERR = "201"
                                        End If

                                    Else
                                        mERR = "201"
                                    End If

                                Else
                                    mERR = "201"
                                End If

                                Exit Do
                            End If

                            System.Windows.Forms.Application.DoEvents()

                        Loop While CRpos <= 0

                    End If


                    'Progress bar section
                    frmMain.tsslblStatus.Text = EpCom.MUI.UiText(1598) & "  " & Progress.ToString & " / " & MaxIngCount.ToString
                    Prg.Value = Progress
                Next

                ClearAllIngredientsInScale = mERR
            Else
                ClearAllIngredientsInScale = -1
            End If
            Try
                frmMain.tsslblStatus.Text = ""

                Prg.Visible = False
                Prg = Nothing

            Catch ex As Exception

            End Try

            If Port.IsOpen Then Port.Close()

        Catch ex As Exception
            If Port.IsOpen Then Port.Close()
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "ClearAllIngredientsInScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try


    End Function


    ''' <summary>
    ''' Sends one product to PRODUCTS_DB at slot Article.PluNumber, then each linked ingredient to
    ''' INGREDIENTS_DB at the ingredient's own Index. The port is left open afterwards. Returns 0,
    ''' 201 when an acknowledgement is not the slot just written, -1 when one does not come.
    ''' </summary>
    Public Function SendArticle(ByVal Scale As cScale, ByVal Article As cArticle) As Long

        Try

            'Inizialize Status to OK
            mERR = "0"


            Command = "WREC"

            Dim tmpDB As DatabaseTemplate


            Dim tmpDBArticle As String = ""
            Dim tmpDBArticle_DB_INDEX As Int32 = -1

            Dim isDb_PRODUCTS_DB_Found As Boolean = False


            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.PRODUCTS_DB Then
                    tmpDBArticle_DB_INDEX = tmpDB.DbIndexInIndicator
                    isDb_PRODUCTS_DB_Found = True
                    Exit For
                End If
            Next


            If isDb_PRODUCTS_DB_Found Then
                ' Command now carries the header, for example WREC,<index>,0042, for PluNumber 42.
                ' The payload and checksum are appended after the fields have been built.
                Command = Command & "," & Trim(tmpDBArticle_DB_INDEX.ToString) & "," & Article.PluNumber.ToString("0000") & ","

                Dim tmpProduct As String


                If Scale.RemoveOnlyCharacters_Dlzne = True Then
                    Try
                        Article.Name = RemoveNationalharacters_Dlzne(Article.Name)
                        Article(1) = RemoveNationalharacters_Dlzne(Article(1))
                        Article(2) = RemoveNationalharacters_Dlzne(Article(2))
                        Article(3) = RemoveNationalharacters_Dlzne(Article(3))
                    Catch ex As Exception

                    End Try
                End If

                If Scale.RemoveOnlyCharacters_Makcene = True Then
                    Try
                        Article.Name = RemoveNationalharacters_Makcene(Article.Name)
                        Article(1) = RemoveNationalharacters_Makcene(Article(1))
                        Article(2) = RemoveNationalharacters_Makcene(Article(2))
                        Article(3) = RemoveNationalharacters_Makcene(Article(3))
                    Catch ex As Exception

                    End Try
                End If


                ' Copied once from the Shared field, so a change made through any DallazaScale
                ' takes effect from the next send.
                Dim MAXLEN_TXT1_TO_KEEP As Int32 = mMaxTextLength_DallazaArgeo

                tmpProduct = ""

                ' Text fields are trimmed and then cut to mMaxTextLength_DallazaArgeo characters, 30
                ' by default, so a 35-character name sends its first 30.
                If Trim(Article.Name).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Article.Name).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Article.Name) & ";"
                End If

                If Trim(Article(1)).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Article(1)).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Article(1)) & ";"
                End If

                If Trim(Article(2)).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Article(2)).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Article(2)) & ";"
                End If

                If Trim(Article(3)).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Article(3)).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Article(3)) & ";"
                End If


                ' The EAN field is limited to 13 characters.
                If Trim(Article.EAN13).Length > 13 Then
                    tmpProduct = tmpProduct & Article.EAN13.Substring(0, 13) & ";"
                Else
                    tmpProduct = tmpProduct & Article.EAN13 & ";"
                End If

                ' The tare number is sent as it is. Each of the five label numbers is written only
                ' when it is above 0; otherwise its field stays empty, so the field count never
                ' changes.
                tmpProduct = tmpProduct & Trim(Article.TareNumber.ToString) & ";"
                If Article.Label.Number > 0 Then tmpProduct = tmpProduct & Trim(Article.Label.Number.ToString) & ";" Else tmpProduct = tmpProduct & ";"
                If Article.Label_Totalising.Number > 0 Then tmpProduct = tmpProduct & Trim(Article.Label_Totalising.Number.ToString) & ";" Else tmpProduct = tmpProduct & ";"
                If Article.Label_PartialTotal.Number > 0 Then tmpProduct = tmpProduct & Trim(Article.Label_PartialTotal.Number.ToString) & ";" Else tmpProduct = tmpProduct & ";"
                If Article.Label_GeneralTotal.Number > 0 Then tmpProduct = tmpProduct & Trim(Article.Label_GeneralTotal.Number.ToString) & ";" Else tmpProduct = tmpProduct & ";"
                If Article.Label_GrandTotal.Number > 0 Then tmpProduct = tmpProduct & Trim(Article.Label_GrandTotal.Number.ToString) & ";" Else tmpProduct = tmpProduct & ";"

                ' Flags: 1 or 0 for automatic printing, then W for a weighed article and P
                ' otherwise.
                If Article.PrintAutomatic = True Then tmpProduct = tmpProduct & "1;" Else tmpProduct = tmpProduct & "0;"
                If Article.Weighed = True Then tmpProduct = tmpProduct & "W;" Else tmpProduct = tmpProduct & "P;"
                ' Price is stored as an integer scaled by the global PriceDecimalPoints and
                ' printed with the scale's DecimalPlacePrice. A price of 1250, with both settings
                ' at 2, gives 12.50;.
                tmpProduct = tmpProduct & Replace(FormatNumber(CDbl(Article.Price) / (10 ^ PublicVariables.EpCom.Settings.PriceDecimalPoints), CInt(Scale.DecimalPlacePrice), TriState.True, TriState.UseDefault, TriState.UseDefault), ",", ".") & ";"

                ' BestBefore and Shelf are sent with their default ToString text, followed by one
                ' empty field.
                tmpProduct = tmpProduct & Article.BestBefore.ToString & ";"
                tmpProduct = tmpProduct & Article.Shelf.ToString & ";"
                tmpProduct = tmpProduct & ";"

                ' Linked ingredients are those in Scale.Articles.Ingredients whose PluId equals
                ' the article's Id. Their order in that list is the order in which they are both
                ' indexed and sent.
                Dim SingleArtIngs As List(Of Ingredient) = (From z In Scale.Articles.Ingredients.List Where z.PluId = Article.Id).ToList()

                Dim tmpIngredientsProduct = ""
                For Each singleArtIng In SingleArtIngs
                    ' Indices are joined as four-digit groups with no separator, so indices 3 and
                    ' 12 give 00030012. An article without ingredients leaves this field empty.
                    tmpIngredientsProduct &= singleArtIng.Index.ToString("0000")
                Next

                ' Closes the ingredient field. Fifteen fixed trailing fields then complete the
                ' record: two of them carry the constants -1 and 0, and the rest stay empty.
                tmpProduct = tmpProduct & tmpIngredientsProduct & ";"


                'padding empty
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & "-1;"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & "0;"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"
                tmpProduct = tmpProduct & ";"

                ' Same checksum as elsewhere, taken over the whole payload from the name to the
                ' last semicolon, without the command header.
                Dim Checksum_HEX As Int32 = 0

                For i = 0 To tmpProduct.Length - 1
                    Checksum_HEX = Checksum_HEX + Asc(tmpProduct.Substring(i, 1))
                Next

                Checksum_HEX = Checksum_HEX Mod 256

                Dim ChecksumString As String = Checksum_HEX.ToString("X2")


                Dim fullMessage As String = ""

                ' The payload already ends with a semicolon, so the line finishes as ;,<hex>
                ' followed by CR LF.
                fullMessage = Command & tmpProduct & "," & Checksum_HEX.ToString("X2") & CR & LF

                Writing = DataType.ArticleBasicWrite

                If Not Port.IsOpen Then
                    Port.PortName = mPortName
                    Port.BaudRate = mBaudRate
                    Port.Parity = mParity
                    Port.DataBits = mDataBits
                    Port.StopBits = mStopBits
                    Port.Open()
                End If


                If Port.IsOpen Then

                    Receiving = DataType.ArticleBasicRead

                    Dim encoding As System.Text.Encoding
                    encoding = System.Text.Encoding.UTF8

                    ' Bytes are produced with the code page of EpCom.SelectedScale, which replaces
                    ' the UTF-8 encoding assigned just above.
                    encoding = System.Text.Encoding.GetEncoding(PublicVariables.EpCom.SelectedScale.CodePage)


                    Dim tmpbyte = encoding.GetBytes(fullMessage)

                    Debug.Print("WRITE ART. : " & fullMessage)
                    Port.Write(tmpbyte, 0, tmpbyte.Count)


                    TimeOne = My.Computer.Clock.TickCount
                    Do
                        TimeTwo = My.Computer.Clock.TickCount

                        ElapsedTime = TimeTwo - TimeOne
                        ' A timeout records -1 but does not return, so the ingredient writes below
                        ' still run.
                        If ElapsedTime > ErrorTime Then
                            mERR = "-1"
                            Exit Do
                        End If

                        If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                        CRpos = InStr(Instring, CR & LF)
                        If CRpos > 0 Then
                            Writing = DataType.None
                            Receiving = DataType.None

                            Rem Invio stringa ricevuta dalla pesa 
                            Rem       : WREC,<dbindex>,<slot>[CR,LF]
                            Dim tmpSplitCharArray As Char() = ","
                            Dim tmpSplitArray As String()

                            Response = Instring.Substring(0, Instring.Length - 2)
                            Instring = ""

                            Try
                                tmpSplitArray = Response.Split(tmpSplitCharArray)
                            Catch ex As Exception

                            End Try


                            If tmpSplitArray.Count = 3 Then

                                If UCase(tmpSplitArray(0)) = "WREC" Then

                                    ' The acknowledgement must echo the PLU number as four digits
                                    ' in its third field.
                                    If UCase(tmpSplitArray(2)) = Article.PluNumber.ToString("0000") Then
                                    Else
                                        mERR = "201"
                                    End If

                                Else
                                    mERR = "201"
                                End If

                            Else
                                mERR = "201"
                            End If

                            Exit Do
                        End If

                        System.Windows.Forms.Application.DoEvents()

                    Loop While CRpos <= 0



                    ' tutti gli ingreedienti
                    Dim tmpDBIngred As String = ""
                    Dim tmpDBIngred_DB_INDEX As Int32 = -1

                    Dim isDb_INGREDIENTS_DB_Found As Boolean = False

                    ' The ingredient database is looked up separately. Without an INGREDIENTS_DB
                    ' the ingredients are skipped, and the product's result is returned.
                    For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                        If tmpDB.DbType = DatabaseTypes.INGREDIENTS_DB Then
                            tmpDBIngred_DB_INDEX = tmpDB.DbIndexInIndicator
                            isDb_INGREDIENTS_DB_Found = True
                            Exit For
                        End If
                    Next


                    If isDb_INGREDIENTS_DB_Found Then

                        MAXLEN_TXT1_TO_KEEP = mMaxTextLength_DallazaArgeo

                        tmpProduct = ""

                        ' Ingredients are sent whatever the product's acknowledgement was. Each
                        ' goes to its own Index slot, and mERR keeps the latest error set by the
                        ' product or by any ingredient.
                        For Each singleArtIng As Ingredient In SingleArtIngs
                            Command = "WREC"
                            Command = Command & "," & Trim(tmpDBIngred_DB_INDEX.ToString) & "," & singleArtIng.Index.ToString("0000") & ","

                            tmpProduct = ""
                            ' Ingredient text is not trimmed, and it is cut to
                            ' mMaxTextLength_DallazaArgeo characters before the character filters
                            ' run.
                            If singleArtIng.Text.Length > MAXLEN_TXT1_TO_KEEP Then
                                tmpProduct = singleArtIng.Text.Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                            Else
                                tmpProduct = singleArtIng.Text & ";"
                            End If

                            If Scale.RemoveOnlyCharacters_Dlzne = True Then
                                Try
                                    tmpProduct = RemoveNationalharacters_Dlzne(tmpProduct)
                                Catch ex As Exception

                                End Try
                            End If

                            If Scale.RemoveOnlyCharacters_Makcene = True Then
                                Try
                                    tmpProduct = RemoveNationalharacters_Makcene(tmpProduct)
                                Catch ex As Exception

                                End Try
                            End If

                            ' The checksum is reset for each ingredient. Text SALT gives the
                            ' payload SALT; whose codes 83, 65, 76, 84 and 59 sum to 367, and 367
                            ' mod 256 = 111, sent as 6F.
                            Checksum_HEX = 0

                            For i = 0 To tmpProduct.Length - 1
                                Checksum_HEX = Checksum_HEX + Asc(tmpProduct.Substring(i, 1))
                            Next

                            Checksum_HEX = Checksum_HEX Mod 256

                            ChecksumString = Checksum_HEX.ToString("X2")


                            fullMessage = ""
                            fullMessage = Command & tmpProduct & "," & Checksum_HEX.ToString("X2") & CR & LF

                            Writing = DataType.ArticleBasicWrite

                            If Not Port.IsOpen Then
                                Port.PortName = mPortName
                                Port.BaudRate = mBaudRate
                                Port.Parity = mParity
                                Port.DataBits = mDataBits
                                Port.StopBits = mStopBits
                                Port.Open()
                            End If


                            If Port.IsOpen Then

                                Receiving = DataType.ArticleBasicRead

                                encoding = System.Text.Encoding.UTF8

                                encoding = System.Text.Encoding.GetEncoding(PublicVariables.EpCom.SelectedScale.CodePage)


                                tmpbyte = encoding.GetBytes(fullMessage)


                                Debug.Print("WRITE ING. : " & fullMessage)
                                Port.Write(tmpbyte, 0, tmpbyte.Count)


                                TimeOne = My.Computer.Clock.TickCount
                                Do
                                    TimeTwo = My.Computer.Clock.TickCount

                                    ElapsedTime = TimeTwo - TimeOne
                                    If ElapsedTime > ErrorTime Then
                                        mERR = "-1"
                                        Exit Do
                                    End If

                                    If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                                    CRpos = InStr(Instring, CR & LF)
                                    If CRpos > 0 Then
                                        Writing = DataType.None
                                        Receiving = DataType.None

                                        Rem Invio stringa ricevuta dalla pesa 
                                        Rem       : WREC,<dbindex>,<slot>[CR,LF]
                                        Dim tmpSplitCharArray As Char() = ","
                                        Dim tmpSplitArray As String()

                                        Response = Instring.Substring(0, Instring.Length - 2)
                                        Instring = ""

                                        Try
                                            tmpSplitArray = Response.Split(tmpSplitCharArray)
                                        Catch ex As Exception

                                        End Try


                                        If tmpSplitArray.Count = 3 Then

                                            If UCase(tmpSplitArray(0)) = "WREC" Then

                                                ' The reply must echo this ingredient's Index as
                                                ' four digits; otherwise 201 is recorded and the
                                                ' next ingredient is still sent.
                                                If UCase(tmpSplitArray(2)) = singleArtIng.Index.ToString("0000") Then
                                                Else
                                                    mERR = "201"
                                                End If

                                            Else
                                                mERR = "201"
                                            End If

                                        Else
                                            mERR = "201"
                                        End If

                                        Exit Do
                                    End If

                                    System.Windows.Forms.Application.DoEvents()

                                Loop While CRpos <= 0

                            End If

                        Next

                    Else

                    End If

                Else

                End If


                Return mERR

            Else
                Return (-1)
            End If

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "SendArticle", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return (-1)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Writes one customer record to the connected CUSTOMER_DB at slot Customer.Number: the name
    ''' and Data1 to Data3, then Data4, each ended by a semicolon. Like SendArticle, it filters the
    ''' Customer object's own fields, encodes with the selected scale's code page, and leaves the
    ''' port open. Returns mERR, or -1 when no CUSTOMER_DB exists or an exception occurs.
    ''' </summary>
    Public Function SendCustomer(ByVal Scale As cScale, ByVal Customer As Customer) As Long

        Try

            'Inizialize Status to OK
            mERR = "0"


            Command = "WREC"


            Dim tmpDB As DatabaseTemplate


            Dim tmpDBCustomer As String = ""
            Dim tmpDBCustomer_DB_INDEX As Int32 = -1

            Dim isDb_CUSTOMER_DB_Found As Boolean = False

            For Each tmpDB In mConnectedIndicator.DatabasesAvailable
                If tmpDB.DbType = DatabaseTypes.CUSTOMER_DB Then
                    tmpDBCustomer_DB_INDEX = tmpDB.DbIndexInIndicator
                    isDb_CUSTOMER_DB_Found = True
                    Exit For
                End If

            Next


            If isDb_CUSTOMER_DB_Found Then
                ' The header is built first. Customer 7 in a database of index 3 gives
                ' WREC,3,0007, before the payload.
                Command = Command & "," & Trim(tmpDBCustomer_DB_INDEX.ToString) & "," & Customer.Number.ToString("0000") & ","

                Dim tmpProduct As String

                ' The filters change the fields on the Customer object passed in, so the caller
                ' sees the filtered values after the call.
                If Scale.RemoveOnlyCharacters_Dlzne = True Then
                    Try
                        Customer.Name = RemoveNationalharacters_Dlzne(Customer.Name)
                        Customer.Data1 = RemoveNationalharacters_Dlzne(Customer.Data1)
                        Customer.Data2 = RemoveNationalharacters_Dlzne(Customer.Data2)
                        Customer.Data3 = RemoveNationalharacters_Dlzne(Customer.Data3)
                        Customer.Data4 = RemoveNationalharacters_Dlzne(Customer.Data4)
                    Catch ex As Exception

                    End Try
                End If

                If Scale.RemoveOnlyCharacters_Makcene = True Then
                    Try
                        Customer.Name = RemoveNationalharacters_Makcene(Customer.Name)
                        Customer.Data1 = RemoveNationalharacters_Makcene(Customer.Data1)
                        Customer.Data2 = RemoveNationalharacters_Makcene(Customer.Data2)
                        Customer.Data3 = RemoveNationalharacters_Makcene(Customer.Data3)
                        Customer.Data4 = RemoveNationalharacters_Makcene(Customer.Data4)
                    Catch ex As Exception

                    End Try
                End If


                Dim MAXLEN_TXT1_TO_KEEP As Int32 = mMaxTextLength_DallazaArgeo

                tmpProduct = ""

                If Trim(Customer.Name).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Customer.Name).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Customer.Name) & ";"
                End If

                If Trim(Customer.Data1).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Customer.Data1).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Customer.Data1) & ";"
                End If

                If Trim(Customer.Data2).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Customer.Data2).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Customer.Data2) & ";"
                End If

                If Trim(Customer.Data3).Length > MAXLEN_TXT1_TO_KEEP Then
                    tmpProduct = tmpProduct & Trim(Customer.Data3).Substring(0, MAXLEN_TXT1_TO_KEEP) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Customer.Data3) & ";"
                End If


                ' Data4 is limited to 13 characters; the other four text fields use
                ' mMaxTextLength_DallazaArgeo.
                If Trim(Customer.Data4).Length > 13 Then
                    tmpProduct = tmpProduct & Trim(Customer.Data4).Substring(0, 13) & ";"
                Else
                    tmpProduct = tmpProduct & Trim(Customer.Data4) & ";"
                End If


                Dim Checksum_HEX As Int32 = 0

                For i = 0 To tmpProduct.Length - 1
                    Checksum_HEX = Checksum_HEX + Asc(tmpProduct.Substring(i, 1))
                Next

                Checksum_HEX = Checksum_HEX Mod 256

                Dim ChecksumString As String = Checksum_HEX.ToString("X2")


                Dim fullMessage As String = ""

                ' A customer with only Name set to ABC sends ABC;;;;; as the payload. Its codes
                ' sum to 198 + 5 × 59 = 493, and 493 mod 256 = 237, so the line ends ABC;;;;;,ED.
                fullMessage = Command & tmpProduct & "," & Checksum_HEX.ToString("X2") & CR & LF

                Writing = DataType.ArticleBasicWrite

                If Not Port.IsOpen Then
                    Port.PortName = mPortName
                    Port.BaudRate = mBaudRate
                    Port.Parity = mParity
                    Port.DataBits = mDataBits
                    Port.StopBits = mStopBits
                    Port.Open()
                End If


                If Port.IsOpen Then

                    Receiving = DataType.ArticleBasicRead

                    Dim encoding As System.Text.Encoding
                    encoding = System.Text.Encoding.UTF8

                    encoding = System.Text.Encoding.GetEncoding(PublicVariables.EpCom.SelectedScale.CodePage)


                    Dim tmpbyte = encoding.GetBytes(fullMessage)
                    Port.Write(tmpbyte, 0, tmpbyte.Count)


                    TimeOne = My.Computer.Clock.TickCount
                    Do
                        TimeTwo = My.Computer.Clock.TickCount

                        ElapsedTime = TimeTwo - TimeOne
                        ' On timeout the wait ends and the method goes on to return mERR.
                        If ElapsedTime > ErrorTime Then
                            SendCustomer = -1
                            Exit Do
                        End If

                        If Port.BytesToRead > 0 Then Instring &= Port.ReadExisting()

                        CRpos = InStr(Instring, CR & LF)
                        If CRpos > 0 Then
                            Writing = DataType.None
                            Receiving = DataType.None

                            Rem Invio stringa ricevuta dalla pesa 
                            Rem       : WREC,<dbindex>,<slot>[CR,LF]
                            Dim tmpSplitCharArray As Char() = ","
                            Dim tmpSplitArray As String()

                            Response = Instring.Substring(0, Instring.Length - 2)
                            Instring = ""

                            Try
                                tmpSplitArray = Response.Split(tmpSplitCharArray)
                            Catch ex As Exception

                            End Try


                            If tmpSplitArray.Count = 3 Then

                                If UCase(tmpSplitArray(0)) = "WREC" Then

                                    If UCase(tmpSplitArray(2)) = Customer.Number.ToString("0000") Then
                                    Else
                                        mERR = "201"
                                    End If

                                Else
                                    mERR = "201"
                                End If

                            Else
                                mERR = "201"
                            End If

                            Exit Do
                        End If

                        System.Windows.Forms.Application.DoEvents()

                    Loop While CRpos <= 0

                Else

                End If


                Return mERR
            Else
                Return -1
            End If

        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "SendCustomer", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return -1
        Finally

        End Try


    End Function


    ''' <summary>
    ''' Selects a possible IndicatorTemplate that contains all the informations about the connected IndicatorTemplate.
    ''' </summary>
    ''' <param name="Version">A string containing the version values broadcasted from the connected IndicatorTemplate.</param>
    ''' <returns>The IndicatorTemplate object if an existing model is recognized, Nothing otherwise.</returns>
    Public Function SelectIndicatorType(Version As String) As IndicatorTemplate

        Try
            Dim isModelFound As Boolean = False

            For Each singleIndicator In IndicatorModelsAvailable.List
                ' Exact, case-sensitive string match on FwName, and the first match in list order
                ' wins. RequestScale trims the name before calling; other callers must trim it
                ' themselves.
                If singleIndicator.FwName = Version Then
                    'This is the right indicator!
                    Return singleIndicator
                End If
            Next

            ' Reached only when no model matched, because a match returns from inside the loop.
            If isModelFound = False Then
                Return Nothing
            End If


        Catch ex As Exception
            mOk = False
            Dim ExStr As Exception = ex
            iLog.SaveErrLog("cDallazaArgeo.vb", "SelectIndicatorType", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ExStr = Nothing
            Return Nothing
        Finally

        End Try

    End Function


End Class
