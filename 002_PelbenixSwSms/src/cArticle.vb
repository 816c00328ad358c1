' Holds one scale article (PLU) in two forms: plain fields that the property getters return, and
' an ElbeNix.Garrenia_FullItem package that many setters fill at the same time so it can be handed
' on through the PLU property. Setters such as PluNumber, Code, Price, Name, Texts and TextsFonts
' write both the field and the package. PLU_Number, TareNumber, OriginalName and the totalising
' labels keep only the field, and replacing the package through PLU does not copy its values back
' into the fields. The constructor allocates the package's text and font arrays, and Texts and
' TextsFonts write into them. ApplyLongText cuts a long text into numbered Texts lines, and the
' text block methods keep each TextBlock_Dallaza's Index and OverAllCount matched to its list
' position, while Add, Update and SelectFamily report their outcome through the shared OK flag.
Imports System.Data.SqlClient
Imports ADOX
Imports ElbeNix.Garrenia_FullItem
Imports Pelbenix.Sw
Imports Sw.Sql


''' <summary>
''' Class for PLU / Article Object
''' </summary>
Public Class cArticle
    ''' <summary>
    ''' Unique Record Id ('Primary Key')
    ''' </summary>
    Private mId As Int64
    ''' <summary>
    ''' Index (for Counting only)
    ''' </summary>
    Private mIndex As Int64
    ''' <summary>
    ''' Pass back for Confirm OK
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Version Number
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Package of Data for GARRENIA.DLL
    ''' </summary>
    Private mPLU As New ElbeNix.Garrenia_FullItem

    ''' <summary>
    ''' PLU ShopID
    ''' </summary>
    Private mShopID As Int64 = 0
    ''' <summary>
    ''' PLU Number
    ''' </summary>
    Private mNumber As Int64 = 0
    ''' <summary>
    ''' PLU Code
    ''' </summary>
    Private mCode As Int64 = 0
    ''' <summary>
    ''' PLU Number for Transmit to Scale
    ''' </summary>
    Private mPLU_Number As Int64 = 0
    ''' <summary>
    ''' Contains the Scale Section Definition
    ''' </summary>
    Private mSection As New cSection
    ''' <summary>
    ''' Scale Object
    ''' </summary>
    Private mScale As New cScale
    ''' <summary>
    ''' Contains the Scale SubSection Definition
    ''' </summary>
    Private mSubSection As New cSection 'Prepare for SubSections
    ''' <summary>
    ''' Contains the Scale Family Definition
    ''' </summary>
    Private mFamily As New cFamily
    ''' <summary>
    ''' Contains the PLU Traceability Definition
    ''' </summary>
    Private mTraceability As New Traceability
    ''' <summary>
    ''' Contains the Font Definition
    ''' </summary>
    Private mFonts As New cFonts
    ''' <summary>
    ''' Price for the Article
    ''' </summary>
    Private mPrice As Decimal = 0
    ''' <summary>
    ''' Sales by Weigh Flag
    ''' </summary>
    Private mWeighed As Boolean = True
    ''' <summary>
    ''' Shelf Time (Caducity) in Days
    ''' </summary>
    Private mShelf As Int64 = 0
    ''' <summary>
    ''' Article Font
    ''' </summary>
    Private mFont As Int64 = 0
    ''' <summary>
    ''' Title of the Article
    ''' </summary>
    Private mName As String = ""
    ''' <summary>
    ''' Title of the Article before "Editor Effects"
    ''' </summary>
    Private mOriginalName As String = ""
    ''' <summary>
    ''' Tare Weigh
    ''' </summary>
    Private mTare As Decimal = 0
    ''' <summary>
    ''' Tare Number
    ''' </summary>
    Private mTareNumber As Integer = 0
    ''' <summary>
    ''' Time Living in Days
    ''' </summary>
    Private mExpiration As Integer = 0
    ''' <summary>
    ''' Best Before Date
    ''' </summary>
    Private mBestBefore As Int64 = 0
    ''' <summary>
    ''' VAT Code for EAN13 Org
    ''' </summary>
    Private mVAT As Int64 = 0
    ''' <summary>
    ''' EAN13 Number
    ''' </summary>
    Private mEAN13 As String = ""
    ''' <summary>
    ''' Ticket and Receipt Descriptions
    ''' </summary>
    Private mDescriptions(6) As String
    ''' <summary>
    ''' PLU Texts (Osynkos)
    ''' </summary>
    Private mTexts(50) As String
    ''' <summary>
    ''' Texts as Ingredients
    ''' </summary>
    Private mPluTexts(50) As Ingredient

    ''' <summary>
    ''' PLU Text Fonts
    ''' </summary>
    Private mTextsFonts(20) As Int64
    ''' <summary>
    ''' Associated Label Object
    ''' </summary>
    Private mLabel As New cLabel
    ''' <summary>
    ''' Associated Totalising Label Object
    ''' </summary>
    Private mLabel_Totalising As New cLabel
    ''' <summary>
    ''' Associated PartialTotal Label Object
    ''' </summary>
    Private mLabel_PartialTotal As New cLabel
    ''' <summary>
    ''' Associated GeneralTotal Label Object
    ''' </summary>
    Private mLabel_GeneralTotal As New cLabel
    ''' <summary>
    ''' Associated GrandTotal Label Object
    ''' </summary>
    Private mLabel_GrandTotal As New cLabel

    Private mToSection As Boolean = False
    ''' <summary>
    ''' Key Number on Target Table
    ''' </summary>
    Private mKeyNumber As Int64 = 0
    ''' <summary>
    ''' Database Import Option Flag
    ''' </summary>
    Private mImportOption As Pelbenix.Sw.Sms.cArticles.ImportOptions = cArticles.ImportOptions.CreateNew
    ''' <summary>
    ''' Database Importing Flag
    ''' </summary>
    Private mImporting As Boolean = False
    Private mNotExists As Boolean = False
    Private mReadingFinished As Boolean = False
    Private mNextCode As Int64
    ''' <summary>
    ''' UseLongText for more than 40 Texts
    ''' </summary>
    Private mUseLongText As Boolean = False
    ''' <summary>
    ''' LongText as string
    ''' </summary>
    Private mLongText As String = ""
    ''' <summary>
    ''' LongText after Conversions for Transmit
    ''' </summary>
    Private mLongText_Converted As String = ""
    ''' <summary>
    ''' Deprecated, use as PublicVariables version
    ''' </summary>
    Private mUseNameAsTexts As Boolean = False
    ''' <summary>
    ''' Deprecated, use as Literal Constant
    ''' </summary>
    Private mNameAsTextCount As Integer = 0
    ''' <summary>
    ''' LongTexts Starting Line (mTexts(x))
    ''' </summary>
    Private mLongTextsStartAt As Integer = 1
    ''' <summary>
    ''' Ingredients Listing
    ''' </summary>
    Private mIngredients As New Ingredients
    ''' <summary>
    ''' Separate from mIngredients and exposed through its own property, so replacing one list
    ''' leaves the other untouched.
    ''' </summary>
    Private mIngredients_TextBlocks As New Ingredients
    ''' <summary>
    ''' First Ingredient Index to Send
    ''' </summary>
    Private mStartingIngredientIndex As Integer = 0
    ''' <summary>
    ''' Last Ingredient Index to Send
    ''' </summary>
    Private mEndingIngredientIndex As Integer = 0
    ''' <summary>
    ''' Memory Allocation Mode Flag
    ''' </summary>
    Private mMemoryMode As DallazaScale.MemoryAllocationModes = DallazaScale.MemoryAllocationModes.None
    ''' <summary>
    ''' IngredientscPerPLU trasmission mode Flag
    ''' </summary>
    Private mIngredientsPerPLUCount As Integer = 0
    ''' <summary>
    ''' Max available number of characters for the Text promp of PLU Ingredients
    ''' </summary>
    Private mMaxTextLength As Int32 = 25
    ''' <summary>
    ''' Flag for sending an Error Message (System Dependance don't use)
    ''' </summary>
    Private mError_LongTextOversize As Boolean = False
    ''' <summary>
    ''' Flag to print automatic
    ''' </summary>
    Private mPrintAutomatic As Boolean = False
    ''' <summary>
    ''' Each block carries its own Index and OverAllCount, which only Refresh_TextBlocks_Dallaza
    ''' keeps in step with this list.
    ''' </summary>
    Private mTextBlocks_Dallaza As New List(Of TextBlock_Dallaza)
    Private mTextBlocks_VirtualCounter As Integer = 0

#Region "10.13 Alpha - End"
    Private mUseLongText_Blocks As Boolean = False
    Private mLongText_Blocks As String = ""

    Public Property UseLongText_Blocks() As Boolean
        Get
            Return mUseLongText_Blocks
        End Get
        Set(ByVal Value As Boolean)
            mUseLongText_Blocks = Value
        End Set
    End Property
    Public Property LongText_Blocks() As String
        Get
            Return mLongText_Blocks
        End Get
        Set(ByVal Value As String)
            mLongText_Blocks = Value
        End Set
    End Property

#End Region

    Public Property TextBlocks_VirtualCounter() As Integer
        Get
            Return mTextBlocks_VirtualCounter
        End Get
        Set(ByVal value As Integer)
            mTextBlocks_VirtualCounter = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the live list. Adding or removing through it skips renumbering, so use the Add
    ''' and Remove methods or call Refresh_TextBlocks_Dallaza afterwards.
    ''' </summary>
    Public ReadOnly Property TextBlocks_Dallaza() As List(Of TextBlock_Dallaza)
        Get
            Return mTextBlocks_Dallaza
        End Get
    End Property

    Public Property PrintAutomatic() As Boolean
        Get
            Return mPrintAutomatic
        End Get
        Set(ByVal value As Boolean)
            mPrintAutomatic = value
        End Set
    End Property

    Public Property Error_LongTextOversize() As Boolean
        Get
            Return mError_LongTextOversize
        End Get
        Set(ByVal value As Boolean)
            mError_LongTextOversize = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 25, the same width ApplyLongText cuts at, but ApplyLongText does not read this
    ''' value.
    ''' </summary>
    Public Property MaxTextLength() As Int32
        Get
            Return mMaxTextLength
        End Get
        Set(ByVal value As Int32)
            mMaxTextLength = value
        End Set
    End Property

    Public Property IngredientsPerPLUCount() As Integer
        Get
            Return mIngredientsPerPLUCount
        End Get
        Set(ByVal value As Integer)
            mIngredientsPerPLUCount = value
        End Set
    End Property


    Public Property MemoryMode() As DallazaScale.MemoryAllocationModes
        Get
            Return mMemoryMode
        End Get
        Set(ByVal value As DallazaScale.MemoryAllocationModes)
            mMemoryMode = value
        End Set
    End Property


    Public Property StartingIngredientIndex() As Integer
        Get
            Return mStartingIngredientIndex
        End Get
        Set(ByVal value As Integer)
            mStartingIngredientIndex = value
        End Set
    End Property


    Public Property EndingIngredientIndex() As Integer
        Get
            Return mEndingIngredientIndex
        End Get
        Set(ByVal value As Integer)
            mEndingIngredientIndex = value
        End Set
    End Property


    Public Property Ingredients() As Ingredients
        Get
            Return mIngredients
        End Get
        Set(ByVal value As Ingredients)
            ' The setter stores the caller's list object itself, so changes the caller makes to
            ' that list later are seen here too.
            mIngredients = value
        End Set
    End Property
    Public Property Ingredients_TextBlocks() As Ingredients
        Get
            Return mIngredients_TextBlocks
        End Get
        Set(ByVal value As Ingredients)
            mIngredients_TextBlocks = value
        End Set
    End Property


    Public Property ReadingFinished() As Boolean
        Get
            Return mReadingFinished
        End Get
        Set(ByVal value As Boolean)
            mReadingFinished = value
        End Set
    End Property


    Public Property NextCode() As Int64
        Get
            Return mNextCode
        End Get
        Set(ByVal value As Int64)
            mNextCode = value
        End Set
    End Property

    Public Property NotExists() As Boolean
        Get
            Return mNotExists
        End Get
        Set(ByVal value As Boolean)
            mNotExists = value
        End Set
    End Property
    Public Property Expiration() As Integer
        Get
            Return mExpiration
        End Get
        Set(ByVal value As Integer)
            mExpiration = value
        End Set
    End Property

    Public Property PLU_Number() As Int64
        Get
            Return mPLU_Number
        End Get
        Set(ByVal value As Int64)
            mPLU_Number = value
        End Set
    End Property

    ''' <summary>
    ''' Database Importing Flag
    ''' </summary>
    Public Property Importing() As Boolean
        Get
            Return mImporting
        End Get
        Set(ByVal value As Boolean)
            mImporting = value
        End Set
    End Property

    ''' <summary>
    ''' Database Import Option Flag
    ''' </summary>
    Public Property ImportOption() As Pelbenix.Sw.Sms.cArticles.ImportOptions
        Get
            Return mImportOption
        End Get
        Set(ByVal value As Pelbenix.Sw.Sms.cArticles.ImportOptions)
            mImportOption = value
        End Set
    End Property

    ''' <summary>
    ''' Table Key Number
    ''' </summary>
    Public Property KeyNumber() As Int64
        Get
            Return mKeyNumber
        End Get
        Set(ByVal value As Int64)
            mKeyNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Unique Primary Key Record Id
    ''' </summary>
    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal value As Int64)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Index (to be used for counting only)
    ''' </summary>
    Public Property Index() As Int64
        Get
            Return mIndex
        End Get
        Set(ByVal value As Int64)
            mIndex = value
        End Set
    End Property

    ''' <summary>
    ''' PLU ShopID
    ''' </summary>
    Public Property ShopID() As Int64
        Get
            Return mShopID
        End Get
        Set(ByVal value As Int64)
            mShopID = value
        End Set
    End Property

    Public Property ToSection() As Boolean
        Get
            Return mToSection
        End Get
        Set(ByVal value As Boolean)
            mToSection = value
        End Set
    End Property


    ''' <summary>
    ''' Class Confirm Flag
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Class Version Number
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' PLU Number
    ''' </summary>
    Public Property PluNumber() As Int64
        Get
            Return mNumber
        End Get
        Set(ByVal value As Int64)
            mNumber = value
            ' Keeps the package's Plu equal to mNumber. Add writes mNumber directly, which leaves
            ' the package's Plu as it was.
            mPLU.Plu = value
        End Set
    End Property

    Public Property Code() As Int64
        Get
            Return mCode
        End Get
        Set(ByVal value As Int64)
            mCode = value
            ' The package Code is written together with the field, so both hold the same value
            ' after any set through this property.
            mPLU.Code = value
        End Set
    End Property
    ''' <summary>
    ''' PLU Article Section Object
    ''' </summary>
    Public Property Section() As cSection
        Get
            Return mSection
        End Get
        Set(ByVal value As cSection)
            mSection = value
        End Set
    End Property

    Public Property Scale() As cScale
        Get
            Return mScale
        End Get
        Set(ByVal value As cScale)
            mScale = value
        End Set
    End Property

    Public Property SubSection() As cSection
        Get
            Return mSubSection
        End Get
        Set(ByVal value As cSection)
            mSubSection = value
        End Set
    End Property

    Public Property Family() As cFamily
        Get
            Return mFamily
        End Get
        Set(ByVal value As cFamily)
            mFamily = value
        End Set
    End Property

    Public Property Traceability() As Traceability
        Get
            Return mTraceability
        End Get
        Set(ByVal value As Traceability)
            mTraceability = value
        End Set
    End Property

    Public Property Fonts() As cFonts
        Get
            Return mFonts
        End Get
        Set(ByVal value As cFonts)
            mFonts = value
        End Set
    End Property

    ''' <summary>
    ''' PLU Article Price
    ''' </summary>
    Public Property Price() As Decimal
        Get
            Return mPrice
        End Get
        Set(ByVal value As Decimal)
            mPrice = value
            ' Convert.ToInt32 rounds a Decimal to the nearest whole number, and midpoints go to
            ' the even neighbour: 2.5 sends 2, 3.5 sends 4 and 12.49 sends 12. A value beyond the
            ' Int32 range throws OverflowException after mPrice has already been stored.
            mPLU.Price = Convert.ToInt32(value)
        End Set
    End Property


    ''' <summary>
    ''' By Weigled Flag (True = by Weigh, False = By Piece)
    ''' </summary>
    Public Property Weighed() As Boolean
        Get
            Return mWeighed
        End Get
        Set(ByVal value As Boolean)
            mWeighed = value
            ' The package stores the sale mode as a number: 1 for sold by weight and 0 for sold by
            ' piece.
            If value = True Then
                mPLU.weight = 1
            Else
                mPLU.weight = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' PLU Article Shelf time (Days)
    ''' </summary>
    Public Property Shelf() As Int64
        Get
            Return mShelf
        End Get
        Set(ByVal value As Int64)
            mShelf = value
            mPLU.caducity = value
        End Set
    End Property

    ''' <summary>
    ''' Article Font
    ''' </summary>
    Public Property Font() As Int64
        Get
            Return mFont
        End Get
        Set(ByVal value As Int64)
            mFont = value
            mPLU.Font = value
        End Set
    End Property

    ''' <summary>
    ''' PLU Article Name
    ''' </summary>
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
            ' Only the package copy is trimmed, and mName keeps leading and trailing spaces, so
            ' Name and PLU.Text can differ. Visual Basic's Trim turns Nothing into an empty
            ' string.
            mPLU.Text = Trim(value)
        End Set
    End Property

    Public Property OriginalName() As String
        Get
            Return mOriginalName
        End Get
        Set(ByVal value As String)
            ' Field only. The package Text follows Name and nothing set here reaches it.
            mOriginalName = value
        End Set
    End Property

    Public Property Tare() As Decimal
        Get
            Return mTare
        End Get
        Set(ByVal value As Decimal)
            mTare = value
            ' Rounds the same way as Price, so a tare of 0.5 becomes 0 and 1.5 becomes 2. An
            ' overflow throws after mTare has been stored.
            mPLU.tare = Convert.ToInt32(value)
        End Set
    End Property

    Public Property TareNumber() As Integer
        Get
            Return mTareNumber
        End Get
        Set(ByVal value As Integer)
            ' No package field is written, so the tare number exists only on this object.
            mTareNumber = value
        End Set
    End Property

    Public Property BestBefore() As Int64
        Get
            Return mBestBefore
        End Get
        Set(ByVal value As Int64)
            mBestBefore = value
            ' The best-before value goes to the package's pref field as given.
            mPLU.pref = value
        End Set
    End Property

    Public Property Label() As cLabel
        Get
            Return mLabel
        End Get
        Set(ByVal value As cLabel)
            mLabel = value
            ' Copies the new label's Number into the package. A Nothing value throws
            ' NullReferenceException after mLabel has already been replaced.
            mPLU.etq = mLabel.Number
        End Set
    End Property

    Public Property Label_Totalising() As cLabel
        Get
            Return mLabel_Totalising
        End Get
        Set(ByVal value As cLabel)
            ' The totalising, partial, general and grand total labels are kept only as fields, and
            ' none of them is copied into the package.
            mLabel_Totalising = value
        End Set
    End Property

    Public Property Label_PartialTotal() As cLabel
        Get
            Return mLabel_PartialTotal
        End Get
        Set(ByVal value As cLabel)
            mLabel_PartialTotal = value
        End Set
    End Property

    Public Property Label_GeneralTotal() As cLabel
        Get
            Return mLabel_GeneralTotal
        End Get
        Set(ByVal value As cLabel)
            mLabel_GeneralTotal = value
        End Set
    End Property

    Public Property Label_GrandTotal() As cLabel
        Get
            Return mLabel_GrandTotal
        End Get
        Set(ByVal value As cLabel)
            mLabel_GrandTotal = value
        End Set
    End Property

    Public Property VAT() As Int64
        Get
            Return mVAT
        End Get
        Set(ByVal value As Int64)
            mVAT = value
            ' Mirrored into the package's vat field.
            mPLU.vat = value
        End Set
    End Property

    Public Property EAN13() As String
        Get
            Return mEAN13
        End Get
        Set(ByVal value As String)
            ' The package gets the trimmed code while mEAN13 keeps the raw value. Here the package
            ' is written before the field, the reverse of Name.
            mPLU.EAN13 = Trim(value)
            mEAN13 = value
        End Set
    End Property

    Default Public Property Descriptions(ByVal Index As Integer) As String
        Get
            ' mDescriptions takes indexes 0 to 6, and any other index throws
            ' IndexOutOfRangeException to the caller. As the Default property, article(i) reads
            ' and writes these descriptions.
            Return mDescriptions(Index)
        End Get
        Set(ByVal value As String)
            mDescriptions(Index) = value
        End Set
    End Property

    Public Property Texts(ByVal Index As Integer) As String
        Get
            Return mTexts(Index)
        End Get
        Set(ByVal value As String)
            ' mTexts takes 0 to 50 and is written before the Try, so an index outside that range
            ' throws to the caller, while any fault in the package write below is swallowed
            ' without a log.
            mTexts(Index) = value
            Try
                ' Indexes 41 to 50 are kept only in mTexts and never reach the package.
                If Index > 40 Then Exit Property
                ' Indexes 20 to 40 shift down by 20 into Desc2040, so Texts(25) lands in
                ' Desc2040(5) and Texts(40) in Desc2040(20). Indexes 0 to 19 go to Desc at the
                ' same position.
                If Index > 19 Then

                    mPLU.Desc2040(Index - 20) = value
                Else
                    mPLU.Desc(Index) = value
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property


    Public Property TextsFonts(ByVal Index As Integer) As Int64
        Get
            Return mTextsFonts(Index)
        End Get
        Set(ByVal value As Int64)
            ' mTextsFonts takes 0 to 20, and an index outside it throws before the package is
            ' touched.
            mTextsFonts(Index) = value
            ' FDesc as allocated in New takes 0 to 10, while mTextsFonts takes 0 to 20.
            ' Indexes above the FDesc bound are kept only in mTextsFonts.
            If Index <= UBound(mPLU.FDesc) Then mPLU.FDesc(Index) = value
        End Set
    End Property

    Public Property PLU() As ElbeNix.Garrenia_FullItem
        Get
            ' etq is refreshed from mLabel.Number on every read, so a value set earlier through
            ' PluEtiqNumber is overwritten as soon as the package is fetched here.
            mPLU.etq = mLabel.Number
            Return mPLU
        End Get
        Set(ByVal value As ElbeNix.Garrenia_FullItem)
            ' Replacing the package does not copy its values into mNumber, mPrice, mName or the
            ' other fields, so their getters keep the old values until set again. The new package
            ' needs its own Desc, Desc2040 and FDesc arrays for Texts and TextsFonts to reach it.
            mPLU = value
        End Set
    End Property

    Public Property PluEtiqNumber() As Integer
        Get
            Return mPLU.etq
        End Get
        Set(ByVal value As Integer)
            ' Written straight to the package without touching mLabel. The PLU getter replaces it
            ' with the label's number on its next read.
            mPLU.etq = value
        End Set
    End Property

    Public Property PLU_TraceabilityCode() As Integer
        Get
            Return mPLU.Traza
        End Get
        Set(ByVal value As Integer)
            mPLU.Traza = value
        End Set
    End Property

    Public Property PLU_UseTraceability() As Boolean
        Get
            ' Any non-zero lTraza counts as enabled.
            Return mPLU.lTraza <> 0
        End Get
        Set(ByVal value As Boolean)
            ' CShort(True) is -1 in Visual Basic, so enabling stores -1 and disabling stores 0.
            mPLU.lTraza = CShort(value)
        End Set
    End Property

    Public Property PLUSectionId() As Integer
        Get
            Return mPLU.Sec
        End Get
        Set(ByVal value As Integer)
            ' The section id lives only in the package, and mSection is neither read nor changed
            ' here.
            mPLU.Sec = value
        End Set
    End Property

    Public Property UseLongText() As Boolean
        Get
            Return mUseLongText
        End Get
        Set(ByVal value As Boolean)
            mUseLongText = value
        End Set
    End Property

    Public Property UseNameAsTexts() As Boolean
        Get
            Return mUseNameAsTexts
        End Get
        Set(ByVal value As Boolean)
            mUseNameAsTexts = value
        End Set
    End Property

    Public Property NameAsTextCount() As Integer
        Get
            Return mNameAsTextCount
        End Get
        Set(ByVal value As Integer)
            mNameAsTextCount = value
        End Set
    End Property

    Public Property LongTextsStartAt() As Integer
        Get
            Return mLongTextsStartAt
        End Get
        Set(ByVal value As Integer)
            mLongTextsStartAt = value
        End Set
    End Property

    Public Property LongText() As String
        Get
            Return mLongText
        End Get
        Set(ByVal value As String)
            mLongText = value
        End Set
    End Property

    Public Property LongText_Converted() As String
        Get
            Return mLongText_Converted
        End Get
        Set(ByVal value As String)
            mLongText_Converted = value
        End Set
    End Property
#Region "Methods and Functions"
    ''' <summary>
    ''' Copy Routine (Virtual Serialize)
    ''' </summary>
    Public Function Copy() As cArticle
        Try
            ' MemberwiseClone is shallow. The copy shares every label, the section, family,
            ' fonts and scale objects, the ingredient lists and the text block list with this
            ' instance; its texts, their fonts and the package's text arrays are its own.
            Dim Article As cArticle = CType(MemberwiseClone(), cArticle)
            ' mDescriptions and mPluTexts are not cloned here, so the copy shares those two arrays
            ' with this instance as well.
            Article.mTexts = CType(mTexts.Clone(), String())
            Article.mTextsFonts = CType(mTextsFonts.Clone(), Int64())
            Article.mPLU.Desc = CType(mPLU.Desc.Clone(), String())
            Article.mPLU.Desc2040 = CType(mPLU.Desc2040.Clone(), String())
            Article.mPLU.FDesc = CType(mPLU.FDesc.Clone(), Int32())
            Return Article
        Catch ex As Exception
            ' On failure the flag is cleared on this instance, because no copy exists yet, and
            ' Nothing is returned, so callers must test the result before using it.
            mOk = False
            ' Errors go to the shared iLog with file and method names. This method passes
            ' My.User.Name where the later methods pass AppUser.Name.
            iLog.SaveErrLog("cArticle.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns -1 after a logged exception. On success no Return runs, so the Int64 default of 0
    ''' comes back, and the same holds for the Add, Remove and Move methods below.
    ''' </summary>
    Public Function Refresh_TextBlocks_Dallaza() As Int64
        Try
            ' List position becomes Index and list size becomes OverAllCount. With three blocks
            ' they get Index 0, 1 and 2, each with OverAllCount 3. An empty list leaves nothing to
            ' do, and a Nothing entry throws, which is logged as -1.
            For i As Integer = 0 To TextBlocks_Dallaza.Count - 1
                TextBlocks_Dallaza(i).Index = i
                TextBlocks_Dallaza(i).OverAllCount = TextBlocks_Dallaza.Count
            Next
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Refresh_TextBlocks_Dallaza", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Add_TextBlocks_Dallaza(ByVal TextBlock As TextBlock_Dallaza) As Int64
        Try
            ' The block is appended first, so renumbering gives it an Index equal to the count
            ' before the call.
            mTextBlocks_Dallaza.Add(TextBlock)
            Refresh_TextBlocks_Dallaza()
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Add_TextBlocks_Dallaza", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Remove_TextBlocks_Dallaza(ByVal TextBlock As TextBlock_Dallaza) As Int64
        Try
            ' List.Remove finds the block by Equals and returns False without throwing when it is
            ' absent. The list is then renumbered unchanged and 0 is returned.
            mTextBlocks_Dallaza.Remove(TextBlock)
            Refresh_TextBlocks_Dallaza()
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Remove_TextBlocks_Dallaza(ByVal Index As Integer) As Int64
        Try
            ' An index outside 0 to Count-1 throws ArgumentOutOfRangeException, which is logged
            ' and reported as -1. Blocks after the removed one shift down by one and are
            ' renumbered.
            mTextBlocks_Dallaza.RemoveAt(Index)
            Refresh_TextBlocks_Dallaza()
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Only renumbers. The list order becomes each block's Index, so TextBlocks_Dallaza must
    ''' already be reordered before this call.
    ''' </summary>
    Public Function Move_TextBlocks_Dallaza() As Int64
        Try
            Refresh_TextBlocks_Dallaza()
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Add and Update share this one form field. Each call creates a new frmPlu and disposes it
    ''' after the modal dialog closes.
    ''' </summary>
    Dim Formular As frmPlu
    Public Function Add() As Int64
        Try
            ' OK is cleared before the dialog opens, so afterwards it is True only if it was set
            ' during the dialog, for example by the form that holds this instance.
            mOk = False
            Formular = New frmPlu("ADD")
            ' The next free number comes from DataStore for this article's scale id and goes
            ' straight into mNumber, bypassing PluNumber, so the package's Plu is not updated
            ' here.
            mNumber = DataStore.GetNextFreePLUNumber(mScale.Id)
            Formular.Article = Me
            ' ShowDialog blocks until the form closes. The form works on this same instance
            ' through its Article reference, so any edits are already in place when it returns.
            Formular.ShowDialog()
            Formular.Dispose()
            If mOk = True Then
            Else
            End If
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Add", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Delete() As Int64
        Try
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Delete", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Public Function Update() As Int64
        Try
            ' Update keeps the current PLU number and only resets OK before the modal edit, unlike
            ' Add, which assigns a fresh number first.
            OK = False
            Formular = New frmPlu("UPDATE")
            Formular.Article = Me
            Formular.ShowDialog()
            Formular.Dispose()
            Formular = Nothing
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function


    Public Function SelectFamily() As Int64
        Try
            ' The family picker works on mFamily in place, and its OK result is copied to this
            ' article's OK so callers check a single flag.
            mFamily.SelectFromList()
            mOk = mFamily.OK
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "SelectFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Cuts the text into chunks of 25 characters and writes them to Texts(1) through Texts(40),
    ''' which in turn fill the package's Desc and Desc2040. Returns 0 when finished or when the
    ''' lines run out, and -1 after a logged exception.
    ''' </summary>
    Public Function ApplyLongText(Optional ByVal Text As String = "") As Int64
        'Put text in 40 lines

        Try
            Dim tmp As String = ""
            Dim i As Integer = 0
            Dim LineIndex As Integer = 1
            Dim s As String = ""
            ' An empty argument falls back to mLongText. A Nothing argument throws on Length and
            ' is logged and reported as -1. If both sources are empty the loop never runs and no
            ' Texts entry changes.
            If Text.Length > 0 Then
                s = Text
            Else
                s = mLongText
            End If
            ' Carriage returns become spaces and line feeds are dropped, so a CR LF line break
            ' counts as one space and a lone LF joins the words with no gap.
            s = s.Replace(Chr(13), " ")
            s = s.Replace(Chr(10), "")
            Dim latestToSave = False
            For i = 0 To s.Length - 1
                tmp = tmp & s.Substring(i, 1)
                If i = s.Length - 1 Then latestToSave = True
                ' A chunk closes at 25 characters or at the final character. A 60-character text
                ' gives Texts(1) characters 0 to 24, Texts(2) characters 25 to 49 and Texts(3) the
                ' last 10.
                If tmp.Length = 25 Or latestToSave Then
                    ' Each case writes through the Texts property so the package is updated too.
                    ' Texts(0) is never touched, and slots after the last chunk keep whatever they
                    ' held before.
                    Select Case LineIndex
                        Case 1 : Texts(1) = tmp
                        Case 2 : Texts(2) = tmp
                        Case 3 : Texts(3) = tmp
                        Case 4 : Texts(4) = tmp
                        Case 5 : Texts(5) = tmp
                        Case 6 : Texts(6) = tmp
                        Case 7 : Texts(7) = tmp
                        Case 8 : Texts(8) = tmp
                        Case 9 : Texts(9) = tmp
                        Case 10 : Texts(10) = tmp
                        Case 11 : Texts(11) = tmp
                        Case 12 : Texts(12) = tmp
                        Case 13 : Texts(13) = tmp
                        Case 14 : Texts(14) = tmp
                        Case 15 : Texts(15) = tmp
                        Case 16 : Texts(16) = tmp
                        Case 17 : Texts(17) = tmp
                        Case 18 : Texts(18) = tmp
                        Case 19 : Texts(19) = tmp
                        Case 20 : Texts(20) = tmp
                        Case 21 : Texts(21) = tmp
                        Case 22 : Texts(22) = tmp
                        Case 23 : Texts(23) = tmp
                        Case 24 : Texts(24) = tmp
                        Case 25 : Texts(25) = tmp
                        Case 26 : Texts(26) = tmp
                        Case 27 : Texts(27) = tmp
                        Case 28 : Texts(28) = tmp
                        Case 29 : Texts(29) = tmp
                        Case 30 : Texts(30) = tmp
                        Case 31 : Texts(31) = tmp
                        Case 32 : Texts(32) = tmp
                        Case 33 : Texts(33) = tmp
                        Case 34 : Texts(34) = tmp
                        Case 35 : Texts(35) = tmp
                        Case 36 : Texts(36) = tmp
                        Case 37 : Texts(37) = tmp
                        Case 38 : Texts(38) = tmp
                        Case 39 : Texts(39) = tmp
                        Case 40 : Texts(40) = tmp
                    End Select
                    LineIndex += 1
                    tmp = ""
                    ' Once Texts(40) is filled the function returns, so at most 1000 characters
                    ' are used and the rest of the text is dropped.
                    If LineIndex = 41 Then
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            iLog.SaveErrLog("cArticle.vb", "ApplyLongText", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
#End Region
    Public Sub New()
        MyBase.New()
        ' The field initializers have already created mPLU, and here its arrays are allocated:
        ' Desc and Desc2040 take 0 to 50, FDesc only 0 to 10.
        mPLU.Desc = New String(50) {}
        mPLU.FDesc = New Int32(10) {}
        mPLU.Desc2040 = New String(50) {}
        ' Each of the 51 mPluTexts slots gets its own Ingredient so none is Nothing. mTexts
        ' entries, by contrast, start as Nothing until set.
        For i As Integer = 0 To UBound(mPluTexts)
            mPluTexts(i) = New Ingredient
        Next
    End Sub
End Class
