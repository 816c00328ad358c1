' Holds application-wide state: settings, licensing wrappers, device objects, tree-view selection,
' ticket-reading flags and timers, all exposed through properties. Initialize reads mSettings and
' writes to LInfo, so both must be assigned before it runs. It creates the working folders,
' prepares the language texts, opens the database through ConnectDB, starts the activation timer
' and copies the working and start modes out of the settings. The licensing methods pass their
' calls to LInfo; when LInfo throws, they clear mOk and write an error-log entry instead of
' rethrowing.
Imports System.IO.File, System.IO.Directory
Imports System.IO
Imports Microsoft.Win32

Partial Public Class cApplication
    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String
    ''' <summary>
    ''' IsSerialNumberOk passes this constant to LInfo, while Initialize writes the literal 1 to
    ''' LInfo.ApplicationNumber, so the two values must be changed together.
    ''' </summary>
    Private Const ApplicationNumber As Long = 1
    Private mActivationAppNumber As Long
    Private mActivationEnabledOptions As Long
    Private mAppName As String
    ''' <summary>
    ''' Initialize overwrites this with mSettings.AppStartMode, so any value set through StartMode
    ''' before Initialize is lost.
    ''' </summary>
    Private mStartMode As StartModes
    Private mOffers As cOffers
    Private mHeadingsLegends As cHeadingLegend
    Private mFreeTexts As cFreetexts
    Private mVATs As cVAT
    Private mTares As cTare
    Private mBarcodes As cBarcodes
    Private mArticle As cArticle
    Private mTraceability As Traceability
    Private mCustomer As Customer
    Private mScale As cScale
    Private mCommonScale As cScale
    Private mSection As cSection
    Private mFamily As cFamily
    Private mShop As cShop
    Private mLabel As cLabel

    ''' <summary>
    ''' Declared WithEvents, so assigning a new collection through Shops rebinds any Handles-based
    ''' event handlers to that new instance.
    ''' </summary>
    Private WithEvents mShops As cShops
    Private mSelectedShop As cShop
    Private mSelectedSection As cSection
    ''' <summary>
    ''' Declared WithEvents like mShops: setting SelectedScale also moves event handling to the
    ''' newly selected scale.
    ''' </summary>
    Private WithEvents mSelectedScale As cScale
    Private mSelectedFamily As cFamily
    Private mSelectedArticle As cArticle
    Private mSelectedLabel As cLabel
    Private mSelectedTraceability As Traceability

    'number to remember type of selected tree view element
    '1=shop;2=scale;3=family;4=article...
    Private mSelectedType As String
    ''' <summary>
    ''' Event-bound device object; handlers attach through Handles clauses on this field.
    ''' </summary>
    Private WithEvents EuroScale As ElbeNix.Garrenia
    Private mSourceObject As String
    Private mDestinationObject As String
    Private mSerialNumber As String
    Private mActivationCode As String
    Private mIsInTrialMode As Boolean
    Private mDemoExpirationDays As Long
    Private ActivationDays As Long
    Private mMachine As Pelbenix.Licensing.Computer
    Private mSettings As cSettings
    Private WithEvents mPelravio As cPelravio
    Private WithEvents mDallaza As DallazaScale

    ''' <summary>
    ''' Every licensing property and method in this class reads or writes through this object, so it
    ''' must be assigned before Initialize or any of them is used.
    ''' </summary>
    Private LInfo As Pelbenix.Licensing.Info

    ''' <summary>
    ''' Created in Initialize and handed to LInfo.MUI. It is a different object from the cMUI that
    ''' the MUI property returns from settings.
    ''' </summary>
    Private mMUI As Pelbenix.Zalrerix.MUI.Texts
    Private mAutoTicketReading_Handler_StopAwait As Boolean


    Private mRequests As Requests
    Private mTicketListViewItems As TicketListViewItems
    Private mWorkingMode As WorkingModes


    ''' <summary>
    ''' Shared flags for the automatic ticket-reading sequence. Reading before erasing must finish
    ''' before reading can restart after erasing.
    ''' </summary>
    Private mAutomaticTicketReadingRunning As Boolean, mReadingBeforeErasingFinished As Boolean
    Private mStartAutomaticTicketReadingAfterErasing As Boolean

    Private mErasePluBeforSending As Boolean
    Private mActualDevice As Object


    Private mErrorArticles As List(Of cArticle)
    Public ReadOnly Property MaxIngredientsCount As Integer
        Get
            Return mMaxIngredientsCount
        End Get
    End Property
    Private mMaxIngredientsCount As Integer

    Public ReadOnly Property Dallaza As DallazaScale
        Get
            Return mDallaza
        End Get
    End Property
    Public ReadOnly Property ErrorArticles As List(Of cArticle)
        Get
            Return mErrorArticles
        End Get
    End Property

    Public Property ActualDevice As Object
        Get
            Return mActualDevice
        End Get
        Set(value As Object)
            mActualDevice = value
        End Set
    End Property

    Public ReadOnly Property DemoDays As Integer
        Get
            Return LInfo.DemoDays
        End Get
    End Property
    ''' <summary>
    ''' Feature flags that Initialize's branching tests. They are exposed as properties so callers
    ''' can set them before Initialize runs.
    ''' </summary>
    Private mEoDemo, mEoPelravio, mEoEuroscale, mEoDallazaArgeo, mEoTickets, mEoTicketsPda As Boolean

    Public Property EoTicketsPda As Boolean
        Get
            Return mEoTicketsPda
        End Get
        Set(value As Boolean)
            mEoTicketsPda = value
        End Set
    End Property

    Public Property EoTickets As Boolean
        Get
            Return mEoTickets
        End Get
        Set(value As Boolean)
            mEoTickets = value
        End Set
    End Property

    Public Property EoDallazaArgeo As Boolean
        Get
            Return mEoDallazaArgeo
        End Get
        Set(value As Boolean)
            mEoDallazaArgeo = value
        End Set
    End Property

    Public Property EoEuroscale As Boolean
        Get
            Return mEoEuroscale
        End Get
        Set(value As Boolean)
            mEoEuroscale = value
        End Set
    End Property

    Public Property EoPelravio As Boolean
        Get
            Return mEoPelravio
        End Get
        Set(value As Boolean)
            mEoPelravio = value
        End Set
    End Property

    Public Property EoDemo As Boolean
        Get
            Return mEoDemo
        End Get
        Set(value As Boolean)
            mEoDemo = value
        End Set
    End Property

    Public Property ErasePluBeforSending As Boolean
        Get
            Return mErasePluBeforSending
        End Get
        Set(value As Boolean)
            mErasePluBeforSending = value
        End Set
    End Property

    Public Property StartAutomaticTicketReadingAfterErasing As Boolean
        Get
            Return mStartAutomaticTicketReadingAfterErasing
        End Get
        Set(value As Boolean)
            mStartAutomaticTicketReadingAfterErasing = value
        End Set
    End Property

    Public Property ReadingBeforeErasingFinished As Boolean
        Get
            Return mReadingBeforeErasingFinished
        End Get
        Set(value As Boolean)
            mReadingBeforeErasingFinished = value
        End Set
    End Property

    Public Property AutomaticTicketReadingRunning As Boolean
        Get
            Return mAutomaticTicketReadingRunning
        End Get
        Set(value As Boolean)
            mAutomaticTicketReadingRunning = value
        End Set
    End Property

    Public Property TicketListViewItems As TicketListViewItems
        Get
            Return mTicketListViewItems
        End Get
        Set(value As TicketListViewItems)
            mTicketListViewItems = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other simple properties, the setter also copies the value into mSettings, so
    ''' mSettings must not be Nothing when it is assigned.
    ''' </summary>
    Public Property WorkingMode As WorkingModes

        Get
            Return mWorkingMode
        End Get
        Set(value As WorkingModes)
            mWorkingMode = value
            ' Keeps settings in step with the live mode. Initialize reads mSettings.WorkingMode
            ' back into the field, so a mode set here is the one restored on the next start.
            mSettings.WorkingMode = mWorkingMode
        End Set
    End Property

    Public Property Requests As Requests
        Get
            Return mRequests
        End Get
        Set(value As Requests)
            mRequests = value
        End Set
    End Property

    Public Property AutoTicketReading_Handler_StopAwait As Boolean
        Get
            Return mAutoTicketReading_Handler_StopAwait
        End Get
        Set(value As Boolean)
            mAutoTicketReading_Handler_StopAwait = value
        End Set
    End Property

    Public ReadOnly Property Pelravio As cPelravio
        Get
            Return mPelravio
        End Get
    End Property

    Private mLabelEditing As Boolean
    Public Property LabelEditing As Boolean
        Get
            Return mLabelEditing
        End Get
        Set(value As Boolean)
            mLabelEditing = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to settings. Initialize checks this flag before selecting the
    ''' language, so it must be set before Initialize.
    ''' </summary>
    Public Property CreateDefaultLanguageFile As Boolean
        Get
            Return mSettings.CreateDefaultLanguageFile
        End Get
        Set(value As Boolean)
            mSettings.CreateDefaultLanguageFile = value
        End Set
    End Property

    ''' <summary>
    ''' Reads LInfo, not the mDemoExpirationDays field, so that field has no effect on this value.
    ''' </summary>
    Public ReadOnly Property DemoExpirationDays As Long
        Get
            Return LInfo.DemoExpirationDays
        End Get
    End Property

    Public ReadOnly Property IsInTrialMode As Boolean
        Get
            Return LInfo.IsInTrialMode
        End Get
    End Property

    ''' <summary>
    ''' Backed by LInfo, so the mActivationCode field is neither read nor written here. SerialNumber
    ''' works the same way.
    ''' </summary>
    Public Property ActivationCode As String
        Get
            Return LInfo.ActivationCode
        End Get
        Set(value As String)
            LInfo.ActivationCode = value
        End Set
    End Property

    Public Property SerialNumber As String
        Get
            Return LInfo.SerialNumber
        End Get
        Set(value As String)
            LInfo.SerialNumber = value
        End Set
    End Property

    Public ReadOnly Property LicenceID As String
        Get
            Return LInfo.ActualID
        End Get
    End Property

    ''' <summary>
    ''' Returns the settings' cMUI, the object on which Initialize selects the language.
    ''' </summary>
    Public Property MUI As cMUI
        Get
            Return mSettings.MUI
        End Get
        Set(value As cMUI)
            mSettings.MUI = value
        End Set
    End Property
    Public Property Settings As cSettings
        Get
            Return mSettings
        End Get
        Set(value As cSettings)
            mSettings = value
        End Set
    End Property


    ''' <summary>
    ''' Uses the older function-name assignment form to return the value. It is equivalent to Return
    ''' mId.
    ''' </summary>
    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property
    ''' <summary>
    ''' DataStore is created in ConnectDB, so reading this before Initialize has connected requires
    ''' DataStore to exist already.
    ''' </summary>
    Public ReadOnly Property DataFileName As String
        Get
            Return DataStore.DataSource
        End Get
    End Property

    Public ReadOnly Property AppName() As String
        Get
            AppName = mAppName
        End Get
    End Property


    Public Property StartMode() As StartModes
        Get
            StartMode = mStartMode
        End Get
        Set(value As StartModes)
            mStartMode = value
        End Set
    End Property


    Public Property Shops() As cShops
        Get
            Shops = mShops
        End Get
        Set(value As cShops)
            mShops = value
        End Set
    End Property

    Public Property Article() As cArticle
        Get
            Article = mArticle
        End Get
        Set(value As cArticle)
            mArticle = value
        End Set
    End Property

    Public Property Traceability() As Traceability
        Get
            Traceability = mTraceability
        End Get
        Set(value As Traceability)
            mTraceability = value
        End Set
    End Property
    Public Property SelectedShop() As cShop
        Get
            SelectedShop = mSelectedShop
        End Get
        Set(value As cShop)
            mSelectedShop = value
        End Set
    End Property
    Public Property Shop() As cShop
        Get
            Shop = mShop
        End Get
        Set(value As cShop)
            mShop = value
        End Set
    End Property
    Public Property SelectedLabel() As cLabel
        Get
            SelectedLabel = mSelectedLabel
        End Get
        Set(value As cLabel)
            mSelectedLabel = value
        End Set
    End Property
    Public Property SelectedSection() As cSection
        Get
            SelectedSection = mSelectedSection
        End Get
        Set(value As cSection)
            mSelectedSection = value
        End Set
    End Property
    Public Property SelectedScale() As cScale
        Get
            SelectedScale = mSelectedScale
        End Get
        Set(value As cScale)
            mSelectedScale = value
        End Set
    End Property
    Public Property SelectedFamily() As cFamily
        Get
            SelectedFamily = mSelectedFamily
        End Get
        Set(value As cFamily)
            mSelectedFamily = value
        End Set
    End Property

    Public Property SelectedTraceability() As Traceability
        Get
            SelectedTraceability = mSelectedTraceability
        End Get
        Set(value As Traceability)
            mSelectedTraceability = value
        End Set
    End Property

    Public Property SelectedArticle() As cArticle
        Get
            SelectedArticle = mSelectedArticle
        End Get
        Set(value As cArticle)
            mSelectedArticle = value
        End Set
    End Property
    Public Property SelectedType() As String
        Get
            SelectedType = mSelectedType
        End Get
        Set(value As String)
            mSelectedType = value
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 on success and -1 if any step throws; the exception is logged, not propagated. The
    ''' order matters: folders first, then LInfo identity, then language selection, then the
    ''' database, then timers.
    ''' </summary>
    Private Function Initialize() As Long
        Try


            ' Creates the language and ticket folders next to the executable so later file reads
            ' and writes in them do not fail for a missing directory.
            If Not Directory.Exists(mMain.ThisApplicationPath & "\mui") Then
                Directory.CreateDirectory(mMain.ThisApplicationPath & "\mui")
            End If
            If Not Directory.Exists(mMain.ThisApplicationPath & "\Tickets") Then Directory.CreateDirectory(mMain.ThisApplicationPath & "\Tickets")
            ' Sets LInfo's identity before any activation check can run, because the activation
            ' timer starts a few steps later.
            LInfo.AppName = mAppName
            LInfo.AppFullName = "EP Edit"
            LInfo.ApplicationNumber = 1
            ' Writes the default language file before SelectedLanguage is applied, so the
            ' selection can find a file on a first start.
            If mSettings.CreateDefaultLanguageFile Then
                mSettings.MUI.CreateDefaultLanguageFile()
            End If

            mSettings.MUI.SelectedLanguage = mSettings.Language


            ' Builds the text set from a fixed language file name and passes it to LInfo, so
            ' licensing messages use these texts.
            mMUI = New Pelbenix.Zalrerix.MUI.Texts("sk-sk.lang", mAppName, False)
            LInfo.MUI = mMUI

            ' ConnectDB logs its own failure and returns -1. Initialize does not inspect that
            ' result and carries on to the timers.
            ConnectDB()

            ' A Windows Forms Timer interval is in milliseconds, so 1000 gives one Tick per
            ' second. Its Tick handler binds through WithEvents.
            ActivationTimer.Interval = 1000
            ActivationTimer.Start()

            ' Assigns the field directly rather than through the WorkingMode property, so nothing
            ' is written back to settings during startup.
            mWorkingMode = mSettings.WorkingMode

            mStartMode = mSettings.AppStartMode
            If mEoEuroscale And mEoPelravio Then
                If mEoTickets Then
                    If mEoTicketsPda Then
                    Else
                    End If

                Else

                End If

            ElseIf mEoPelravio And Not mEoEuroscale Then


            ElseIf mEoEuroscale And Not mEoPelravio Then
                If mEoTickets Then
                    If mEoTicketsPda Then

                    Else

                    End If
                Else

                End If

            End If
            ' Forms Timer requires an interval of at least 1 millisecond. If AutoRestartTime is 0,
            ' this assignment throws ArgumentOutOfRangeException and Initialize returns -1 after
            ' logging.
            AutoContinueTimer.Interval = mSettings.AutoRestartTime
            Initialize = 0

        Catch ex As Exception
            Debug.Print(ex.Message)
            ' Logs the source and message with the machine and user names; the two "0" arguments
            ' are passed as fixed values.
            iLog.SaveErrLog("cApplication.vb", "Initialize", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Builds the database path from the application folder and the trimmed app name. For example,
    ''' folder C:\App and name " X " give C:\App\Data\X.mdb. Returns 0 on success and -1 if creating
    ''' the folder or connecting throws.
    ''' </summary>
    Private Function ConnectDB() As Long
        Try
            If Not Directory.Exists(mMain.ThisApplicationPath & "\Data") Then Directory.CreateDirectory(mMain.ThisApplicationPath & "\Data")
            ' A new cDatabase replaces DataStore on every call, so calling ConnectDB twice does
            ' not reuse the earlier connection object.
            DataStore = New cDatabase
            DataStore.DataSource = mMain.ThisApplicationPath & "\Data\" & Trim(mAppName) & ".mdb"
            DataStore.Connect()
            ConnectDB = 0
        Catch ex As Exception
            iLog.SaveErrLog("cApplication.vb", "ConnectDB", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 after DataStore.DisConnect succeeds and -1 if it throws, including when DataStore
    ''' was never created.
    ''' </summary>
    Private Function DisConnectDB() As Long
        Try
            DataStore.DisConnect()
            DisConnectDB = 0
        Catch ex As Exception
            iLog.SaveErrLog("cApplication.vb", "DisConnectDB", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Passes the call to LInfo.Activate with False. If it throws, mOk is cleared and the error is
    ''' logged.
    ''' </summary>
    Public Function Activate() As Long
        Try

            LInfo.Activate(False)

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("FileName.vb", "Activate", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally


            Activate = 0
        End Try
    End Function

    ''' <summary>
    ''' On an exception the function leaves the Try without a Return, so it yields the Boolean
    ''' default, False, after clearing mOk.
    ''' </summary>
    Public Function IsSerialNumberOk(ByVal CheckedSerialNumber As String) As Boolean
        Try


            Return LInfo.IsSerialNumberOk(CheckedSerialNumber, ApplicationNumber)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("FileName.vb", "IsSerialNumberOk", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

        Finally


        End Try
    End Function

    ''' <summary>
    ''' ActivationError is ByRef, so the caller sees the flag that LInfo sets. If LInfo throws, the
    ''' flag is forced to True and the function returns its default, False.
    ''' </summary>
    Public Function IsTrialPeriodExpired(Optional ByRef ActivationError As Boolean = False) As Boolean

        Try


            IsTrialPeriodExpired = LInfo.IsTrialPeriodExpired(ActivationError)
        Catch ex As Exception
            ActivationError = True
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "IsTrialPeriodExpired", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)

        Finally

        End Try
    End Function
    ''' <summary>
    ''' On an exception the result stays at the Boolean default, False, so a failed check reads as
    ''' an invalid code. mOk is also cleared.
    ''' </summary>
    Public Function IsActivationCodeOk(ByVal ActivationCode As String) As Boolean

        Try


            IsActivationCodeOk = LInfo.IsActivationCodeOk(ActivationCode, False)

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "IsActivationCodeOk", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)


        Finally

        End Try
    End Function

    ''' <summary>
    ''' Fields below are state for device sending and ticket reading; the WithEvents timers among
    ''' them raise Tick events into handlers bound by Handles.
    ''' </summary>
    Private CanContinueReadingTickets As Boolean
    Private regKey As RegistryKey
    Private mThisSubKey As String

    Private KillAllPlus As Boolean

    Private disposedValue As Boolean ' To detect redundant calls

    Private SendPluProgressBar As ProgressBar
    Private SendLabelProgressBar As ProgressBar
    Private SendingNow As Boolean
    ''' <summary>
    ''' Given its one-second interval and started by Initialize.
    ''' </summary>
    Private WithEvents ActivationTimer As System.Windows.Forms.Timer
    Private ActivationTimerCount As Long
    Private ReadedArticles As cArticles
    Private MUIFilePath As String
    Private WithEvents AutomaticTicketReaderTimer As System.Windows.Forms.Timer
    Private WithEvents ManualTicketReaderTimer As System.Windows.Forms.Timer
    Private FinishManualTicketReading As Boolean
    ''' <summary>
    ''' Its interval comes from mSettings.AutoRestartTime in Initialize. That value is in
    ''' milliseconds, for example 5000 gives five seconds.
    ''' </summary>
    Private WithEvents AutoContinueTimer As System.Windows.Forms.Timer
    Private StartQuerying As Boolean
    Private CounterQuerying As Integer
End Class
