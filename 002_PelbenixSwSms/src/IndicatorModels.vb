' Builds a fixed catalogue of IndicatorTemplate entries in a list exposed read-only. The
' constructor calls Initialize, which appends 21 entries, each built from an identifier string and
' an empty second argument. The group of 10 "E-" entries comes before the group of 11 beginning
' "EGT-", and the list keeps that insertion order. Caught exceptions set OK to False and are
' passed to PublicVariables.iLog.SaveErrLog. Copy makes a shallow duplicate, and ToString returns
' the name.
#Region "Imports"

Imports System.Xml.Serialization
Imports System.Runtime.InteropServices.RuntimeInformation
Imports System.Runtime.InteropServices.OSPlatform
Imports Pelbenix.Sw.Sms.PublicVariables
#End Region

Public Class IndicatorModels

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
    ''' Field initializers run before the constructor body, so the list already exists when
    ''' Initialize adds to it. The read-only property blocks replacing the list but not changing its
    ''' contents.
    ''' </summary>
    Private mList As List(Of IndicatorTemplate) = New List(Of IndicatorTemplate)()

#End Region

#Region "Public Properties"


    Public ReadOnly Property List As List(Of IndicatorTemplate)
        Get
            Return mList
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
    ''' Initialize is private and called only from New, so each instance gets the entries exactly
    ''' once; a second call would append a duplicate set. If an Add throws, entries added before it
    ''' stay in the list, OK becomes False and -1 is returned, which New ignores.
    ''' </summary>
    Private Function Initialize() As Long

        Try

            Call PerformLocalization()
            ' Every entry gets an identifier and an empty string. List positions follow this
            ' order, so any code reading by index depends on it.
            mList.Add(New IndicatorTemplate("E-AF01", ""))
            mList.Add(New IndicatorTemplate("E-AF02", ""))
            mList.Add(New IndicatorTemplate("E-AF03", ""))
            mList.Add(New IndicatorTemplate("E-AF04", ""))
            mList.Add(New IndicatorTemplate("E-AF05", ""))
            mList.Add(New IndicatorTemplate("E-AF08", ""))
            mList.Add(New IndicatorTemplate("E-AF09", ""))
            mList.Add(New IndicatorTemplate("E-BATCH", ""))
            mList.Add(New IndicatorTemplate("E-BATCH1", ""))
            mList.Add(New IndicatorTemplate("E-CHECK", ""))

            ' This second group of 11 follows the first 10 entries (indexes 0 to 9), so it fills
            ' indexes 10 to 20.
            mList.Add(New IndicatorTemplate("EGT-AF01", ""))
            mList.Add(New IndicatorTemplate("EGT-AF02", ""))
            mList.Add(New IndicatorTemplate("21176024", ""))
            mList.Add(New IndicatorTemplate("EGT-AF03", ""))
            mList.Add(New IndicatorTemplate("EGT-AF04", ""))
            mList.Add(New IndicatorTemplate("EGT-AF05", ""))
            mList.Add(New IndicatorTemplate("EGT-AF08", ""))
            mList.Add(New IndicatorTemplate("EGT-AF09", ""))
            mList.Add(New IndicatorTemplate("EGT-BATCH", ""))
            mList.Add(New IndicatorTemplate("EGT-BATCH1", ""))
            mList.Add(New IndicatorTemplate("EGT-CHECK", ""))

        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "IndicatorModels.vb", NameOf(Initialize), My.Computer.Name, My.User.Name, "0", "0",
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
                "IndicatorModels.vb", NameOf(PerformLocalization), My.Computer.Name, My.User.Name, "0", "0",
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
    ''' MemberwiseClone leaves the copy pointing at the same List, so both objects see the same 21
    ''' templates and any later change to them. Initialize does not run again for the copy. On
    ''' failure Nothing is returned.
    ''' </summary>
    Public Function Copy() As IndicatorModels

        Try
            Return CType(MemberwiseClone(), IndicatorModels)

        Catch ex As Exception

            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "IndicatorModels.vb", NameOf(Copy), My.Computer.Name, My.User.Name, "0", "0",
                              ex.Source, ex.Message, Nothing)
            Return Nothing
        End Try

    End Function


    Private Function PerformDebugReport() As Long

        Try

            Debug.Print("IndicatorModels.vb")

        Catch ex As Exception
            mOk = False
            Call PublicVariables.iLog.SaveErrLog(
                "IndicatorModels.vb", NameOf(PerformDebugReport), My.Computer.Name, My.User.Name, "0", "0",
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
