' Holds one scale's settings and master-data collections, and talks to the device through the
' Garrenia component (EuroScale type, network address and port) or a cPelravio serial link
' (Pelravio type). Ticket reading runs on a BackgroundWorker that StartReadingTickets starts. Each
' pass of its loop calls QueryNextNotRequestedTicket, turns the returned header and lines into a
' Ticket stored through the DataStore, and reports the outcome through the ScalesEventHandler.
' Setting Id loads the rest of the scale from the DataStore. Add, Update and SelectFromList open
' dialogs and read mOk afterwards to decide whether to save or reload. FileName builds ticket file
' names from a structure string of bracketed literals and percent codes.
Option Strict Off

Imports System.Data.OleDb
Imports ElbeNix
Imports System.Threading
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Each instance stands for one scale. The constructor only creates the worker and the two device
''' objects. The rest of the state arrives through properties, mostly from the DataStore load that
''' the Id setter starts.
''' </summary>
Public Class cScale

    ''' <summary>
    ''' Declared WithEvents so that mFamilies_FamilyAdd receives each added family and hangs its
    ''' tree node under this scale's node.
    ''' </summary>
    Private WithEvents mFamilies As New cFamilies
    ''' <summary>
    ''' Tree node that shows this scale. The Name setter and Update write its text as the two-digit
    ''' number in brackets followed by the trimmed name, and family nodes are added below its first
    ''' child.
    ''' </summary>
    Private WithEvents mNode As New TreeNode
    ''' <summary>
    ''' Device component for the EuroScale type, created in New. EuroScale requests here follow the
    ''' same order: Reset, then Configure with the address and port joined by a colon, then the
    ''' actual call.
    ''' </summary>
    Private WithEvents EuroScale As Garrenia

    Private mId As Long
    ''' <summary>
    ''' Status flag shared by the dialogs and the device methods. The code reads it after each
    ''' dialog closes to decide whether to save or reload. The device methods set it True when they
    ''' finish without an exception, even if the device answered with a nonzero code. They set it
    ''' False when configuring fails or an exception is caught.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mShopID As Long
    Private mShopName As String
    Private mName As String
    ''' <summary>
    ''' One-shot flag. When set, the next assignment to Name rewrites the tree node's text and tag
    ''' and then clears the flag, so later name changes leave the node alone until it is set again.
    ''' </summary>
    Private mUpdateNode As Boolean = False
    Private mNumber As Long
    Private mSection As New cSection
    Private mIpAdress As String
    Private mPort As String
    ''' <summary>
    ''' Number of decimals the device uses for money. Ticket amounts arrive as integers and are
    ''' divided by 10 to this power, so 1234 with the default 2 becomes 12.34.
    ''' </summary>
    Private mDecimalPlacePrice As Long = 2
    ''' <summary>
    ''' Number of decimals for weights, used the same way: an Item_Pes of 1250 with the default 3
    ''' becomes 1.25.
    ''' </summary>
    Private mDecimalPlaceWeight As Long = 3
    Public Event ScaleIdChanged()
    Public Event ScaleArticlesListed()
    Private mBarcodes As New cBarcodes
    Private mVATs As New cVAT
    Private mTare As New cTare
    Private mHeadingsLegends As New cHeadingLegend
    Private mFreeTexts As New cFreetexts
    Private mOffers As New cOffers
    Private mCustomers As New Customer
    Private mSelected As Boolean = False
    Private mType As ScaleType
    Private mAutoTicketReading As Boolean = False
    ''' <summary>
    ''' Pause in seconds after a reading run finds no more tickets. It applies only when
    ''' UseIntervalForTickets is on and ManualTicketReading is off. The worker sleeps
    ''' mUpdateInterval * 1000 milliseconds, so 60 gives 60000.
    ''' </summary>
    Private mUpdateInterval As Integer = 60
    Private mStoreTicketsInFile As Boolean = True
    ''' <summary>
    ''' Built from mMain.ThisApplicationPath when the object is constructed, so it points to a
    ''' Tickets folder under that path unless it is replaced.
    ''' </summary>
    Private mFolderPath As String = mMain.ThisApplicationPath & "\Tickets"
    ''' <summary>
    ''' Default structure for FileName: a single %O code, so the generated name is just the last
    ''' order number.
    ''' </summary>
    Private mFileNameStructure As String = "%O"
    Private mNumberFiles As Boolean = True
    ''' <summary>
    ''' When True, the ticket worker replaces each line's product code with the article's EAN13,
    ''' read from the scale through QueryItem.
    ''' </summary>
    Private mUseEAN13InsteadOfPLU As Boolean = False
    Private mUseOnlyCodeNumbers As Boolean = False
    Private mCheckItemBeforSend As Boolean = True
    Private mFieldSeparator As String = ";"
    ''' <summary>
    ''' The worker overwrites this on every pass from mTextFileType (V1 selects Packing, PDA selects
    ''' Sale), so a value set here only survives when TextFileType is None.
    ''' </summary>
    Private mTicketType As TicketTypes = cScale.TicketTypes.Packing
    Private mEraseTotals As Boolean = False
    Private mKey As Long
    Private mRefreshNavigator As Boolean = True
    ''' <summary>
    ''' Set by the worker when a device call or ticket conversion fails, cleared after a good
    ''' ticket, and reset to False when the worker loop exits.
    ''' </summary>
    Private mConnectionError As Boolean = False
    ''' <summary>
    ''' True while the ticket worker's DoWork is running; set at its start and cleared when the loop
    ''' ends.
    ''' </summary>
    Private mReadingTickets As Boolean = False
    ''' <summary>
    ''' Receives the outcome of each reading run: RaiseNewTicketEvent with the batch of tickets
    ''' read, and RaiseTicketsReadingFinishedEvent with the scale id, an error flag and the last
    ''' code.
    ''' </summary>
    Private mEventHandler As New ScalesEventHandler
    Private mReadingTicketsFinished As Boolean = False

    ''' <summary>
    ''' Enables the wait after a run that found no more tickets; see mUpdateInterval.
    ''' </summary>
    Private mUseIntervalForTickets As Boolean = False
    ''' <summary>
    ''' When True, the worker skips that wait whatever UseIntervalForTickets says.
    ''' </summary>
    Private mManualTicketReading As Boolean = False
    ''' <summary>
    ''' When True, a worker run erases the device totals instead of reading tickets.
    ''' </summary>
    Private mManualErasingTicketsAndTotals As Boolean = False

    Private mUseGlobalDecPlaceForWeight As Boolean = True
    Private mUseGlobalDecPlaceForPrice As Boolean = True
    ''' <summary>
    ''' Stamped on every ticket and ticket line the worker reads, and inserted by FileName for %O;
    ''' the batch number below works the same way for %B.
    ''' </summary>
    Private mLastOrderNumber As String = ""
    Private mLastBatchNumber As String = ""
    Private mCheckDigits As String = ""
    Private mApplyCheckDigits As Boolean = False

    Private mRemoveNationalCharacters As Boolean = True

    Private mRemoveOnlyCharacters_Dlzne As Boolean = False
    Private mRemoveOnlyCharacters_Makcene As Boolean = False

    Private mTextFileType As TextFileTypes = TextFileTypes.FileType_V1

    Private mDefaultScale As Boolean = False
    Private mTraceability As New Traceability
    Private mNodeExpanded As Boolean = False

#Region "PLU"



#End Region

    Private mIngredients As New Ingredients 'Used to add new ingredients manually

    ''' <summary>
    ''' Article collection of this scale. The MemoryMode, IngredientsPerPLUCount and Id setters push
    ''' settings into it.
    ''' </summary>
    Private mArticles As New cArticles
    ''' <summary>
    ''' The MemoryMode setter copies this value into mArticles, so the collection and the scale stay
    ''' in step as long as changes go through the property.
    ''' </summary>
    Private mMemoryMode As DallazaScale.MemoryAllocationModes = DallazaScale.MemoryAllocationModes.None
    Private mProductsCount As Integer = 0 '-1 = Dynamic
    Private mIngredientsPerPLUCount As Integer = 0 '-1 = Dynamic
    Private mMAXIngredientsPerPLUCount As Integer = 0  '-1 = Dynamic
    Private mMAXProductsCount As Integer = 0
    Private mMAXIngredientsCount As Integer = 0
    Private mMaxTextLength_DallazaArgeo As Integer = 30
    Private mMaxTextLength_CT12 As Integer = 50
    Private mMaxNameLength_CT12 As Integer = 63

    Private mError_MaxProductsReached As Boolean = False
    Private mError_MaxIngredientsReached As Boolean = False
    Private mError_LongTextOversize As Boolean = False

    Private mCodePage As Integer = 1250

    Private mDallazaMemoryStatus As New DallazaScaleMemoryStatus
    Private mDecodeIngredientsToWords As Boolean = False


    Private mPrinterLineLength As Integer = 47 'EuroScale
    Private mDontCreateIngredientsSpaces As Boolean = False


    Public Property ReAssignPluNumbers() As Boolean
        Get
            Return mReAssignPluNumbers
        End Get
        Set(ByVal value As Boolean)
            mReAssignPluNumbers = value
        End Set
    End Property

    Public Property TextBlocks_VirtualCounter() As Integer
        Get
            Return mTextBlocks_VirtualCounter
        End Get
        Set(ByVal value As Integer)
            mTextBlocks_VirtualCounter = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so the list instance never changes. Entries are added or removed through
    ''' Add_TextBlocks_Dallaza and Remove_TextBlocks_Dallaza, which renumber every block afterwards.
    ''' </summary>
    Public ReadOnly Property TextBlocks_Dallaza() As List(Of TextBlock_Dallaza)
        Get
            Return mTextBlocks_Dallaza
        End Get

    End Property

    Public Property PrinterLineLength() As Integer
        'EuroScale
        Get
            Return mPrinterLineLength
        End Get
        Set(ByVal value As Integer)
            mPrinterLineLength = value
        End Set
    End Property
    Public Property DecodeIngredientsToWords() As Boolean
        Get
            Return mDecodeIngredientsToWords
        End Get
        Set(ByVal value As Boolean)
            mDecodeIngredientsToWords = value
        End Set
    End Property
    Public Property DontCreateIngredientsSpaces() As Boolean
        Get
            Return mDontCreateIngredientsSpaces
        End Get
        Set(ByVal value As Boolean)
            mDontCreateIngredientsSpaces = value
        End Set
    End Property

    Public Property DallazaMemoryStatus() As DallazaScaleMemoryStatus
        Get
            Return mDallazaMemoryStatus
        End Get
        Set(ByVal value As DallazaScaleMemoryStatus)
            mDallazaMemoryStatus = value
        End Set
    End Property

    Public Property CodePage() As Integer
        Get
            Return mCodePage
        End Get
        Set(ByVal value As Integer)
            mCodePage = value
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

    Public Property Error_MaxIngredientsReached() As Boolean
        Get
            Return mError_MaxIngredientsReached
        End Get
        Set(ByVal value As Boolean)
            mError_MaxIngredientsReached = value
        End Set
    End Property

    Public Property Error_MaxProductsReached() As Boolean
        Get
            Return mError_MaxProductsReached
        End Get
        Set(ByVal value As Boolean)
            mError_MaxProductsReached = value
        End Set
    End Property

    Public Property MaxTextLength_DallazaArgeo() As Integer
        Get
            Return mMaxTextLength_DallazaArgeo
        End Get
        Set(ByVal value As Integer)
            mMaxTextLength_DallazaArgeo = value
        End Set
    End Property

    Public Property MaxTextLength_CT12() As Integer
        Get
            Return mMaxTextLength_CT12
        End Get
        Set(ByVal value As Integer)
            mMaxTextLength_CT12 = value
        End Set
    End Property

    Public Property MaxNameLength_CT12() As Integer
        Get
            Return mMaxNameLength_CT12
        End Get
        Set(ByVal value As Integer)
            mMaxNameLength_CT12 = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the collection does not carry over the values that the MemoryMode,
    ''' IngredientsPerPLUCount and Id setters push into mArticles, including the DallazaArgeo
    ''' limits. Those setters have to run again after a replacement for the new collection to hold
    ''' them.
    ''' </summary>
    Public Property Articles() As cArticles
        Get
            Return mArticles
        End Get
        Set(ByVal value As cArticles)
            mArticles = value

        End Set
    End Property

    Public Property Ingredients() As Ingredients
        Get
            Return mIngredients
        End Get
        Set(ByVal value As Ingredients)
            mIngredients = value

        End Set
    End Property
    Public Property MAXIngredientsPerPLUCount() As Integer
        Get
            Return mMAXIngredientsPerPLUCount
        End Get
        Set(ByVal value As Integer)
            mMAXIngredientsPerPLUCount = value
        End Set
    End Property
    Public Property MAXIngredientsCount() As Integer
        Get
            Return mMAXIngredientsCount
        End Get
        Set(ByVal value As Integer)
            mMAXIngredientsCount = value
        End Set
    End Property

    Public Property MAXProductsCount() As Integer
        Get
            Return mMAXProductsCount
        End Get
        Set(ByVal value As Integer)
            mMAXProductsCount = value
        End Set
    End Property
    ''' <summary>
    ''' The setter reads Type and MAXIngredientsPerPLUCount, so both must be set first. Example:
    ''' with Type DallazaArgeo and MAXIngredientsPerPLUCount 20, assigning -1 stores -1 here and
    ''' gives the articles 20. Assigning 5 gives the articles 5 for any scale type.
    ''' </summary>
    Public Property IngredientsPerPLUCount() As Integer
        Get
            Return mIngredientsPerPLUCount
        End Get
        Set(ByVal value As Integer)
            mIngredientsPerPLUCount = value
            ' -1 means dynamic. For DallazaArgeo, the articles then get the maximum per PLU so memory
            ' is sized for the worst case. For other scale types, -1 leaves the articles' value
            ' unchanged.
            If mIngredientsPerPLUCount = -1 Then 'dynamic 
                If Type = cScale.ScaleType.DallazaArgeo Then mArticles.IngredientsPerPLUCount = MAXIngredientsPerPLUCount  'get max ingredients possible - for memory calculation
            Else
                mArticles.IngredientsPerPLUCount = mIngredientsPerPLUCount
            End If
        End Set
    End Property

    Public Property ProductsCount() As Integer
        Get
            Return mProductsCount
        End Get
        Set(ByVal value As Integer)
            mProductsCount = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a mode also pushes it into the current Articles collection, which is why Add sets
    ''' it through the property rather than the field.
    ''' </summary>
    Public Property MemoryMode() As DallazaScale.MemoryAllocationModes
        Get
            Return mMemoryMode
        End Get
        Set(ByVal value As DallazaScale.MemoryAllocationModes)
            mMemoryMode = value
            mArticles.MemoryMode = mMemoryMode
        End Set
    End Property

    Public Property NodeExpanded() As Boolean
        Get
            Return mNodeExpanded
        End Get
        Set(ByVal value As Boolean)
            mNodeExpanded = value
        End Set
    End Property

    Public Property DefaultScale() As Boolean
        Get
            Return mDefaultScale
        End Get
        Set(ByVal value As Boolean)
            mDefaultScale = value
        End Set
    End Property

    Private mTextFileName As String = "Ticket"
    Public Property TextFileName() As String
        Get
            Return mTextFileName
        End Get
        Set(ByVal value As String)
            mTextFileName = value
        End Set
    End Property

    Public Property RemoveNationalCharacters() As Boolean
        Get
            Return mRemoveNationalCharacters
        End Get
        Set(ByVal value As Boolean)
            mRemoveNationalCharacters = value
        End Set
    End Property

    Public Property RemoveOnlyCharacters_Makcene() As Boolean
        Get
            Return mRemoveOnlyCharacters_Makcene
        End Get
        Set(ByVal value As Boolean)
            mRemoveOnlyCharacters_Makcene = value
        End Set
    End Property

    Public Property RemoveOnlyCharacters_Dlzne() As Boolean
        Get
            Return mRemoveOnlyCharacters_Dlzne
        End Get
        Set(ByVal value As Boolean)
            mRemoveOnlyCharacters_Dlzne = value
        End Set
    End Property

    Public Property ApplyCheckDigits() As String
        Get
            Return mApplyCheckDigits
        End Get
        Set(ByVal value As String)
            mApplyCheckDigits = value
        End Set
    End Property

    Public Property CheckDigits() As String
        Get
            Return mCheckDigits
        End Get
        Set(ByVal value As String)
            mCheckDigits = value
        End Set
    End Property

    Public Property LastOrderNumber() As String
        Get
            Return mLastOrderNumber
        End Get
        Set(ByVal value As String)
            mLastOrderNumber = value
        End Set
    End Property

    Public Property LastBatchNumber() As String
        Get
            Return mLastBatchNumber
        End Get
        Set(ByVal value As String)
            mLastBatchNumber = value
        End Set
    End Property

    Public Property UseGlobalDecPlaceForWeight() As Boolean
        Get
            Return mUseGlobalDecPlaceForWeight
        End Get
        Set(ByVal value As Boolean)
            mUseGlobalDecPlaceForWeight = value
        End Set
    End Property

    Public Property UseGlobalDecPlaceForPrice() As Boolean
        Get
            Return mUseGlobalDecPlaceForPrice
        End Get
        Set(ByVal value As Boolean)
            mUseGlobalDecPlaceForPrice = value
        End Set
    End Property

    Public Property ManualErasingTicketsAndTotals() As Boolean
        Get
            Return mManualErasingTicketsAndTotals
        End Get
        Set(ByVal value As Boolean)
            mManualErasingTicketsAndTotals = value
        End Set
    End Property

    Public Property ManualTicketReading() As Boolean
        Get
            Return mManualTicketReading
        End Get
        Set(ByVal value As Boolean)
            mManualTicketReading = value
        End Set
    End Property

    Public Property UseIntervalForTickets() As Boolean
        Get
            Return mUseIntervalForTickets
        End Get
        Set(ByVal value As Boolean)
            mUseIntervalForTickets = value
        End Set
    End Property

    Public Property ReadingTicketsFinished() As Boolean
        Get
            Return mReadingTicketsFinished
        End Get
        Set(ByVal value As Boolean)
            mReadingTicketsFinished = value
        End Set
    End Property

    ''' <summary>
    ''' Stop request checked at the top of every worker pass. StartReadingTickets clears it before
    ''' starting the worker and StopReadingTickets sets it. The global flag on PublicVariables.EpCom
    ''' is checked in the same place.
    ''' </summary>
    Public Property AutoTicketReading_Handler_StopAwait() As Boolean
        Get
            Return mAutoTicketReading_Handler_StopAwait
        End Get
        Set(ByVal value As Boolean)
            mAutoTicketReading_Handler_StopAwait = value
        End Set
    End Property

    ''' <summary>
    ''' The worker clears mConnectionError when its loop exits, so this reads False once a run has
    ''' ended, even if it ended on an error. The code of that error travels in the reading-finished
    ''' event instead.
    ''' </summary>
    Public ReadOnly Property ConnectionError() As Boolean
        Get
            Return mConnectionError
        End Get
    End Property

    ''' <summary>
    ''' Tells callers whether a DoWork loop is in progress. It turns True at the start of DoWork and
    ''' False after the loop exits on any path.
    ''' </summary>
    Public ReadOnly Property ReadingTickets() As Boolean
        Get
            Return mReadingTickets
        End Get
    End Property

    Public Property EventHandler() As ScalesEventHandler
        Get
            Return mEventHandler
        End Get
        Set(ByVal value As ScalesEventHandler)
            mEventHandler = value
        End Set
    End Property

    Public Property RefreshNavigator() As Boolean
        Get
            Return mRefreshNavigator
        End Get
        Set(ByVal value As Boolean)
            mRefreshNavigator = value
        End Set
    End Property

    Public Property Key() As Long
        Get
            Return mKey
        End Get
        Set(ByVal value As Long)
            mKey = value
        End Set
    End Property

    Public Property EraseTotals() As Boolean
        Get
            Return mEraseTotals
        End Get
        Set(ByVal value As Boolean)
            mEraseTotals = value
        End Set
    End Property


    Public Property TextFileType() As TextFileTypes
        Get
            Return mTextFileType
        End Get
        Set(ByVal value As TextFileTypes)
            mTextFileType = value
        End Set
    End Property

    Public Property TicketType() As TicketTypes
        Get
            Return mTicketType
        End Get
        Set(ByVal value As TicketTypes)
            mTicketType = value
        End Set
    End Property


    Public Property FieldSeparator() As String
        Get
            Return mFieldSeparator
        End Get
        Set(ByVal value As String)
            mFieldSeparator = value
        End Set
    End Property

    Public Property CheckItemBeforSend() As Boolean
        Get
            Return mCheckItemBeforSend
        End Get
        Set(ByVal value As Boolean)
            mCheckItemBeforSend = value
        End Set
    End Property


    Public Property UseOnlyCodeNumbers() As Boolean
        Get
            Return mUseOnlyCodeNumbers
        End Get
        Set(ByVal value As Boolean)
            mUseOnlyCodeNumbers = value
        End Set
    End Property

    Public Property UseEAN13InsteadOfPLU() As Boolean
        Get
            Return mUseEAN13InsteadOfPLU
        End Get
        Set(ByVal value As Boolean)
            mUseEAN13InsteadOfPLU = value
        End Set
    End Property
    Public Property NumberFiles() As Boolean
        Get
            Return mNumberFiles
        End Get
        Set(ByVal value As Boolean)
            mNumberFiles = value
        End Set
    End Property

    Public Property FileNameStructure() As String
        Get
            Return mFileNameStructure
        End Get
        Set(ByVal value As String)
            mFileNameStructure = value
        End Set
    End Property

    Public Property FolderPath() As String
        Get
            Return mFolderPath
        End Get
        Set(ByVal value As String)
            mFolderPath = value
        End Set
    End Property

    Public Property StoreTicketsInFile() As Boolean
        Get
            Return mStoreTicketsInFile
        End Get
        Set(ByVal value As Boolean)
            mStoreTicketsInFile = value
        End Set
    End Property

    Public Property UpdateInterval() As Integer
        Get
            Return mUpdateInterval
        End Get
        Set(ByVal value As Integer)
            mUpdateInterval = value
        End Set
    End Property


    Public Property AutoTicketReading() As Boolean
        Get
            Return mAutoTicketReading
        End Get
        Set(ByVal value As Boolean)
            mAutoTicketReading = value
        End Set
    End Property

    Public Enum Actions As Long
        None = 0
        Add = 1
        Copy = 2 'Paste
    End Enum

    Private mAction As Actions = cScale.Actions.None
    Public Property Action() As Actions
        Get
            Return mAction
        End Get
        Set(ByVal value As Actions)
            mAction = value
        End Set
    End Property


    ''' <summary>
    ''' Serial settings for the Pelravio type. QueryItem copies all five into mPelravio each time it
    ''' is called with Connect set, so changes take effect on the next connected query.
    ''' </summary>
    Private mRS232PortName As String = "COM1"
    Private mRS232BaudRate As Integer = 9600
    Private mRS232Parity As System.IO.Ports.Parity = System.IO.Ports.Parity.None
    Private mRS232DataBits As Integer = 8
    Private mRS232StopBits As System.IO.Ports.StopBits = System.IO.Ports.StopBits.One

    Public Property RS232PortName() As String
        Get
            Return mRS232PortName
        End Get
        Set(ByVal value As String)
            mRS232PortName = value
        End Set
    End Property

    Public Property RS232BaudRate() As Integer
        Get
            Return mRS232BaudRate
        End Get
        Set(ByVal value As Integer)
            mRS232BaudRate = value
        End Set
    End Property

    Public Property RS232Parity() As System.IO.Ports.Parity
        Get
            Return mRS232Parity
        End Get
        Set(ByVal value As System.IO.Ports.Parity)
            mRS232Parity = value
        End Set
    End Property

    Public Property RS232DataBits() As Integer
        Get
            Return mRS232DataBits
        End Get
        Set(ByVal value As Integer)
            mRS232DataBits = value
        End Set
    End Property

    Public Property RS232StopBits() As System.IO.Ports.StopBits
        Get
            Return mRS232StopBits
        End Get
        Set(ByVal value As System.IO.Ports.StopBits)
            mRS232StopBits = value
        End Set
    End Property


    ''' <summary>
    ''' Scale model. The device methods in this class have branches for EuroScale and Pelravio, and
    ''' the Pelravio branch does work only inside QueryItem. DallazaArgeo changes memory settings in
    ''' the Id, IngredientsPerPLUCount and Add code.
    ''' </summary>
    Public Enum ScaleType As Long
        EuroScale = 1
        Pelravio = 2
        DallazaArgeo = 3
        CT12 = 4
    End Enum

    'PDA OPTIONS
    Public Enum TextFileTypes As Long
        None = 0
        FileType_V1 = 1
        FileType_PDA = 2
    End Enum

    ''' <summary>
    ''' Passed as LTYPE to EuroScale.Query_Ticket to select which ticket kind is read.
    ''' </summary>
    Public Enum TicketTypes As Long
        Sale = 0
        [Super] = 1
        Packing = 2
        SelfService = 3
        SaleLocal = 4
        SuperLocal = 5
        PackingLocal = 6
        SelfServiceLocal = 7
    End Enum

    Private mIsCommonScale As Boolean = False

    ''' <summary>
    ''' Read by the IngredientsPerPLUCount and Id setters, so it must hold the right model before
    ''' those run.
    ''' </summary>
    Public Property Type() As ScaleType
        Get
            Return mType
        End Get
        Set(ByVal value As ScaleType)
            mType = value
        End Set
    End Property

    Public Property IsCommonScale() As Boolean
        Get
            Return mIsCommonScale
        End Get
        Set(ByVal value As Boolean)
            mIsCommonScale = value
        End Set
    End Property

    Public Property DecimalPlacePrice() As Long
        Get
            Return mDecimalPlacePrice
        End Get
        Set(ByVal value As Long)
            mDecimalPlacePrice = value
        End Set
    End Property
    Public Property DecimalPlaceWeight() As Long
        Get
            Return mDecimalPlaceWeight
        End Get
        Set(ByVal value As Long)
            mDecimalPlaceWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning an Id loads the rest of the scale through DataStore.GetScale before ScaleIdChanged
    ''' is raised, so event handlers already see the loaded values. The DallazaArgeo check runs
    ''' after the load, so it uses the loaded model rather than the one held before the call.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
            PublicVariables.DataStore.GetScale(Me)
            RaiseEvent ScaleIdChanged()
            ' DallazaArgeo articles need the ingredient list and memory limits of this scale for
            ' their own calculations.
            If Type = ScaleType.DallazaArgeo Then
                mArticles.Ingredients = mIngredients
                mArticles.ProductsCount = mProductsCount
                mArticles.MAXProductsCount = MAXProductsCount
                mArticles.MAXIngredientsCount = MAXIngredientsCount
            End If
        End Set
    End Property


    Public Property ShopID() As Long
        Get
            Return mShopID
        End Get
        Set(ByVal value As Long)
            mShopID = value
        End Set
    End Property

    Public Property ShopName() As String
        Get
            Return mShopName
        End Get
        Set(ByVal value As String)
            mShopName = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Selected = mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property UpdateNode() As Boolean
        Get
            UpdateNode = mUpdateNode
        End Get
        Set(ByVal value As Boolean)
            mUpdateNode = value
        End Set
    End Property

    ''' <summary>
    ''' The node is only touched when UpdateNode was set beforehand, and that flag is cleared before
    ''' the update. The tag uses mShopName and mSection, so those should be filled before Name. Any
    ''' exception while writing the node is swallowed, and the new name is still kept.
    ''' </summary>
    Public Property Name() As String
        Get
            Name = mName
        End Get
        Set(ByVal value As String)
            mName = value
            If mUpdateNode Then
                mUpdateNode = False
                Try
                    ' Example: Number 3 and Name " Deli " give the text "[03] Deli". Numbers of
                    ' three or more digits print in full.
                    mNode.Text = "[" & mNumber.ToString("00") & "] " & Trim(mName)
                    mNode.Tag = mShopName & " > " & mSection.Name & " > " & mName
                Catch ex As Exception
                End Try
            End If
        End Set
    End Property

    Public Property Number() As Long
        Get
            Number = mNumber
        End Get
        Set(ByVal value As Long)
            mNumber = value
        End Set
    End Property

    Public Property Section() As cSection
        Get
            Section = mSection
        End Get
        Set(ByVal value As cSection)
            mSection = value
        End Set
    End Property

    Public Property IpAdress() As String
        Get
            IpAdress = mIpAdress
        End Get
        Set(ByVal value As String)
            mIpAdress = value
        End Set
    End Property
    Public Property Port() As String
        Get
            Port = mPort
        End Get
        Set(ByVal value As String)
            mPort = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so outside code cannot replace the instance that the FamilyAdd handler is bound
    ''' to.
    ''' </summary>
    Public ReadOnly Property Families() As cFamilies
        Get
            Families = mFamilies
        End Get
    End Property

    ''' <summary>
    ''' mFamilies_FamilyAdd adds family nodes under Nodes(0) of this node, so a replacement node
    ''' needs at least one child before families are added.
    ''' </summary>
    Public Property Node() As TreeNode
        Get
            Node = mNode
        End Get
        Set(ByVal value As TreeNode)
            mNode = value
        End Set
    End Property

    Public Property Barcodes() As cBarcodes
        Get
            Return mBarcodes
        End Get
        Set(ByVal value As cBarcodes)
            mBarcodes = value

        End Set
    End Property

    Public Property Tares() As cTare
        Get
            Tares = mTare
        End Get
        Set(ByVal value As cTare)
            mTare = value
        End Set
    End Property

    Public Property VATs() As cVAT
        Get
            VATs = mVATs
        End Get
        Set(ByVal value As cVAT)
            mVATs = value
        End Set
    End Property

    Public Property Offers() As cOffers
        Get
            Offers = mOffers
        End Get
        Set(ByVal value As cOffers)
            mOffers = value
        End Set
    End Property

    Public Property Customers() As Customer
        Get
            Customers = mCustomers
        End Get
        Set(ByVal value As Customer)
            mCustomers = value
        End Set
    End Property

    Public Property HeadingsLegends() As cHeadingLegend
        Get
            HeadingsLegends = mHeadingsLegends
        End Get
        Set(ByVal value As cHeadingLegend)
            mHeadingsLegends = value
        End Set
    End Property

    Public Property FreeTexts() As cFreetexts
        Get
            FreeTexts = mFreeTexts
        End Get
        Set(ByVal value As cFreetexts)
            mFreeTexts = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the next ticket the scale has not yet handed out into DATA. Returns 0 on success, the
    ''' scale's error code otherwise (4 when none is left), or -1 on an exception. For Pelravio, no
    ''' call is made and 0 is returned.
    ''' </summary>
    Private Function QueryNextNotRequestedTicket(ByVal LTYPE As TicketTypes, ByRef DATA As Garrenia_CabTick, Optional ByVal Connect As Boolean = True, Optional ByVal ErrorLogging As Boolean = False) As Long
        Dim lRetval As Integer

        Try
            Select Case mType
                Case ScaleType.EuroScale
                    ' Connect False skips Reset and Configure and reuses the component's existing
                    ' configuration. The worker passes its Init flag here, so within a run only
                    ' the first query configures.
                    If Connect Then
                        EuroScale.Reset()

                        ' mPort is already a String, so the address reads as the IP address, a
                        ' colon and the port text.
                        lRetval = EuroScale.Configure(0, 0, mIpAdress & ":" & mPort.ToString)
                        If lRetval <> 0 Then
                            ' A failed Configure resets the component again and hands the
                            ' Configure code straight to the caller, without sending the ticket
                            ' query.
                            EuroScale.Reset()
                            Me.mOk = False
                            Return lRetval
                        End If
                        ' For EuroScale this value is replaced by the Query_Ticket result just
                        ' below, so the caller sees the query's code.
                        lRetval = lRetval + 100
                    End If
                Case ScaleType.Pelravio
            End Select

            Select Case mType
                Case ScaleType.EuroScale
                    ' Fills DATA ByRef with the ticket header and its lines. The worker treats 0
                    ' as a ticket read and 4 as no ticket left.
                    lRetval = EuroScale.Query_Ticket(LTYPE, DATA)

                Case ScaleType.Pelravio

            End Select

            Select Case mType
                Case ScaleType.EuroScale
                Case ScaleType.Pelravio
            End Select

            ' mOk reports that the call ran without an exception, not that a ticket was found; the
            ' return code tells the outcome.
            Me.mOk = True
            Return lRetval
        Catch ex As System.Exception
            frmMain.Cursor = Cursors.Default
            Me.mOk = False
            iLog.SaveErrLog("cScale.vb", "QueryNextNotRequestedTicket", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Erases the device totals for a EuroScale scale, passing 1 to Erase_Totals when
    ''' ResetNumbering is True and 0 otherwise. It returns the Erase_Totals code, the Configure code
    ''' if configuring fails, or -1 on an exception. For Pelravio nothing is sent and 0 comes back.
    ''' </summary>
    Private Function EraseScalesTotals(ByVal ResetNumbering As Boolean, Optional ByVal Connect As Boolean = True) As Long
        Dim lRetval As Integer
        Try
            Select Case mType
                Case ScaleType.EuroScale
                    If Connect Then
                        EuroScale.Reset()
                        lRetval = EuroScale.Configure(0, 0, mIpAdress & ":" & mPort.ToString)
                        If lRetval <> 0 Then
                            EuroScale.Reset()
                            Me.mOk = False
                            Return lRetval
                        End If
                    End If
                    ' Here the offset is added even without Connect, but Erase_Totals below
                    ' replaces the value for EuroScale in both cases.
                    lRetval = lRetval + 100

                Case ScaleType.Pelravio
            End Select

            Select Case mType
                Case ScaleType.EuroScale
                    Dim mResetNumbering As Integer = 0
                    If ResetNumbering Then mResetNumbering = 1
                    lRetval = EuroScale.Erase_Totals(mResetNumbering)

                Case ScaleType.Pelravio

            End Select

            Select Case mType
                Case ScaleType.EuroScale
                Case ScaleType.Pelravio
            End Select

            Me.mOk = True
            Return lRetval
        Catch ex As System.Exception
            frmMain.Cursor = Cursors.Default
            Me.mOk = False
            iLog.SaveErrLog("cApplication.vb", "EraseScalesTotals", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reads one article by Item.Code from the scale and copies its fields into Item. The article
    ''' result lives in Item (NotExists, NextCode, ReadingFinished, OK), not in the return value. A
    ''' connected call that gets through Configure or RequestScale returns 100, an unconnected one
    ''' returns 0, a failed connect returns its own code, and an exception returns -1.
    ''' </summary>
    Public Function QueryItem(ByRef Item As cArticle, Optional ByVal Connect As Boolean = True) As Long
        Dim lRetval As Integer
        Try
            Select Case mType
                Case ScaleType.EuroScale
                    If Connect Then
                        EuroScale.Reset()
                        lRetval = EuroScale.Configure(0, 0, mIpAdress & ":" & mPort.ToString)
                        If lRetval <> 0 Then
                            EuroScale.Reset()
                            Me.mOk = False
                            Return lRetval
                        End If
                        ScaleConfigured = True
                        lRetval = lRetval + 100
                    End If

                Case ScaleType.Pelravio
                    If Connect Then
                        mPelravio.PortName = RS232PortName
                        mPelravio.BaudRate = RS232BaudRate
                        mPelravio.Parity = RS232Parity
                        mPelravio.DataBits = RS232DataBits
                        mPelravio.StopBits = RS232StopBits
                        ' The scale number is sent as at least two digits: 7 becomes "07", and 12
                        ' stays "12".
                        mPelravio.ScaleNumber = mNumber.ToString.PadLeft(2, "0"c)
                        ' Opens the serial exchange with the configured scale. A nonzero code ends
                        ' the call before any article is read.
                        lRetval = mPelravio.RequestScale
                        If lRetval <> 0 Then
                            Me.mOk = False
                            Return lRetval
                        End If
                        lRetval = lRetval + 100
                    End If
            End Select

            Select Case mType
                Case ScaleType.EuroScale, ScaleType.Pelravio
                    ' Pelravio answers with the same record (cPelravio.ReadArticle).
                    Dim mQueryData As String
                    If mType = ScaleType.Pelravio Then
                        mQueryData = mPelravio.ReadArticle(Item.Code)
                    Else
                        mQueryData = EuroScale.Query_Item_GA(Item.Code, 1)
                    End If
                    Dim itemcode As String = ""
                    Dim itemplunumber As String = ""
                    Dim itempluetiqnumber As String = ""
                    Dim itemtare As String = ""
                    Dim itemfamilycode As String = ""
                    Dim itemdescr As String = ""
                    Dim itemPrice As String = ""
                    Dim itemexpirationdate As String = ""
                    Dim itemtarevalue As String = ""
                    Dim itembestbefore As String = ""
                    Dim itemdefteareccode As String = ""
                    Dim itempesato As String = ""
                    Dim itemsoldbysection As String = ""
                    Dim itemean13code As String = ""
                    Dim iteimtext As String = ""

                    ' A six-character reply marks the item missing and finished. Replies of 7 to
                    ' 79 characters match neither branch and leave Item as it was.
                    If mQueryData.Length = 6 Then ''Articulo no existe
                        Item.NotExists = True
                        Item.ReadingFinished = True
                        Item.OK = False
                    ElseIf mQueryData.Length > 79 Then
                        itemcode = mQueryData.Substring(0, 6)
                        ' NextCode is cleared first, so it stays 0 when the reply matches the
                        ' requested code.
                        Item.NextCode = 0
                        If IsNumeric(itemcode) Then
                            ' When the scale answers with a different code, Code and NextCode take
                            ' that code and NotExists is set. Example: asking for 15 and getting
                            ' 000020 sets Code and NextCode to 20. The rest of the record is still
                            ' parsed, and OK ends True.
                            If CLng(itemcode) = Item.Code Then
                                Item.NotExists = False
                            Else
                                Item.Code = CLng(itemcode)
                                Item.NextCode = CLng(itemcode)
                                Item.NotExists = True
                            End If
                        Else
                            Item.NotExists = True
                            Item.OK = False
                        End If

                        ' The four PLU digits are written to both PLU_Number and PluNumber.
                        itemplunumber = mQueryData.Substring(6, 4) : If IsNumeric(itemplunumber) Then Item.PLU_Number = CLng(itemplunumber) : Item.PluNumber = CLng(itemplunumber)
                        itempluetiqnumber = mQueryData.Substring(10, 2)
                        itemtare = mQueryData.Substring(12, 3)
                        itemfamilycode = mQueryData.Substring(15, 4) : If IsNumeric(itemfamilycode) Then Item.Family.Number = itemfamilycode
                        itemdescr = mQueryData.Substring(19, 25) : Item.Name = itemdescr
                        ' The price digits are converted as they stand, without DecimalPlacePrice,
                        ' so "0001250" gives 1250.
                        itemPrice = mQueryData.Substring(44, 7) : If IsNumeric(itemPrice) Then Item.Price = CDec(itemPrice)
                        itemexpirationdate = mQueryData.Substring(51, 3) : If IsNumeric(itemexpirationdate) Then Item.Shelf = itemexpirationdate
                        itemtarevalue = mQueryData.Substring(54, 5) : If IsNumeric(itemtarevalue) Then Item.Tare = CDec(itemtarevalue)
                        itembestbefore = mQueryData.Substring(59, 3) : If IsNumeric(itembestbefore) Then Item.BestBefore = itembestbefore
                        itemdefteareccode = mQueryData.Substring(62, 1) : If IsNumeric(itemdefteareccode) Then Item.VAT = itemdefteareccode
                        itempesato = mQueryData.Substring(63, 1)
                        ' "W" means sold by weight and "U" by units; any other character falls
                        ' back to weighed.
                        If itempesato = "W" Then
                            Item.Weighed = True
                        ElseIf itempesato = "U" Then
                            Item.Weighed = False
                        Else
                            Item.Weighed = True
                        End If
                        ' These three characters become the label number, and
                        ' EpCom.FindLabelFromNumber resolves the label from it. A non-numeric
                        ' field throws in CInt; the exception is swallowed and the previous label
                        ' values remain.
                        itemsoldbysection = mQueryData.Substring(64, 3)
                        Try
                            Item.PluEtiqNumber = CInt(itemsoldbysection)
                            Item.Label.Number = CInt(itemsoldbysection)
                            EpCom.FindLabelFromNumber(Item.Label)
                        Catch ex As Exception

                        End Try

                        ' The twelve characters are kept as EAN13 only when numeric. Otherwise the
                        ' field is emptied, so callers can test its length.
                        itemean13code = mQueryData.Substring(67, 12)
                        If IsNumeric(itemean13code) Then
                            Item.EAN13 = itemean13code
                        Else
                            Item.EAN13 = ""
                        End If

                        ' The free text is split into 20 lines of 25 characters only when at least
                        ' 500 characters follow the fixed part. Texts is filled from index 1, and
                        ' a shorter text leaves all 20 entries as they were.
                        iteimtext = mQueryData.Substring(79)
                        If Not iteimtext.Length < 500 Then
                            Item.Texts(1) = iteimtext.Substring(0, 25)
                            Item.Texts(2) = iteimtext.Substring(25, 25)
                            Item.Texts(3) = iteimtext.Substring(50, 25)
                            Item.Texts(4) = iteimtext.Substring(75, 25)
                            Item.Texts(5) = iteimtext.Substring(100, 25)
                            Item.Texts(6) = iteimtext.Substring(125, 25)
                            Item.Texts(7) = iteimtext.Substring(150, 25)
                            Item.Texts(8) = iteimtext.Substring(175, 25)
                            Item.Texts(9) = iteimtext.Substring(200, 25)
                            Item.Texts(10) = iteimtext.Substring(225, 25)
                            Item.Texts(11) = iteimtext.Substring(250, 25)
                            Item.Texts(12) = iteimtext.Substring(275, 25)
                            Item.Texts(13) = iteimtext.Substring(300, 25)
                            Item.Texts(14) = iteimtext.Substring(325, 25)
                            Item.Texts(15) = iteimtext.Substring(350, 25)
                            Item.Texts(16) = iteimtext.Substring(375, 25)
                            Item.Texts(17) = iteimtext.Substring(400, 25)
                            Item.Texts(18) = iteimtext.Substring(425, 25)
                            Item.Texts(19) = iteimtext.Substring(450, 25)
                            Item.Texts(20) = iteimtext.Substring(475, 25)
                        End If

                        ' OK is set for every reply longer than 79 characters, including a reply
                        ' for a different code.
                        Item.OK = True
                    End If
            End Select

            Select Case mType
                Case ScaleType.EuroScale
                Case ScaleType.Pelravio
                    ' The reading ends at the first code the scale has no article for.
                    If Not Item.OK Then mPelravio.CloseScale()
            End Select
            ' The call counts as completed here even when the article was not found; only
            ' exceptions and failed connections clear mOk.
            Me.mOk = True
            Return lRetval
        Catch ex As System.Exception
            frmMain.Cursor = Cursors.Default
            mOk = False
            iLog.SaveErrLog("cScale.vb", "QueryItem", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Turns a result code into text. Codes 0 to 82 come from the scale and are shown as "Error
    ''' [n]". Codes 101 to 111 are shown as "Comm Error" with the code minus 100 in brackets, so 107
    ''' reads "Comm Error [7]". Anything else gives the generic unknown-error text, which includes
    ''' the number.
    ''' </summary>
    Private Function ErrorDescription(ByVal ErrNumber As Long) As String
        Try
            Select Case ErrNumber
                Case 0
                    ErrorDescription = "Successfully sent"
                Case 1
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Unspecified error"
                Case 2
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Function not included"
                Case 3
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Message data not interpretable"
                Case 4
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Data not found"
                Case 5
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Database error"
                Case 10
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Section does not exist"
                Case 11
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Subsection does not exist"
                Case 12
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Family does not exist"
                Case 13
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  No higher level (e.g. - No section for subsection)"
                Case 14
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Section, subsection or family marked as removed"
                Case 15
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Not allowed to change section (e.g. - Not allowed to change scale section)"
                Case 16
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The section has programmed items"
                Case 17
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are lower levels (e.g. - The section has subsections)"
                Case 18
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The section has scales assigned to it"
                Case 20
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect machine number "
                Case 21
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect machine type"
                Case 22
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine is connected"
                Case 23
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine has no advertising"
                Case 24
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine has no headings or legends"
                Case 25
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine is disconnected"
                Case 26
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Keys for an entire section are being programmed"
                Case 30
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor marked as erased"
                Case 31
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor connected to scale network "
                Case 32
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor not connected to scale network"
                Case 33
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The vendor has an open ticket "
                Case 34
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The vendor does not have an open ticket "
                Case 35
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor key already assigned to another vendor"
                Case 40
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Error in sale type (weight or units)"
                Case 41
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Sale type cannot be changed (there are totals) "
                Case 42
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Repeated plu code"
                Case 43
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The price cannot be zero"
                Case 44
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Item marked as erased"
                Case 50
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect descriptor type"
                Case 51
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect number of lines"
                Case 52
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect font"
                Case 60
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect date format"
                Case 61
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect time format"
                Case 62
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect barcode"
                Case 70
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The database cannot be erased "
                Case 71
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Confirmation timeout expired"
                Case 72
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Scale network connected"
                Case 73
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Scale network disconnected"
                Case 74
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are vendors connected to the scale network"
                Case 75
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are scales that have not sent the local total "
                Case 76
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Date or time has not been recorded"
                Case 77
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There is a local total request pending"
                Case 78
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The concentrator is zeroing"
                Case 80
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The type of ticket numbering is not compatible with the concentrator"
                Case 81
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The ticket requested is not closed"
                Case 82
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Ticket listing in progress"

                Case 101
                    ErrorDescription = "Comm Error [1] - Already configured, first reset the OCX"
                Case 102
                    ErrorDescription = "Comm Error [2] - Unknown operating mode (Not TCP/IP, not RS-232)"
                Case 103
                    ErrorDescription = "Comm Error [3] - Incorrect TCP/IP parameters"
                Case 104
                    ErrorDescription = "Comm Error [4] - Incorrect RS-232 parameters "
                Case 105
                    ErrorDescription = "Comm Error [5] - "
                Case 106
                    ErrorDescription = "Comm Error [6] - Unknown machine type (Not Euroscale, Not SC10, Not C9/C10)"
                Case 107
                    ErrorDescription = "Comm Error [7] - The communications port opens correctly, but the scale does not answer"
                Case 108
                    ErrorDescription = "Comm Error [8] - C9/C10, Unknown protocol type "
                Case 109
                    ErrorDescription = "Comm Error [9] - C9/C10, Unknown sale configuration type "
                Case 110
                    ErrorDescription = "Comm Error [10] - SC10, Incorrect network path"
                Case 111
                    ErrorDescription = "Comm Error [11] - Error trying to open the series port (the operating system rejects it for some reason)"
                Case Else
                    ErrorDescription = "Comm Error  - Error [" & ErrNumber.ToString & "] -  Unknown error"

            End Select
            Return ErrorDescription
        Catch ex As System.Exception
            Me.mOk = False
            iLog.SaveErrLog("cApplication.vb", "ErrorDescription", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally
        End Try
    End Function

#Region "Textblock Dallaza Argeo"

    ''' <summary>
    ''' Gives every block its position in the list as Index and the current list size as
    ''' OverAllCount. Example: removing the middle of three blocks leaves two blocks with Index 0
    ''' and 1 and OverAllCount 2. Returns 0, or -1 if an exception is logged.
    ''' </summary>
    Function Refresh_TextBlocks_Dallaza() As Long
        Try
            For i As Integer = 0 To mTextBlocks_Dallaza.Count - 1
                mTextBlocks_Dallaza(i).Index = i
                mTextBlocks_Dallaza(i).OverAllCount = mTextBlocks_Dallaza.Count
            Next
        Catch ex As System.Exception
            iLog.SaveErrLog("cArticle.vb", "Refresh_TextBlocks_Dallaza", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Refresh_TextBlocks_Dallaza = -1
            Exit Function
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Backing list for TextBlocks_Dallaza. Blocks keep correct Index and OverAllCount values only
    ''' as long as changes go through the methods around it.
    ''' </summary>
    Private mTextBlocks_Dallaza As New List(Of TextBlock_Dallaza)
    Private mTextBlocks_VirtualCounter As Integer = 0
    Private mReAssignPluNumbers As Boolean = True
    ''' <summary>
    ''' Appends the block at the end and renumbers, so the new block gets an Index equal to the old
    ''' count and all blocks see the new total.
    ''' </summary>
    Function Add_TextBlocks_Dallaza(ByVal TextBlock As TextBlock_Dallaza) As Long
        Try
            mTextBlocks_Dallaza.Add(TextBlock)
            Refresh_TextBlocks_Dallaza()
        Catch ex As System.Exception
            iLog.SaveErrLog("cArticle.vb", "Add_TextBlocks_Dallaza", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Add_TextBlocks_Dallaza = -1
            Exit Function
        Finally
        End Try
    End Function
    ''' <summary>
    ''' List.Remove deletes the first entry equal to TextBlock and does nothing if it is absent; the
    ''' list is renumbered either way.
    ''' </summary>
    Function Remove_TextBlocks_Dallaza(ByVal TextBlock As TextBlock_Dallaza) As Long
        Try
            mTextBlocks_Dallaza.Remove(TextBlock)
            Refresh_TextBlocks_Dallaza()
        Catch ex As System.Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Remove_TextBlocks_Dallaza = -1
            Exit Function
        Finally
        End Try
    End Function
    ''' <summary>
    ''' An Index outside the list makes RemoveAt throw. The exception is logged and -1 is returned
    ''' without renumbering.
    ''' </summary>
    Function Remove_TextBlocks_Dallaza(ByVal Index As Integer) As Long
        Try
            mTextBlocks_Dallaza.RemoveAt(Index)
            Refresh_TextBlocks_Dallaza()
        Catch ex As System.Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Remove_TextBlocks_Dallaza = -1
            Exit Function
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Does no moving itself; it renumbers the list in its current order. A caller reorders the
    ''' list returned by TextBlocks_Dallaza first and then calls this to fix the Index values.
    ''' </summary>
    Function Move_TextBlocks_Dallaza() As Long
        Try
            Refresh_TextBlocks_Dallaza()
        Catch ex As System.Exception
            iLog.SaveErrLog("cArticle.vb", "Remove_TextBlocks_Dallaza", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Move_TextBlocks_Dallaza = -1
            Exit Function
        Finally
        End Try
    End Function
#End Region

    ''' <summary>
    ''' A Visual Basic event can only be raised inside its own class, so other code calls this to
    ''' raise ScaleArticlesListed. Returns 0, or -1 when a handler throws.
    ''' </summary>
    Function DoRaiseEvent_ArticlesListed() As Long
        Try
            RaiseEvent ScaleArticlesListed()
            Return 0
        Catch ex As System.Exception
            mOk = False
            iLog.SaveErrLog("cScale.vb", "DoRaiseEvent_ArticlesListed", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Opens frmScale in ADD mode bound to this scale. When the dialog leaves mOk True, the scale
    ''' is saved through DataStore.AddScale. A cancelled dialog saves nothing and still returns 0;
    ''' -1 means an exception was logged.
    ''' </summary>
    Public Function Add() As Long 'Adds a new Scale
        Try
            Add = 0
            Formular = New frmScale("ADD")
            Formular.Balance = Me
            Formular.ShowDialog()
            Formular.Dispose()
            If mOk Then
                If mType = ScaleType.DallazaArgeo Then
                    ' New DallazaArgeo scales start with fixed memory for 1000 products and no
                    ' ingredient space. These defaults are set before the first save.
                    MemoryMode = DallazaScale.MemoryAllocationModes.FixedProducts
                    ' Going through the properties pushes the mode and the ingredient count into
                    ' mArticles, as well as setting the fields that AddScale saves.
                    ProductsCount = 1000
                    IngredientsPerPLUCount = 0 'Value 0 allocates zero space for all ingredients

                End If

                PublicVariables.DataStore.AddScale(Me)

            Else
            End If

        Catch ex As System.Exception
            iLog.SaveErrLog("cScale.vb", "Add", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function


    Public Function Delete() As Long

        Try

        Catch ex As System.Exception
            iLog.SaveErrLog("cScale.vb", "Delete", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Delete = 0
        End Try
    End Function

    ''' <summary>
    ''' Opens frmScale in UPDATE mode. Only a confirmed dialog refreshes the tree node text, in the
    ''' same "[NN] name" form as the Name setter. After a normal close the form is disposed and
    ''' released, and 0 is returned.
    ''' </summary>
    Public Function Update() As Long
        Try

            Formular = New frmScale("UPDATE")
            Formular.Balance = Me
            Formular.ShowDialog()

            If mOk Then
                mNode.Text = "[" & mNumber.ToString("00") & "] " & Trim(mName)
            End If

            Formular.Dispose()
            Formular = Nothing
            Update = 0

        Catch ex As System.Exception
            iLog.SaveErrLog("cScale.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Lets the section pick itself from its list and copies the section's OK into this scale's
    ''' mOk, so callers check OK afterwards.
    ''' </summary>
    Public Function SelectSection() As Long
        Try
            mSection.SelectFromList()
            mOk = mSection.OK
        Catch ex As System.Exception
            iLog.SaveErrLog("cScale.vb", "SelectSection", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If SelectSection <> -1 Then SelectSection = 0
        End Try
    End Function
    ''' <summary>
    ''' Fills the list view with the scales of the section currently selected in EpCom and shows the
    ''' list dialog bound to this scale. When the dialog leaves mOk True, the scale is reloaded from
    ''' the DataStore. Exceptions are only logged.
    ''' </summary>
    Public Function SelectFromList() As Long      'Selecting a Scale from the list 
        Try
            FormularList = New frmScalesList
            FormularList.Balance = Me
            PublicVariables.DataStore.ListScales(FormularList.lvShops, PublicVariables.EpCom.SelectedSection.Id)
            FormularList.ShowDialog()
            If mOk Then
                PublicVariables.DataStore.GetScale(Me)
            Else
            End If
            FormularList.Dispose()
            FormularList = Nothing
        Catch ex As System.Exception
            iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally

        End Try
    End Function
    Private Formular As frmScale
    Private FormularList As frmScalesList
    Private PluDataset As DataSet

    Private SendPluProgressBar As ProgressBar
    Private itemX As ListViewItem
    Private lv As ListView
    Private ProgressBarCreated As Boolean = False

    Private mDefaultLabelID As Long
    Public Property DefaultLabelID() As Long
        Get
            Return mDefaultLabelID
        End Get
        Set(ByVal value As Long)
            mDefaultLabelID = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the stop flag before starting, so a newly started worker does not exit on an old stop
    ''' request. If a run is already in progress, nothing new starts and that run goes on. Returns
    ''' 0, or -1 after logging.
    ''' </summary>
    Public Function StartReadingTickets() As Long
        Try
            mAutoTicketReading_Handler_StopAwait = False
            If Not bw_AutoTicketReading_Handler.IsBusy Then
                bw_AutoTicketReading_Handler.RunWorkerAsync()
            End If
            Return 0
        Catch ex As System.Exception
            mOk = False
            iLog.SaveErrLog("cScale.vb", "StartReadingTickets", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Requests cancellation and sets the stop flag. The loop checks both only at the top of each
    ''' pass, so a device call or an interval sleep already under way finishes first.
    ''' </summary>
    Public Function StopReadingTickets() As Long
        Try
            If bw_AutoTicketReading_Handler.IsBusy Then
                bw_AutoTicketReading_Handler.CancelAsync()
            End If
            mAutoTicketReading_Handler_StopAwait = True
            Debug.Print("StopReadingTickets ScaleID= " & mId.ToString)
            Return 0
        Catch ex As System.Exception
            mOk = False
            iLog.SaveErrLog("cScale.vb", "StopReadingTickets", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

#Region "Genarates File Name"
    ''' <summary>
    ''' Builds a name from a structure string. Text in square brackets is copied literally, a
    ''' percent sign followed by a letter is replaced by a value, and every other character is
    ''' dropped. An empty argument falls back to FileNameStructure, and if that is empty too the
    ''' result is "epedit". Example: "[T_]%S_%D" for scale number 3 gives "T_3" followed by the date
    ''' as yyyymmdd, because the bare underscore is dropped.
    ''' </summary>
    Public Function FileName(Optional ByVal TextStructure As String = "") As String

        Try
            Dim mNomeFile As String = ""
            Dim mStringa As String = ""
            Dim mFileStructureChar As String = ""
            Dim mNextChar As String = ""
            Dim mSostitutionChar As Long = 0

            If TextStructure.Length = 0 Then TextStructure = mFileNameStructure
            If TextStructure.Length = 0 Then
                Return "epedit"
            End If

            For i As Integer = 1 To TextStructure.Length
                mStringa = ""
                mNextChar = ""
                mFileStructureChar = Strings.Mid(TextStructure, i, 1)
                Select Case mFileStructureChar
                    Case "["
                        ' Finds the next "]" at or after the opening bracket. Without one, the
                        ' bracket adds nothing and parsing continues with the following character.
                        mSostitutionChar = InStr(i, TextStructure, "]")
                        If mSostitutionChar > 0 Then
                            ' The literal is the text between the brackets: for "[ab]" starting at
                            ' 1, the closing bracket is at 4, so Mid takes 2 characters from
                            ' position 2. Setting i to the closing bracket lets the For step move
                            ' past it.
                            mStringa = Strings.Mid(TextStructure, i + 1, mSostitutionChar - i - 1)
                            mNomeFile = mNomeFile & mStringa
                            i = mSostitutionChar
                        Else

                        End If
                    Case "]"
                    Case "%"
                        ' A percent sign at the end yields an empty next character, which matches
                        ' no code. Unknown letters add nothing, but the letter is still skipped.
                        mNextChar = Strings.Mid(TextStructure, i + 1, 1)

                        Select Case UCase(mNextChar)
                            Case "D" 'Date yyyymmdd
                                ' The date code reads the local clock at the time of the call, so
                                ' names built around midnight can differ between calls.
                                mStringa = Now.Year.ToString("0000") & Now.Month.ToString("00") & Now.Day.ToString("00")
                            Case "B" 'Batch Number
                                mStringa = mLastBatchNumber
                            Case "O" 'Order Number
                                mStringa = mLastOrderNumber
                            Case "S" 'Scale Number
                                mStringa = mNumber.ToString
                            Case "I" 'Section ID
                                mStringa = mSection.Id.ToString
                            Case "N" 'Scale Name
                                mStringa = mName
                            Case "E" 'Section Name
                                mStringa = mSection.Name
                            Case "H" 'Shop ID
                                ' mShopID is a Long and is converted to text implicitly under
                                ' Option Strict Off.
                                mStringa = mShopID
                            Case "P" 'Shop Name
                                ' The shop name comes from the section, not from the scale's own
                                ' ShopName.
                                mStringa = mSection.ShopName

                        End Select
                        mNomeFile = mNomeFile & mStringa
                        ' Skips the code letter so that it is not handled again as an ordinary
                        ' character.
                        i = i + 1
                    Case Else
                End Select

            Next
            Return mNomeFile
        Catch ex As System.Exception

            mOk = False
            iLog.SaveErrLog("cScale.vb", "GenarateFileName", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return ""
        Finally
        End Try
    End Function

#End Region

    Private WithEvents bw_AutoTicketReading_Handler As BackgroundWorker
    Private WithEvents mPelravio As cPelravio

    ''' <summary>
    ''' Scale-level stop request for the worker, exposed as AutoTicketReading_Handler_StopAwait.
    ''' </summary>
    Private mAutoTicketReading_Handler_StopAwait As Boolean = False
    Private ConnectionErrorStatus As Boolean = False
    Private ReadingTicketsStatus As Boolean = False
    Private ScaleConfigured As Boolean = False


    ''' <summary>
    ''' Worker loop for one reading run; each pass reads one ticket, converts it, stores it through
    ''' the DataStore and collects it. The run ends when the scale reports no more tickets (code 4),
    ''' on any other code, or on a conversion error. It also ends after an erase in
    ''' ManualErasingTicketsAndTotals mode, or when a stop is requested. Every ending except a stop
    ''' raises the reading-finished event on mEventHandler.
    ''' </summary>
    Private Sub bw_AutoTicketReadingHandler_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bw_AutoTicketReading_Handler.DoWork

        ' MyItems is never filled here, so each header starts with Lines set to Nothing and relies
        ' on the query to fill it.
        Dim MyItems() As Garrenia_LinTick
        Dim ErrCode As Long
        ' True makes the next query reset and configure the device. It is cleared after each
        ' ticket read, so later queries in the run reuse that configuration.
        Dim Init As Boolean = True
        ' Collects the tickets read in this run so that they can be announced together in one
        ' RaiseNewTicketEvent.
        Dim Newtickets As New Tickets
        mReadingTickets = True
        Debug.Print("Start Com ScaleID= " & mIpAdress)
        While True
            If bw_AutoTicketReading_Handler.CancellationPending Then
                Exit While
            End If
            If mAutoTicketReading_Handler_StopAwait Then
                Exit While
            ElseIf PublicVariables.EpCom.AutoTicketReading_Handler_StopAwait Then
                Exit While
            End If

            ' In this mode the run only erases totals with numbering reset and then ends, reading
            ' no tickets. The finished event carries the erase code and is flagged as an error
            ' when that code is nonzero.
            If mManualErasingTicketsAndTotals Then
                ErrCode = EraseScalesTotals(True) 'Delete only new tickets
                If ErrCode = 0 Then
                    mConnectionError = False
                    mEventHandler.RaiseTicketsReadingFinishedEvent(mId, False, ErrCode)
                    Exit While
                Else
                    Debug.Print(" ScaleID= " & mId.ToString & " " & PublicVariables.EpCom.ErrorDescription(ErrCode))
                    Init = True
                    mConnectionError = True
                    mEventHandler.RaiseTicketsReadingFinishedEvent(mId, True, ErrCode)
                    Exit While
                End If
            End If

            Dim mCabTick0 As New Garrenia_CabTick
            mCabTick0.Lines = MyItems

            ' The ticket type is chosen again on every pass from TextFileType. This overrides any
            ' TicketType set from outside unless the file type is None.
            Select Case mTextFileType
                Case TextFileTypes.FileType_V1
                    mTicketType = TicketTypes.Packing
                Case TextFileTypes.FileType_PDA
                    mTicketType = TicketTypes.Sale
            End Select

            ErrCode = QueryNextNotRequestedTicket(mTicketType, mCabTick0, Init)
            If ErrCode = 0 Then
                Init = False
                Try
                Dim mTicket As New Ticket

                mTicket.NumberOfItems = mCabTick0.nLines
                ' The date field is read as day in characters 0-1, month in 2-3, and a two-digit
                ' year in 4-5 that is added to 2000. A non-numeric field throws into the Catch
                ' below and ends the run.
                mTicket.TicketDate = DateSerial(2000 + CInt(mCabTick0.date.Substring(4, 2)), CInt(mCabTick0.date.Substring(2, 2)), CInt(mCabTick0.date.Substring(0, 2)))
                ' The time field is read the same way, as hours, minutes and seconds of two
                ' characters each.
                mTicket.TicketTime = TimeSerial(CInt(mCabTick0.Hour.Substring(0, 2)), CInt(mCabTick0.Hour.Substring(2, 2)), CInt(mCabTick0.Hour.Substring(4, 2)))
                mTicket.TicketNumber = mCabTick0.NTicket
                mTicket.TicketType = mCabTick0.type
                mTicket.SectionNumber = mCabTick0.Section
                mTicket.ScaleNumber = mCabTick0.Machine
                mTicket.OperatorNumber = mCabTick0.Vendor
                mTicket.ClientNumber = mCabTick0.Client
                ' The total is scaled by DecimalPlacePrice: an amount of 1234 with 2 places
                ' becomes 12.34.
                mTicket.TotalPrice = mCabTick0.amount / 10 ^ mDecimalPlacePrice
                mTicket.Cancelled = mCabTick0.Cancelled <> 0
                mTicket.OrderNumber = mLastOrderNumber
                mTicket.BatchNumber = mLastBatchNumber

                ' One TicketItem is built per header line. With nLines 0 the loop is skipped and a
                ' ticket with no items is stored.
                For i As Long = 0 To mTicket.NumberOfItems - 1
                    Dim mItem As New TicketItem
                    mItem.ProductCode = mCabTick0.Lines(i).Item_Code
                    Try
                        ' With EAN13 mode on, each line's code is looked up through QueryItem,
                        ' which resets and configures the device again. The code is replaced by
                        ' the article's EAN13 when one exists. Any failure here is swallowed and
                        ' the scale's product code stays.
                        If Me.UseEAN13InsteadOfPLU Then
                            Dim mArticle As New cArticle
                            mArticle.Code = mItem.ProductCode
                            ErrCode = Me.QueryItem(mArticle)
                            ' A twelve-digit EAN13 fits in a Long, so CLng keeps it exactly.
                            If mArticle.EAN13.Length > 0 Then mItem.ProductCode = CLng(mArticle.EAN13)

                        End If


                    Catch ex As System.Exception
                    End Try
                    ' Weights use DecimalPlaceWeight and prices use DecimalPlacePrice: an Item_Pes
                    ' of 1250 with 3 places is 1.25, and an Item_Price of 899 with 2 places is
                    ' 8.99.
                    mItem.Weight = (mCabTick0.Lines(i).Item_Pes / 10 ^ mDecimalPlaceWeight)
                    mItem.UnitPrice = (mCabTick0.Lines(i).Item_Price / 10 ^ mDecimalPlacePrice)
                    mItem.TotalPrice = (mCabTick0.Lines(i).amount) / 10 ^ mDecimalPlacePrice
                    mItem.LineNumber = mCabTick0.Lines(i).Number
                    mItem.Weighed = mCabTick0.Lines(i).Weighted
                    mItem.Positive = mCabTick0.Lines(i).positive
                    mItem.TicketNumber = mTicket.TicketNumber
                    mItem.Canceled = mCabTick0.Lines(i).Cancelled
                    mItem.BovineCard = mCabTick0.Lines(i).BovineCard
                    ' Order and batch numbers are stamped from the scale's last values, not from
                    ' the ticket data.
                    mItem.OrderNumber = mLastOrderNumber
                    mItem.BatchNumber = mLastBatchNumber
                    mTicket.Items.Add(mItem)
                Next i
                mConnectionError = False
                ' Each ticket is stored as soon as it is converted, before the run ends. If
                ' conversion throws, that ticket is neither stored nor collected. The run then
                ' ends with code -1 without raising the new-ticket event for tickets already
                ' collected.
                PublicVariables.DataStore.AddTicket(mTicket, False, False)
                Newtickets.Add(mTicket)
                Catch ex As System.Exception
                    iLog.SaveErrLog("cScale.vb", "bw_AutoTicketReadingHandler_DoWork", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
                    Init = True
                    mConnectionError = True
                    mEventHandler.RaiseTicketsReadingFinishedEvent(mId, True, -1)
                    Exit While
                End Try
            ElseIf ErrCode = 4 Then
                Debug.Print("No new ticket available ScaleID= " & mId.ToString)
                Init = True
                If Newtickets.Count > 0 Then
                    'Event New Ticket >>> all tickets added
                    mEventHandler.RaiseNewTicketEvent(mId, Newtickets)
                End If

                ' The wait happens inside the worker before the finished event. With
                ' UseIntervalForTickets on and an interval of 60, the event arrives 60 seconds
                ' after the last query.
                If Not mManualTicketReading Then
                    If mUseIntervalForTickets Then
                        System.Threading.Thread.Sleep(mUpdateInterval * 1000)
                    End If
                End If

                mEventHandler.RaiseTicketsReadingFinishedEvent(mId, False, ErrCode)


                Exit While
            Else
                ' Any other code is printed through the global error text. The run ends with a
                ' finished event flagged as an error and carrying that code.
                Debug.Print(" ScaleID= " & mId.ToString & " " & PublicVariables.EpCom.ErrorDescription(ErrCode))
                Init = True
                mConnectionError = True
                mEventHandler.RaiseTicketsReadingFinishedEvent(mId, True, ErrCode)
                Exit While

            End If
        End While

        ' Both flags are cleared on every exit path, including after an error, so ConnectionError
        ' does not outlive the run.
        mReadingTickets = False
        mConnectionError = False
        Debug.Print("EXIT " & mId.ToString)
    End Sub

    ''' <summary>
    ''' Names the family's node with the family, scale, section and shop ids: family 5 on scale 2,
    ''' section 1 and shop 9 gives "FAM&lt;5&gt;SCA&lt;2&gt;SEC&lt;1&gt;SHO&lt;9&gt;". The node goes
    ''' under the first child of this scale's node, which must already exist.
    ''' </summary>
    Private Sub mFamilies_FamilyAdd(ByVal Family As cFamily) Handles mFamilies.FamilyAdd
        Family.Node.Name = "FAM<" & Family.Id.ToString & ">SCA<" & Id.ToString & ">SEC<" & Section.Id.ToString & ">SHO<" & mShopID.ToString & ">"
        ' The tag holds the readable path: shop, section, scale and family joined by " > ".
        Family.Node.Tag = mShopName & " > " & Section.Name & " > " & Name & " > " & Family.Name
        Family.Node.Text = Trim(Family.Name)
        Family.Node.StateImageIndex = 3
        Family.Node.ContextMenuStrip = frmMain.cmsScalesFamily
        Node.Nodes(0).Nodes.Add(Family.Node)
    End Sub

    ''' <summary>
    ''' StopReadingTickets needs cancellation support, since BackgroundWorker.CancelAsync throws
    ''' when it is off. The device objects are created here once per scale and reused by every
    ''' query.
    ''' </summary>
    Public Sub New()
        bw_AutoTicketReading_Handler = New System.ComponentModel.BackgroundWorker
        bw_AutoTicketReading_Handler.WorkerSupportsCancellation = True
        bw_AutoTicketReading_Handler.WorkerReportsProgress = True
        EuroScale = New ElbeNix.Garrenia
        mPelravio = New cPelravio
    End Sub

End Class
