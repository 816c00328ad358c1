' Holds per-article values (id, name, key, long-text switch, text length, ingredient line count
' and an oversize flag) as plain get/set state, with no logic linking one value to another. The
' constructor runs Initialize, which calls PerformLocalization inside a Try. Any exception caught
' here or in Copy sets OK to False and sends the file name, method name, machine and user names
' and exception details to PublicVariables.iLog.SaveErrLog.
#Region "Imports"

Imports System.Xml.Serialization
Imports System.Runtime.InteropServices.RuntimeInformation
Imports System.Runtime.InteropServices.OSPlatform
Imports Pelbenix.Sw.Sms.PublicVariables

#End Region

Public Class DallazaArticleMemoryStatus

#Region "Member Variables"

    Private mId As Long
    ''' <summary>
    ''' OK starts False, and this class only ever sets it to False, after a caught exception.
    ''' Setting it True is left to callers through the OK property.
    ''' </summary>
    Private mOk As Boolean = False

    ''' <summary>
    ''' Exposed only through a read-only property, so every instance reports this same string.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""


    Private mName As String = ""
    ''' <summary>
    ''' The class never reads, checks or derives these four fields from each other, so whoever sets
    ''' them must keep them consistent. The numbers start at 0 and the flags at False.
    ''' </summary>
    Private mUse_LongText As Boolean = False
    Private mTextLength As Integer = 0
    Private mIngredientsLinesNeeded As Integer = 0
    Private mError_LongTextOversize As Boolean = False
#End Region


#Region "Public Properties"

    Public Property Use_LongText As Boolean
        Get
            Return mUse_LongText
        End Get
        Set(value As Boolean)
            mUse_LongText = value
        End Set
    End Property


    Public Property TextLength As Integer
        Get
            Return mTextLength
        End Get
        Set(value As Integer)
            mTextLength = value
        End Set
    End Property


    Public Property IngredientsLinesNeeded As Integer
        Get
            Return mIngredientsLinesNeeded
        End Get
        Set(value As Integer)
            mIngredientsLinesNeeded = value
        End Set
    End Property

    Public Property Error_LongTextOversize As Boolean
        Get
            Return mError_LongTextOversize
        End Get
        Set(value As Boolean)
            mError_LongTextOversize = value
        End Set
    End Property

    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version As String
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

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns 0 on success, or -1 after logging a caught exception. New discards this result, so a
    ''' failure shows only through OK and the error log.
    ''' </summary>
    Private Function Initialize() As Long

        Try

            Call PerformLocalization()


        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaArticleMemoryStatus.vb", NameOf(Initialize), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
        Return 0
    End Function

    Private Function PerformLocalization() As Long

        Try


        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaArticleMemoryStatus.vb", NameOf(PerformLocalization), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
        Return 0
    End Function

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns Name, which is an empty string until it is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' MemberwiseClone copies every field into a new instance without running New. Because these
    ''' fields are value types or strings, later sets on the copy leave the original unchanged. On
    ''' failure Nothing is returned, so callers must check for it.
    ''' </summary>
    Public Function Copy() As DallazaArticleMemoryStatus

        Try
            Return CType(MemberwiseClone(), DallazaArticleMemoryStatus)

        Catch ex As Exception

            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaArticleMemoryStatus.vb", NameOf(Copy), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try

    End Function


    Private Function PerformDebugReport() As Long

        Try

            Debug.Print("DallazaArticleMemoryStatus.vb")

        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaArticleMemoryStatus.vb", NameOf(PerformDebugReport), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
        Return 0
    End Function

#End Region

#Region "Constructor"

    ''' <summary>
    ''' A failure inside Initialize is caught and logged there instead of being thrown from New.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub

#End Region

End Class
