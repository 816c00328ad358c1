' Holds one set of batch-operation settings for PLU codes as plain get/set properties: a start
' position and length, a PLU prefix, suffix and sample, a scale id, and separate change flags,
' change types and replacement text for prefix and suffix. The class stores values only and
' applies no checks or processing to them. Two private methods share one error pattern: on an
' exception they clear mOk, log through iLog.SaveErrLog with the file and method name, and return
' -1, while 0 means success.
Imports Pelbenix.Sw.Sms.PublicVariables
Public Class BatchOperation
    ''' <summary>
    ''' Backed by Long; None (0) is the default for both the prefix and suffix change type.
    ''' </summary>
    Enum ChangeTypes As Long
        None = 0
        Add = 1
        Delete = 2
        Change = 3
    End Enum
#Region "Class Object Properties"
    Private mId As Long
    ''' <summary>
    ''' Starts False; the shown code only ever sets it back to False, inside the Catch blocks, and
    ''' callers read or set it through OK.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Start and length default to 0 and are stored as given, with no range check, so negative or
    ''' oversized values are kept unchanged.
    ''' </summary>
    Private mPluCodeStart As Integer = 0
    Private mPluCodeLength As Integer = 0
    Private mPluCodePrefix As String = ""
    Private mPluCodeSuffix As String = ""
    Private mPluCodeSample As String = ""
    Private mScaleId As Integer = 0
    ''' <summary>
    ''' Each change flag and its change type are set independently; nothing here requires a True
    ''' flag to come with a type other than None.
    ''' </summary>
    Private mChangePrefix As Boolean = False
    Private mChangeSuffix As Boolean = False
    Private mChangeTypePrefix As ChangeTypes = ChangeTypes.None
    Private mChangeTypeSuffix As ChangeTypes = ChangeTypes.None
    Private mPrefix As String = ""
    Private mSuffix As String = ""
    Property Suffix() As String
        Get
            Return mSuffix
        End Get
        Set(ByVal value As String)
            mSuffix = value
        End Set
    End Property

    Property Prefix() As String
        Get
            Return mPrefix
        End Get
        Set(ByVal value As String)
            mPrefix = value
        End Set
    End Property

    Property ChangeTypeSuffix() As ChangeTypes
        Get
            Return mChangeTypeSuffix
        End Get
        Set(ByVal value As ChangeTypes)
            mChangeTypeSuffix = value
        End Set
    End Property

    Property ChangeTypePrefix() As ChangeTypes
        Get
            Return mChangeTypePrefix
        End Get
        Set(ByVal value As ChangeTypes)
            mChangeTypePrefix = value
        End Set
    End Property

    Property ChangeSuffix() As Boolean
        Get
            Return mChangeSuffix
        End Get
        Set(ByVal value As Boolean)
            mChangeSuffix = value
        End Set
    End Property

    Property ChangePrefix() As Boolean
        Get
            Return mChangePrefix
        End Get
        Set(ByVal value As Boolean)
            mChangePrefix = value
        End Set
    End Property

    Property ScaleId() As Integer
        Get
            Return mScaleId
        End Get
        Set(ByVal value As Integer)
            mScaleId = value
        End Set
    End Property

    Property PluCodeSample() As String
        Get
            Return mPluCodeSample
        End Get
        Set(ByVal value As String)
            mPluCodeSample = value
        End Set
    End Property

    Property PluCodeSuffix() As String
        Get
            Return mPluCodeSuffix
        End Get
        Set(ByVal value As String)
            mPluCodeSuffix = value
        End Set
    End Property

    Property PluCodePrefix() As String
        Get
            Return mPluCodePrefix
        End Get
        Set(ByVal value As String)
            mPluCodePrefix = value
        End Set
    End Property

    Property PluCodeLength() As Integer
        Get
            Return mPluCodeLength
        End Get
        Set(ByVal value As Integer)
            mPluCodeLength = value
        End Set
    End Property

    Property PluCodeStart() As Integer
        Get
            Return mPluCodeStart
        End Get
        Set(ByVal value As Integer)
            mPluCodeStart = value
        End Set
    End Property

    Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Property OK() As Boolean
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

#Region "Class Object Methods"

    ''' <summary>
    ''' Returns 0 whenever PerformLocalization returns normally, whatever value it returns; only an
    ''' exception thrown to this level gives -1.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("BatchOperation.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The Try body holds only Return 0, so this returns 0 unless an exception occurs, in which
    ''' case it follows the same clear-log-return -1 path as Initialize.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("BatchOperation.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

#End Region


End Class
