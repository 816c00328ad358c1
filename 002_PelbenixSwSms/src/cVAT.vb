' Holds a set of VAT rates together with the shop, section and scale they belong to, and runs the
' dialogs that edit or choose them. Loading and saving go through DataStore, which reads and fills
' this same object. Each public routine follows one pattern: fetch data, show a modal form that
' receives this object, then check the OK flag to decide whether to load or persist. Every routine
' returns 0 on success and -1 after logging an exception.
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class cVAT

    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String
    ''' <summary>
    ''' Six slots, indexes 0 to 5, sized in the constructor; only slots 1 to 5 get the default of
    ''' 2000, slot 0 stays 0.
    ''' </summary>
    Private mRate() As Long
    Private mShopID As Long
    Private mSectionID As Long
    Private mScaleID As Long
    Private mShopName As String
    Private mSectionName As String
    Private mScaleName As String
    Private mSelectedVat As Long
    ''' <summary>
    ''' Each dialog is created fresh per call and disposed once it closes, so these fields never
    ''' hold a live form between calls.
    ''' </summary>
    Private Formular As frmVAT
    Private FormularList As frmVATs


    Public Property SelectedVat() As Long
        Get
            Return mSelectedVat
        End Get
        Set(ByVal value As Long)
            mSelectedVat = value
        End Set
    End Property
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
    ''' <summary>
    ''' Default property, so an instance can be indexed directly, for example vat(3); indexes
    ''' outside 0 to 5 throw and are not clamped.
    ''' </summary>
    Default Public Property Rate(ByVal Index As Integer) As Long
        Get
            Return mRate(Index)
        End Get
        Set(ByVal value As Long)
            mRate(Index) = value
        End Set
    End Property
    Public Property ShopID() As Long
        Get
            Return mShopID
        End Get
        Set(ByVal value As Long)
            mShopID = value
        End Set
    End Property
    Public Property SectionID() As Long
        Get
            Return mSectionID
        End Get
        Set(ByVal value As Long)
            mSectionID = value
        End Set
    End Property
    Public Property ScaleID() As Long
        Get
            Return mScaleID
        End Get
        Set(ByVal value As Long)
            mScaleID = value
        End Set
    End Property
    Public Property ShopName() As String
        Get
            Return mShopName
        End Get
        Set(ByVal value As String)
            mShopName = value
        End Set
    End Property
    Public Property SectionName() As String
        Get
            Return mSectionName
        End Get
        Set(ByVal value As String)
            mSectionName = value
        End Set
    End Property
    Public Property ScaleName() As String
        Get
            Return mScaleName
        End Get
        Set(ByVal value As String)
            mScaleName = value
        End Set
    End Property

    Public Function Update() As Long

        Try
            ' Current rates are loaded first so the dialog opens showing stored values rather than
            ' the constructor defaults.
            DataStore.GetVATs(Me)

            Formular = New frmVAT("UPDATE")
            ' The dialog gets this instance and can set its rates and OK flag; nothing is copied
            ' back afterwards.
            Formular.VAT = Me
            Formular.ShowDialog()
            Formular.Dispose()

            ' Rates are written back only when OK is true after the dialog closes; otherwise the
            ' edits stay in memory but are not saved.
            If mOk = True Then
                DataStore.UpdateVATs(Me)
            Else
                ' nothing
            End If

        Catch ex As Exception
            iLog.SaveErrLog("cVAT.vb", _
                            "Update", _
                            My.Computer.Name, _
                            AppUser.Name, "0", "0", _
                            ex.Source, ex.Message, Nothing)
            Update = -1
        Finally
            ' The function's own name acts as the return variable, so anything not already -1 from
            ' the Catch becomes 0 here.
            If Update <> -1 Then Update = 0
        End Try
    End Function

    Public Function SelectVat(ByVal ScaleID As Long) As Long

        Try
            FormularList = New frmVATs
            ' The list is filtered by the ScaleID argument; the ScaleID property is not changed,
            ' so GetVATs below sees whatever it held before.
            DataStore.ListVats(FormularList.lvVATs, 0, 0, ScaleID)
            FormularList.VAT = Me
            FormularList.ShowDialog()
            FormularList.Dispose()

            If mOk = True Then
                ' After a confirmed choice, the chosen rates are loaded into this object so
                ' callers can read them right away.
                DataStore.GetVATs(Me)
            Else
                ' nothing
            End If

        Catch ex As Exception
            ' Cleared so that a failed selection is never mistaken for a confirmed one.
            mOk = False
            iLog.SaveErrLog("cVAT.vb", _
                            "SelectVat", _
                            My.Computer.Name, _
                            AppUser.Name, "0", "0", _
                            ex.Source, ex.Message, Nothing)
            SelectVat = -1
        Finally
            If SelectVat <> -1 Then SelectVat = 0
        End Try
    End Function

    Public Function ReadRates(ByVal ScaleID As Long) As Long

        Try
            ' Must be set before ReadVATs, which receives only this object and takes the scale
            ' from it.
            Me.ScaleID = ScaleID
            DataStore.ReadVATs(Me)

            If mOk = True Then
                ' Nothing more
            Else
                ' Nothing more
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cVAT.vb", _
                            "ReadRates", _
                            My.Computer.Name, _
                            AppUser.Name, "0", "0", _
                            ex.Source, ex.Message, Nothing)
            ReadRates = -1
        Finally
            If ReadRates <> -1 Then ReadRates = 0
        End Try
    End Function

    Public Sub New()
        mOk = False
        mVersion = "1.0.0.0"
        ' ReDim with upper bound 5 allocates six elements, indexes 0 through 5.
        ReDim mRate(5)
        mRate(1) = 2000
        mRate(2) = 2000
        mRate(3) = 2000
        mRate(4) = 2000
        mRate(5) = 2000
    End Sub
End Class
