' Holds one printable text block: its text, the printer line length and line count, the layout
' position, font settings, rotation and label height, each kept in a private field behind a
' property. Printer_LinesNeeded works out from the text length and the printer line length how
' many printer lines the text fills. The constructor runs Initialize, which calls
' PerformLocalization. Each private routine and Copy catch errors the same way: log through
' iLog.SaveErrLog, clear mOk, and return -1 or Nothing.
Option Explicit On

Public Class TextBlock_Dallaza

    Private mId As Long
    ''' <summary>
    ''' Starts False and each catch block sets it back to False; nothing in this class sets it to
    ''' True, only the OK setter can.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""

    Private mName As String = ""

    Private mIndex As Integer = 0
    Private mOverAllCount As Integer = 0

    Private mContent As String = ""

    ''' <summary>
    ''' Stored and returned as is; the Content setter does not check text against it.
    ''' </summary>
    Private mMaxContentLengthLimit As Integer = 0
    ''' <summary>
    ''' Characters per printer line and the divisor in Printer_LinesNeeded, so it must stay above
    ''' zero for that count to be a usable number.
    ''' </summary>
    Private mLineLengthInPrinter As Integer = 60
    ''' <summary>
    ''' Set only through Printer_LinesCount and not derived from Printer_LinesNeeded, so the two can
    ''' differ.
    ''' </summary>
    Private mLinesCountInPrinter As Integer = 1

    Private mFont As Drawing.Font
    Private mFontName As String = ""
    ''' <summary>
    ''' Point is a structure, so the getter returns a copy; change the factor by assigning a whole
    ''' new Point.
    ''' </summary>
    Private mFontSizeFactor As New Drawing.Point(10, 10)

    Private mXpos As Integer = 28
    Private mLinesSpacing As Integer = 25
    Private mYposStart As Integer = 400


    Private mDontUpdate_New As Boolean = False
    Private mContent_Converted As String = ""

    Private mRotateTsc90Deg As Boolean = False

    Private mPrinterLabelHeight As Single = 100

    ''' <summary>
    ''' Declared without a type, so the property is Object and the setter converts the value into a
    ''' Single at run time; a value that cannot convert throws InvalidCastException.
    ''' </summary>
    Public Property PrinterLabelHeight()
        Get
            Return mPrinterLabelHeight
        End Get
        Set(ByVal value)
            mPrinterLabelHeight = value
        End Set
    End Property


    ''' <summary>
    ''' Also untyped: the value is converted to Boolean when set and returned boxed as Object.
    ''' </summary>
    Public Property RotateTsc90Deg()
        Get
            Return mRotateTsc90Deg
        End Get
        Set(ByVal value)
            mRotateTsc90Deg = value
        End Set
    End Property

    Public Property Content_Converted As String
        Get
            Return mContent_Converted
        End Get
        Set(value As String)
            mContent_Converted = value
        End Set
    End Property

    Public Property YposStart As Integer
        Get
            Return mYposStart
        End Get
        Set(value As Integer)
            mYposStart = value
        End Set
    End Property

    Public Property LinesSpacing As Integer
        Get
            Return mLinesSpacing
        End Get
        Set(value As Integer)
            mLinesSpacing = value
        End Set
    End Property

    Public Property Xpos As Integer
        Get
            Return mXpos
        End Get
        Set(value As Integer)
            mXpos = value
        End Set
    End Property

    Public Property FontSizeFactor As Drawing.Point
        Get
            Return mFontSizeFactor
        End Get
        Set(value As Drawing.Point)
            mFontSizeFactor = value
        End Set
    End Property

    Public Property FontName As String
        Get
            Return mFontName
        End Get
        Set(value As String)
            mFontName = value
        End Set
    End Property

    Public Property DontUpdate_New As Boolean
        Get
            Return mDontUpdate_New
        End Get
        Set(value As Boolean)
            mDontUpdate_New = value
        End Set
    End Property

    Public Property OverAllCount As Integer
        Get
            Return mOverAllCount
        End Get
        Set(value As Integer)
            mOverAllCount = value
        End Set
    End Property
    Public Property Index As Integer
        Get
            Return mIndex
        End Get
        Set(value As Integer)
            mIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Ceiling division of the text length by the line length. With 130 characters and 60 per line,
    ''' 130/60 is about 2.17; the fraction is above zero, so Int gives 2 and the result is 3. With
    ''' 120 characters the quotient is exactly 2, so the result is 2. Empty text gives 0.
    ''' </summary>
    Public ReadOnly Property Printer_LinesNeeded As Integer
        Get
            If (Me.TotalContentLength / Me.Printer_LineLength) - Int(Me.TotalContentLength / Me.Printer_LineLength) > 0 Then
                Return Int(Me.TotalContentLength / Me.Printer_LineLength) + 1
            Else
                Return Int(Me.TotalContentLength / Me.Printer_LineLength)
            End If
        End Get
    End Property
    Public Property Content As String
        Get
            Return mContent
        End Get
        Set(value As String)
            mContent = value
        End Set
    End Property
    ''' <summary>
    ''' Reads mContent.Length directly, so Content must not be set to Nothing or this and
    ''' Printer_LinesNeeded throw.
    ''' </summary>
    Public ReadOnly Property TotalContentLength As Integer
        Get
            Return mContent.Length
        End Get
    End Property
    Public Property Printer_LinesCount As Integer
        Get
            Return mLinesCountInPrinter
        End Get
        Set(value As Integer)
            mLinesCountInPrinter = value
        End Set
    End Property
    Public Property Printer_LineLength As Integer
        Get
            Return mLineLengthInPrinter
        End Get
        Set(value As Integer)
            mLineLengthInPrinter = value
        End Set
    End Property
    Public Property MaxContentLengthLimit As Integer
        Get
            Return mMaxContentLengthLimit
        End Get
        Set(value As Integer)
            mMaxContentLengthLimit = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
    Public Property Name As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public Property Key As String
        Get
            Return mKey
        End Get
        Set(value As String)
            mKey = value
        End Set
    End Property
    ''' <summary>
    ''' Called once from New. The constructor ignores the 0 or -1 result, so a failure shows only in
    ''' the log and in OK.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            Call PerformLocalization()

            Return 0

        Catch ex As Exception
            Dim exS As Exception
            exS = ex
            mOk = False
            iLog.SaveErrLog("TextBlock_Dallaza.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exS = Nothing
            Return -1
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns 0 without doing any work; Initialize calls it, so anything added here runs for every
    ''' new block.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            Dim exS As Exception
            exS = ex
            mOk = False
            iLog.SaveErrLog("TextBlock_Dallaza.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exS = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Anything that formats the block as text shows its Name, which is an empty string until set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName

    End Function
    ''' <summary>
    ''' MemberwiseClone makes a shallow copy: the value fields and strings are duplicated, but mFont
    ''' refers to the same Font object in both blocks. On error it returns Nothing and clears OK on
    ''' the original.
    ''' </summary>
    Public Function Copy() As TextBlock_Dallaza
        Try
            Return DirectCast(Me.MemberwiseClone, TextBlock_Dallaza)
        Catch ex As Exception
            Dim exS As Exception
            exS = ex
            mOk = False
            iLog.SaveErrLog("TextBlock_Dallaza.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exS = Nothing
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Writes the file name to the debug output and returns 0.
    ''' </summary>
    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("TextBlock_Dallaza.vb")
            Return 0
        Catch ex As Exception
            Dim exS As Exception
            exS = ex
            mOk = False
            iLog.SaveErrLog("TextBlock_Dallaza.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exS = Nothing
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Field initializers have already set the defaults above before Initialize runs.
    ''' </summary>
    Public Sub New()
        Call Me.Initialize()
    End Sub
End Class
