' Holds up to five heading and legend texts with a font number for each, together with shop,
' section and scale identifiers and names. Update loads the stored values into this object and
' shows frmHeadingLegend bound to it. It writes the values back only if mOk is True once the
' dialog closes. Update does not reset mOk itself, so the flag's value comes from the dialog or
' from an earlier setting of OK.
Imports System.Drawing.Printing

Public Class cHeadingLegend

    Dim mId As Long
    Dim mOk As Boolean = False
    Dim mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Bounds of 5 give six slots, 0 to 5, in each of these arrays. An index outside that range
    ''' throws IndexOutOfRangeException in the properties below.
    ''' </summary>
    Dim mHeadings(5) As String
    Dim mLegends(5) As String
    Dim mHeadingFonts(5) As Long
    Dim mLegendFonts(5) As Long
    Dim mShopID As Long
    Dim mSectionID As Long
    Dim mScaleID As Long
    Dim mShopName As String
    Dim mSectionName As String
    Dim mScaleName As String

    Dim Formular As frmHeadingLegend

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
    ''' As the default property, obj(3) reads or writes heading 3.
    ''' </summary>
    Default Public Property Headings(ByVal Index As Integer) As String
        Get
            Return mHeadings(Index)
        End Get
        Set(ByVal value As String)
            mHeadings(Index) = value
        End Set
    End Property

    Public Property Legends(ByVal Index As Integer) As String
        Get
            Return mLegends(Index)
        End Get
        Set(ByVal value As String)
            mLegends(Index) = value
        End Set
    End Property

    Public Property HeadingFonts(ByVal Index As Integer) As Long
        Get
            Return mHeadingFonts(Index)
        End Get
        Set(ByVal value As Long)
            mHeadingFonts(Index) = value
        End Set
    End Property

    Public Property LegendFonts(ByVal Index As Integer) As Long
        Get
            Return mLegendFonts(Index)
        End Get
        Set(ByVal value As Long)
            mLegendFonts(Index) = value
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

            ' The object is filled before display so the dialog opens with the stored values.
            PublicVariables.DataStore.GetHeadingsLegends(Me)

            Formular = New frmHeadingLegend("UPDATE")

            Formular.HeadingLegend = Me
            Formular.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            Formular.Dispose()

            ' Nothing is saved when the dialog leaves mOk False.
            If mOk = True Then
                PublicVariables.DataStore.UpdateHeadingsLegends(Me)
            Else

            End If


        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cVAT.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ' Any exception is logged and gives -1. A normal run falls through to the 0 below.
            Return -1
        End Try
        Update = 0
    End Function


    Public Sub New()
        ' Indexes 1 to 5 start with font number 1, while slot 0 keeps the default of 0.
        mHeadingFonts(1) = 1
        mHeadingFonts(2) = 1
        mHeadingFonts(3) = 1
        mHeadingFonts(4) = 1
        mHeadingFonts(5) = 1

        mLegendFonts(1) = 1
        mLegendFonts(2) = 1
        mLegendFonts(3) = 1
        mLegendFonts(4) = 1
        mLegendFonts(5) = 1

    End Sub

End Class
