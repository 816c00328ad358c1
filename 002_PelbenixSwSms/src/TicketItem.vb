''' <summary>
''' Holds one ticket line: product codes, unit and total prices, weight data, cancellation and sign
''' flags, and links back to its ticket by number and Id. Every property is a plain field accessor
''' with no calculation, so TotalPrice is not derived from UnitPrice and Weight here, and whoever
''' fills the line must set each value. When the line is put into a TicketItems collection, that
''' collection overwrites its Key and Id. Construction runs Initialize, which logs a failure through
''' iLog and clears OK instead of throwing.
''' </summary>
Public Class TicketItem
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

#Region "Members"

    Private mTotalPrice As Decimal = 0
    Private mLineNumber As Long = 0
    Private mProductCode As Long = 0
    Private mProductCodeCustom As String = ""
    Private mUnitPrice As Decimal = 0
    ''' <summary>
    ''' A new line counts as weighed, but Weight stays -1 until its setter is called, so a line can
    ''' be marked weighed while still holding no assigned weight.
    ''' </summary>
    Private mWeighed As Boolean = True
    Private mWeight As Decimal = -1
    ''' <summary>
    ''' Spelled Canceled here but Cancelled on Ticket; the two flags are separate fields, so
    ''' cancelling a ticket does not mark its lines.
    ''' </summary>
    Private mCanceled As Boolean = False
    Private mBovineCard As Long = 0
    ''' <summary>
    ''' Positive defaults to True, as on Ticket; the line flag and the ticket flag are independent
    ''' and nothing here keeps them in step.
    ''' </summary>
    Private mPositive As Boolean = True
    ''' <summary>
    ''' TicketNumber and TicketID point to the owning ticket but are not filled automatically;
    ''' TicketItems.Add sets only Key and Id.
    ''' </summary>
    Private mTicketNumber As Long = 0
    Private mTicketID As Long = 0
    ''' <summary>
    ''' Key has no initializer and stays 0 until TicketItems.Add assigns the next counter value.
    ''' </summary>
    Private mKey As Long
    Private mOrderNumber As String = ""
    Private mBatchNumber As String = ""

#End Region

#Region "Properties"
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

    Public Property TicketNumber() As Long
        Get
            Return mTicketNumber
        End Get
        Set(ByVal value As Long)
            mTicketNumber = value
        End Set
    End Property

    Public Property TicketId() As Long
        Get
            Return mTicketID
        End Get
        Set(ByVal value As Long)
            mTicketID = value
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


    Public Property LineNumber() As Long
        Get
            Return mLineNumber
        End Get
        Set(ByVal value As Long)
            mLineNumber = value
        End Set
    End Property


    Public Property ProductCode() As Long
        Get
            Return mProductCode
        End Get
        Set(ByVal value As Long)
            mProductCode = value
        End Set
    End Property


    Public Property ProductCodeCustom() As String
        Get
            Return mProductCodeCustom
        End Get
        Set(ByVal value As String)
            mProductCodeCustom = value
        End Set
    End Property


    Public Property UnitPrice() As Decimal
        Get
            Return mUnitPrice
        End Get
        Set(ByVal value As Decimal)
            mUnitPrice = value
        End Set
    End Property


    Public Property Weighed() As Boolean
        Get
            Return mWeighed
        End Get
        Set(ByVal value As Boolean)
            mWeighed = value
        End Set
    End Property


    Public Property Weight() As Decimal
        Get
            Return mWeight
        End Get
        Set(ByVal value As Decimal)
            mWeight = value
        End Set
    End Property


    Public Property Canceled() As Boolean
        Get
            Return mCanceled
        End Get
        Set(ByVal value As Boolean)
            mCanceled = value
        End Set
    End Property


    Public Property BovineCard() As Long
        Get
            Return mBovineCard
        End Get
        Set(ByVal value As Long)
            mBovineCard = value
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

    Public Property Key() As Long
        Get
            Return mKey
        End Get
        Set(ByVal value As Long)
            mKey = value
        End Set
    End Property

    ''' <summary>
    ''' Id is overwritten by TicketItems.Add with the number of lines the collection held before
    ''' this one was added.
    ''' </summary>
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
    ''' Returns 0, or -1 after logging; New ignores the result, leaving OK as the only sign of
    ''' failure.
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
    ''' The Try body only returns 0, so the catch block is not reached.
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
    ''' Construction ends normally even when Initialize fails, because Initialize catches its own
    ''' exceptions.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub

#End Region
End Class
