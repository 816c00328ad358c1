''' <summary>
''' Customer holds a customer's number, name, four free data strings and shop, section and scale IDs
''' and names, and runs the modal dialogs that add or edit it. Add asks DataStore for the next free
''' customer number for the current ScaleID, then hands this object to a new frmCustomer in ADD mode
''' and shows it. Update first passes this object to DataStore.GetCustomers, shows the form in
''' UPDATE mode, and writes back through UpdateCustomers only when OK is True after the dialog
''' closes. The form and this object share state through the form's Customer property, and OK is
''' what the code reads afterwards to decide whether to save. Both methods log any exception and
''' return -1, otherwise 0.
''' </summary>
Public Class Customer

    Private mId As Int64
    ''' <summary>
    ''' Starts False, so Update saves nothing unless OK has been set to True by the time the dialog
    ''' closes; the error paths of Initialize and PerformLocalization reset it to False.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mNumber As Int64 = 0
    Private mName As String = ""
    Private mData1 As String = ""
    Private mData2 As String = ""
    Private mData3 As String = ""
    Private mData4 As String = ""
    Private mShopID As Int64
    Private mSectionID As Int64
    Private mScaleID As Int64
    Private mShopName As String
    Private mSectionName As String
    Private mScaleName As String
    ''' <summary>
    ''' Each instance starts with its own cSection; the Section setter replaces the reference rather
    ''' than copying it.
    ''' </summary>
    Private mSection As New cSection
    Private mToSection As Boolean
    ''' <summary>
    ''' A new form is created on each Add or Update call and disposed once ShowDialog returns, so it
    ''' never outlives one call.
    ''' </summary>
    Private Formular As frmCustomer


    Public Property ToSection() As Boolean
        Get
            Return (mToSection)
        End Get
        Set(ByVal Value As Boolean)
            mToSection = Value
        End Set
    End Property

    Public Property Section() As cSection
        Get
            Return (mSection)
        End Get
        Set(ByVal Value As cSection)
            mSection = Value
        End Set
    End Property

    Public Property ShopID() As Int64
        Get
            Return (mShopID)
        End Get
        Set(ByVal Value As Int64)
            mShopID = Value
        End Set
    End Property

    Public Property SectionID() As Int64
        Get
            Return (mSectionID)
        End Get
        Set(ByVal Value As Int64)
            mSectionID = Value
        End Set
    End Property

    Public Property ScaleID() As Int64
        Get
            Return (mScaleID)
        End Get
        Set(ByVal Value As Int64)
            mScaleID = Value
        End Set
    End Property

    Public Property ShopName() As String
        Get
            Return (mShopName)
        End Get
        Set(ByVal Value As String)
            mShopName = Value
        End Set
    End Property

    Public Property SectionName() As String
        Get
            Return (mSectionName)
        End Get
        Set(ByVal Value As String)
            mSectionName = Value
        End Set
    End Property

    Public Property ScaleName() As String
        Get
            Return (mScaleName)
        End Get
        Set(ByVal Value As String)
            mScaleName = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return (mName)
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Property Data4() As String
        Get
            Return (mData4)
        End Get
        Set(ByVal Value As String)
            mData4 = Value
        End Set
    End Property

    Public Property Data3() As String
        Get
            Return (mData3)
        End Get
        Set(ByVal Value As String)
            mData3 = Value
        End Set
    End Property

    Public Property Data2() As String
        Get
            Return (mData2)
        End Get
        Set(ByVal Value As String)
            mData2 = Value
        End Set
    End Property

    Public Property Data1() As String
        Get
            Return (mData1)
        End Get
        Set(ByVal Value As String)
            mData1 = Value
        End Set
    End Property

    Public Property Number() As Int64
        Get
            Return (mNumber)
        End Get
        Set(ByVal Value As Int64)
            mNumber = Value
        End Set
    End Property

    Public Property Id() As Int64
        Get
            Return (mId)
        End Get
        Set(ByVal Value As Int64)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return (mOk)
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return (mVersion)
        End Get
    End Property

    ''' <summary>
    ''' Runs PerformLocalization and returns 0, or logs the exception, clears mOk and returns -1.
    ''' </summary>
    Private Function Initialize() As Int64

        Try
            PerformLocalization()
            Return (0)
        Catch Ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("XX.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return (-1)
        Finally
        End Try

    End Function

    Private Function PerformLocalization() As Int64

        Try


            Return (0)
        Catch Ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("xxx.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return (-1)
        Finally
        End Try

    End Function

    Public Function Add() As Int64

        Try
            Formular = New frmCustomer("ADD")
            ' The number depends on mScaleID, so ScaleID must be set before Add is called; it is
            ' assigned before the form opens so the dialog can show it.
            mNumber = PublicVariables.DataStore.GetNextFreeCustomerNumber(mScaleID)
            Formular.Customer = Me
            Formular.ShowDialog()
            Formular.Dispose()

            If mOk Then
            Else
            End If

        Catch Ex As Exception
            PublicVariables.iLog.SaveErrLog("cArticle.vb", "Add", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return (-1)
        Finally
            ' The Try path has no Return, so the function's return variable still holds its
            ' default 0 here; after an exception the Catch has already returned -1, which this
            ' check leaves unchanged.
            If Add <> -1 Then Add = 0
        End Try

    End Function

    Public Function Update() As Int64

        Try
            ' Called before the form opens, so whatever GetCustomers loads into this object is
            ' what the dialog starts from.
            PublicVariables.DataStore.GetCustomers(Me)


            Formular = New frmCustomer("UPDATE")
            Formular.Customer = Me
            Formular.ShowDialog()
            Formular.Dispose()

            ' Persists only on OK; if OK is False nothing is written to the data store.
            If mOk Then
                PublicVariables.DataStore.UpdateCustomers(Me)
            Else
            End If

        Catch Ex As Exception
            PublicVariables.iLog.SaveErrLog("Customer.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return (-1)
        Finally
            ' Same rule as in Add: 0 unless the Catch already returned -1.
            If Update <> -1 Then Update = 0
        End Try

    End Function

End Class
