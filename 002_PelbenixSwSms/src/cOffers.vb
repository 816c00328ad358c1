''' <summary>
''' Holds one offer record (its id, banner, eleven item strings, and the shop, section and scale it
''' belongs to by id and name) and runs its edit cycle. Update loads the record through DataStore
''' and hands this same instance to an frmOffers dialog opened in UPDATE mode. After the dialog
''' closes, Update writes the record back only when OK is True, so changes the dialog makes to these
''' properties are what get saved. Update returns 0 when it finishes and -1 after logging an
''' exception.
''' </summary>
Public Class cOffers
    Inherits Object
    ' Private Variables
    Private mId As Long
    ''' <summary>
    ''' Starts False; Update saves only if this is True once the dialog has closed.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mBanner As String
    ''' <summary>
    ''' Upper bound 10 gives eleven entries, indexes 0 through 10. Item indexes the array directly,
    ''' so any other index throws IndexOutOfRangeException.
    ''' </summary>
    Private mItem(10) As String
    Private mShopID As Long
    Private mSectionID As Long
    Private mScaleID As Long
    Private mShopName As String
    Private mSectionName As String
    Private mScaleName As String
    ' Private Resources
    Private Formular As frmOffers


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
    ''' <summary>
    ''' As the default property, callers can write offer(3) instead of offer.Item(3).
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As String
        Get
            Return mItem(Index)
        End Get
        Set(ByVal Value As String)
            mItem(Index) = Value
        End Set
    End Property
    Public Property Banner() As String
        Get
            Return mBanner
        End Get
        Set(ByVal Value As String)
            mBanner = Value
        End Set
    End Property
    Public Property ShopID() As Long
        Get
            Return mShopID
        End Get
        Set(ByVal Value As Long)
            mShopID = Value
        End Set
    End Property
    Public Property SectionID() As Long
        Get
            Return mSectionID
        End Get
        Set(ByVal Value As Long)
            mSectionID = Value
        End Set
    End Property
    Public Property ScaleID() As Long
        Get
            Return mScaleID
        End Get
        Set(ByVal Value As Long)
            mScaleID = Value
        End Set
    End Property
    Public Property ShopName() As String
        Get
            Return mShopName
        End Get
        Set(ByVal Value As String)
            mShopName = Value
        End Set
    End Property
    Public Property SectionName() As String
        Get
            Return mSectionName
        End Get
        Set(ByVal Value As String)
            mSectionName = Value
        End Set
    End Property
    Public Property ScaleName() As String
        Get
            Return mScaleName
        End Get
        Set(ByVal Value As String)
            mScaleName = Value
        End Set
    End Property
    Public Function Update() As Long
        Try
            ' The record is loaded before the dialog opens so the form shows stored values. If
            ' loading throws, no dialog appears and the method returns -1.
            DataStore.GetOffers(Me)
            Formular = New frmOffers("UPDATE")
            Formular.Offers = Me
            Formular.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here. The
            ' OK result is then read from this object rather than from the form.
            Formular.Dispose()
            If mOk Then
                DataStore.UpdateOffers(Me)
            Else
            End If
        Catch Ex As Exception
            iLog.SaveErrLog("cVAT.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        End Try
        Return 0
    End Function
End Class
