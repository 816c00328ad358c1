''' <summary>
''' Holds one ticket's header data as plain fields behind read/write properties, plus the ticket's
''' lines in a TicketItems collection created with each instance. Nothing here computes or checks
''' values: TotalPrice, NumberOfItems and the lines are set separately by callers, so keeping them
''' consistent with each other is the caller's job. The constructor runs Initialize, which calls
''' PerformLocalization; a failure in either is logged through iLog and clears OK instead of
''' propagating. When a ticket is added to a Tickets collection, that collection overwrites its Key
''' and Id.
''' </summary>
Public Class Ticket

    Private mId As Long
    ''' <summary>
    ''' OK starts False and nothing in this class sets it True; only the OK setter and the error
    ''' paths, which set it False, ever write it.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

#Region "Members"
    ''' <summary>
    ''' Members are numbered from 0 in declaration order, so Sale is 0, Super is 1 and
    ''' SelfServiceLocal is 7; inserting or reordering members would change the number any code
    ''' converts to or from.
    ''' </summary>
    Public Enum TicketTypes As Long
        Sale
        Super
        Packing
        SelfService
        SaleLocal
        SuperLocal
        PackingLocal
        SelfServiceLocal
    End Enum

    ''' <summary>
    ''' Key has no initializer and stays 0 until Tickets.Add assigns it the next value of its
    ''' running counter.
    ''' </summary>
    Private mKey As Long
    ''' <summary>
    ''' A new ticket defaults to Packing, not to the first enum member Sale.
    ''' </summary>
    Private mTicketType As TicketTypes = TicketTypes.Packing
    Private mTicketNumber As Long = 0
    Private mTicketNumberCustom As String = ""
    Private mTicketFileName As String = ""
    Private mSectionNumber As Long = 0
    Private mOperatorNumber As Long = 0
    Private mClientNumber As Long = 0
    Private mScaleNumber As Long = 0
    Private mNumberOfItems As Long = 0
    Private mPositive As Boolean = True
    Private mTotalPrice As Decimal = 0
    ''' <summary>
    ''' TicketTime and TicketDate are separate fields and both start at the Date type's default
    ''' value until set.
    ''' </summary>
    Private mTicketTime As Date
    Private mTicketDate As Date
    ''' <summary>
    ''' Each ticket gets its own TicketItems, so item keys and Ids count from the start for every
    ''' ticket; the Items setter can swap in another collection, which is then shared with whoever
    ''' passed it.
    ''' </summary>
    Private mItems As New TicketItems
    Private mCancelled As Boolean = False
    Private mOrderNumber As String = ""
    Private mBatchNumber As String = ""

#End Region

#Region "Properties"


    Public Property Key() As Long
        Get
            Return mKey
        End Get
        Set(ByVal value As Long)
            mKey = value
        End Set
    End Property
    Public Property BatchNumber() As String
        Get
            Return mBatchNumber
        End Get
        Set(ByVal value As String)
            mBatchNumber = value
        End Set
    End Property

    Public Property OrderNumber() As String
        Get
            Return mOrderNumber
        End Get
        Set(ByVal value As String)
            mOrderNumber = value
        End Set
    End Property

    Public Property TicketType() As TicketTypes
        Get
            Return mTicketType
        End Get
        Set(value As TicketTypes)
            mTicketType = value
        End Set
    End Property

    Public Property TicketNumber() As Long
        Get
            Return mTicketNumber
        End Get
        Set(ByVal value As Long)
            mTicketNumber = value
        End Set
    End Property

    Public Property TicketFileName() As String
        Get
            Return mTicketFileName
        End Get
        Set(ByVal value As String)
            mTicketFileName = value
        End Set
    End Property

    Public Property TicketNumberCustom() As String
        Get
            Return mTicketNumberCustom
        End Get
        Set(ByVal value As String)
            mTicketNumberCustom = value
        End Set
    End Property


    Public Property SectionNumber() As Long
        Get
            Return mSectionNumber
        End Get
        Set(ByVal value As Long)
            mSectionNumber = value
        End Set
    End Property


    Public Property OperatorNumber() As Long
        Get
            Return mOperatorNumber
        End Get
        Set(ByVal value As Long)
            mOperatorNumber = value
        End Set
    End Property


    Public Property ClientNumber() As Long
        Get
            Return mClientNumber
        End Get
        Set(ByVal value As Long)
            mClientNumber = value
        End Set
    End Property


    Public Property ScaleNumber() As Long
        Get
            Return mScaleNumber
        End Get
        Set(ByVal value As Long)
            mScaleNumber = value
        End Set
    End Property


    Public Property NumberOfItems() As Long
        Get
            Return mNumberOfItems
        End Get
        Set(ByVal value As Long)
            mNumberOfItems = value
        End Set
    End Property


    Public Property Positive() As Boolean
        Get
            Return mPositive
        End Get
        Set(ByVal value As Boolean)
            mPositive = value
        End Set
    End Property


    Public Property TotalPrice() As Decimal
        Get
            Return mTotalPrice
        End Get
        Set(ByVal value As Decimal)
            mTotalPrice = value
        End Set
    End Property


    Public Property TicketTime() As DateTime
        Get
            Return mTicketTime
        End Get
        Set(ByVal value As DateTime)
            mTicketTime = value
        End Set
    End Property


    Public Property TicketDate() As DateTime
        Get
            Return mTicketDate
        End Get
        Set(ByVal value As DateTime)
            mTicketDate = value
        End Set
    End Property


    Public Property Items() As TicketItems
        Get
            Return mItems
        End Get
        Set(ByVal value As TicketItems)
            mItems = value
        End Set
    End Property


    Public Property Cancelled() As Boolean
        Get
            Return mCancelled
        End Get
        Set(ByVal value As Boolean)
            mCancelled = value
        End Set
    End Property


    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property


#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns 0 on success or -1 after logging; the constructor discards this value, so the only
    ''' lasting sign of a failure is OK being False.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("XX.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            Return -1

        Finally
        End Try
    End Function

    ''' <summary>
    ''' The Try body only returns 0, so nothing here reaches the catch block.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try
            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("xxx.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function

#End Region

#Region "Constructors and Eliminators"

    ''' <summary>
    ''' Construction ends normally even when Initialize fails, because Initialize catches and logs
    ''' its own exceptions.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub

#End Region
End Class
