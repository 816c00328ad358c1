''' <summary>
''' One language file of the mui folder, as ReadAvailableLocaleFiles reads it: its culture, culture id,
''' descriptions, file name, path and version.
''' </summary>
Public Class Language

#Region " Properties "
    ''' <summary>
    ''' Every field starts at 0 or an empty string, so a property that was never set returns 0 or ""
    ''' rather than Nothing.
    ''' </summary>
    Private mCultureID As Long = 0
    Private mCulture As String = ""
    Private mFileName As String = ""
    Private mFilePath As String = ""
    Private mFileVersion As String = ""
    Private mDescriptionEN As String = ""
    Private mDescriptionUI As String = ""

    ''' <summary>
    ''' WriteDefaultMUIFile writes the numeric culture id as the text of the language/id element,
    ''' for example 1051 for sk-SK and 2057 for en.
    ''' </summary>
    Public Property CultureID() As Long
        Get
            Return mCultureID
        End Get
        Set(ByVal value As Long)
            mCultureID = value
        End Set
    End Property

    ''' <summary>
    ''' This is the culture name from the language/culture element, for example "sk-SK". The file
    ''' name keeps its own casing, as in sk-sk.lang.
    ''' </summary>
    Public Property Culture() As String
        Get
            Return mCulture
        End Get
        Set(ByVal value As String)
            mCulture = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return mFileName
        End Get
        Set(ByVal value As String)
            mFileName = value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(ByVal value As String)
            mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' In the default files the root's version element holds Major.Minor.Build.0 of the program
    ''' that wrote them.
    ''' </summary>
    Public Property FileVersion() As String
        Get
            Return mFileVersion
        End Get
        Set(ByVal value As String)
            mFileVersion = value
        End Set
    End Property

    ''' <summary>
    ''' This is the language's name in English, for example "Slovak". DescriptionUI holds the name
    ''' in the language itself, for example "Slovensky".
    ''' </summary>
    Public Property DescriptionEN() As String
        Get
            Return mDescriptionEN
        End Get
        Set(ByVal value As String)
            mDescriptionEN = value
        End Set
    End Property

    Public Property DescriptionUI() As String
        Get
            Return mDescriptionUI
        End Get
        Set(ByVal value As String)
            mDescriptionUI = value
        End Set
    End Property
#End Region

End Class
