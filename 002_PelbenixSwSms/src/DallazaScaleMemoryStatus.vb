' Keeps a named record with an id and key, plus a list of DallazaArticleMemoryStatus objects. The
' list is created empty with each instance and is exposed read-only, so callers fill it in place.
' The constructor runs Initialize, which calls PerformLocalization, and caught exceptions set OK
' to False and go to PublicVariables.iLog.SaveErrLog. Copy makes a shallow duplicate, and ToString
' returns the name.
#Region "Imports"

Imports System.Xml.Serialization
Imports System.Runtime.InteropServices.RuntimeInformation
Imports System.Runtime.InteropServices.OSPlatform
Imports Pelbenix.Sw.Sms.PublicVariables

#End Region

Public Class DallazaScaleMemoryStatus

#Region "Member Variables"

    Private mId As Long
    ''' <summary>
    ''' Starts False and is only ever set to False here, after a caught exception.
    ''' </summary>
    Private mOk As Boolean = False

    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""


    Private mName As String = ""
    ''' <summary>
    ''' Created once per instance. The property has no setter, so the list reference cannot be
    ''' replaced, but callers can add, remove and reorder items freely. The class never checks those
    ''' items for Nothing or duplicates.
    ''' </summary>
    Private mArticleMemoryStatuses As New List(Of DallazaArticleMemoryStatus)

#End Region

#Region "Public Properties"


    Public ReadOnly Property ArticleMemoryStatuses As List(Of DallazaArticleMemoryStatus)
        Get
            Return mArticleMemoryStatuses
        End Get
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
    ''' Returns 0, or -1 after logging an exception. New discards this value.
    ''' </summary>
    Private Function Initialize() As Long

        Try

            Call PerformLocalization()


        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaScaleMemoryStatus.vb", NameOf(Initialize), My.Computer.Name, My.User.Name, "0", "0",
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
                "DallazaScaleMemoryStatus.vb", NameOf(PerformLocalization), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
        Return 0
    End Function

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns an empty string until Name is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' MemberwiseClone copies the list reference, not the list itself, so the copy and the original
    ''' share one ArticleMemoryStatuses list. An item added through either object shows in both. New
    ''' does not run for the copy. On failure Nothing is returned and the original's OK is set to
    ''' False.
    ''' </summary>
    Public Function Copy() As DallazaScaleMemoryStatus

        Try
            Return CType(MemberwiseClone(), DallazaScaleMemoryStatus)

        Catch ex As Exception

            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaScaleMemoryStatus.vb", NameOf(Copy), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try

    End Function


    Private Function PerformDebugReport() As Long

        Try

            Debug.Print("DallazaScaleMemoryStatus.vb")

        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "DallazaScaleMemoryStatus.vb", NameOf(PerformDebugReport), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
        Return 0
    End Function

#End Region

#Region "Constructor"

    Public Sub New()
        Initialize()
    End Sub

#End Region


End Class
