''' <summary>
''' Class for Fonst Object
''' </summary>
Public Class cFonts
    ''' <summary>
    ''' Unique Record Id ('Primary Key')
    ''' </summary>
    Private mId As Int64
    ''' <summary>
    ''' Pass back for Confirm OK 
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Version Number
    ''' </summary>
    Private mVersion As String = "1.0.0.0"

    Private mNumber As Int64

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Unique Primary Key Record Id 
    ''' </summary>
    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal value As Int64)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Class Confirm Flag
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Class Version Number
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' The value is stored as Int64 and converted on every access: "12" is kept as 12 and read
    ''' back as "12". Text that is not a number throws InvalidCastException.
    ''' </summary>
    Public Property Number() As String
        Get
            Return mNumber
        End Get
        Set(ByVal value As String)
            mNumber = value
        End Set
    End Property

#Region "Methods & Functions"
    ''' <summary>
    ''' Activate Formular for Select a Font from List
    ''' </summary>
    Dim FormularList As frmFonts
    Public Function SelectFromList() As Int64
        Try
            FormularList = New frmFonts
            FormularList.Fonts = Me 'Provide Reference for Class
            FormularList.ShowDialog()
            ' The dialog gets this instance, so OK and Number are read as the form left them.
            ' Without confirmation, or on error, the function returns 0, the same value as
            ' font number 0.
            If mOk = True Then
                SelectFromList = mNumber
            Else
            End If
            FormularList.Dispose()
            FormularList = Nothing
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Function
#End Region
End Class
