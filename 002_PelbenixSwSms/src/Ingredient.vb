''' <summary>
''' Holds one entry of an Ingredients list: an identifier, key, name, free text, a slot Index and a
''' PLU id, number and text index. Index and PluTextIndex default to -1, and the PLU id and number
''' default to 0. The constructor runs Initialize and then PerformLocalization; each returns 0, or
''' -1 after it hands the exception to iLog.SaveErrLog and clears OK. Copy returns a shallow clone,
''' and ToString returns the Name.
''' </summary>
Public Class Ingredient

#Region "Declaration"

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    ''' <summary>
    ''' Ingredients.FirstIndexFree treats an empty Text as a free slot and reads its .Length
    ''' directly, so this must not be set to Nothing or that scan throws.
    ''' </summary>
    Private mText As String = ""
    ''' <summary>
    ''' -1 means no slot is assigned. Ingredients.FirstIndexFree returns this value for the first
    ''' empty entry, not the entry's position in the list.
    ''' </summary>
    Private mIndex As Integer = -1
    Private mPluId As Integer = 0
    Private mPluNumber As Integer = 0
    Private mPluTextIndex As Integer = -1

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

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal value As String)
            mKey = value
        End Set
    End Property

    Public Property PluTextIndex() As Integer
        Get
            Return mPluTextIndex
        End Get
        Set(ByVal value As Integer)
            mPluTextIndex = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property

    Public Property PluNumber() As Integer
        Get
            Return mPluNumber
        End Get
        Set(ByVal value As Integer)
            mPluNumber = value
        End Set
    End Property

    Public Property PluId() As Integer
        Get
            Return mPluId
        End Get
        Set(ByVal value As Integer)
            mPluId = value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal value As Integer)
            mIndex = value
        End Set
    End Property

#End Region

#Region "Initialization"

    ''' <summary>
    ''' Initialize's return value is dropped, so a failure shows only through OK and the iLog error
    ''' call.
    ''' </summary>
    Sub New()
        Me.Initialize()
    End Sub

    Private Function Initialize() As Long

        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredient.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

    Private Function PerformLocalization() As Long

        Try

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredient.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

#Region "Util"

    Public Overrides Function ToString() As String
        Return Me.mName
    End Function

    ''' <summary>
    ''' A field-by-field clone. Every field is a value type or an immutable string, so changing the
    ''' copy never changes the original. Returns Nothing if cloning fails.
    ''' </summary>
    Public Function Copy() As Ingredient
        Try
            Return MyBase.MemberwiseClone
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredient.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return Nothing
        End Try
    End Function

    Private Function PerformDebugReport() As Long

        Try
            ' Debug.Print is compiled in only when DEBUG is defined, so in release builds the
            ' method just returns 0.
            Debug.Print("Ingredient.vb")

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredient.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

End Class
