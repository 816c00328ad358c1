''' <summary>
''' A dialog for editing a cOffers object's banner and ten numbered offer texts. On load it copies
''' the trimmed values into the text boxes, then applies localized captions. OK writes the trimmed
''' box contents back and sets the object's OK flag to True before closing; Cancel sets that flag to
''' False and writes nothing. The caller must assign Offers before the form loads, because Load and
''' both buttons use it, and reads the outcome from Offers.OK.
''' </summary>
Public Class frmOffers
#Region "Private parameter"

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    Private mOffers As cOffers
    Private FormularAction As String

#End Region 'Private parameter

#Region "Public parameter"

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

    Public Property Offers() As cOffers
        Get
            Return mOffers
        End Get
        Set(ByVal Value As cOffers)
            mOffers = Value
        End Set
    End Property

#End Region 'Public parameter

    ''' <summary>
    ''' Returns 0 on success, or -1 after logging the exception and clearing mOk; Load ignores the
    ''' result.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try

            Me.Text = PublicVariables.EpCom.MUI.UiText(1178)

            Label2.Text = PublicVariables.EpCom.MUI.UiText(1179)

            ' All ten captions share text 1180 with a two-digit suffix, giving "<text> 01" through
            ' "<text> 10". Label names do not follow slot order: Label7 is slot 01 and Label10 is
            ' slot 10.
            Label7.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 01"
            Label1.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 02"
            Label4.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 03"
            Label3.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 04"
            Label6.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 05"
            Label5.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 06"
            Label9.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 07"
            Label8.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 08"
            Label11.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 09"
            Label10.Text = PublicVariables.EpCom.MUI.UiText(1180) & " 10"

            btnCancel.Text = PublicVariables.EpCom.MUI.UiText(1181)
            btnOk.Text = PublicVariables.EpCom.MUI.UiText(1182)
            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

#Region "Form event"

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Offer slots are indexed from 1 to 10 on the cOffers default property, matching
        ' txtOffers01 to txtOffers10.
        mOffers.Banner = Trim(txtOffersBanner.Text)
        mOffers(1) = Trim(txtOffers01.Text)
        mOffers(2) = Trim(txtOffers02.Text)
        mOffers(3) = Trim(txtOffers03.Text)
        mOffers(4) = Trim(txtOffers04.Text)
        mOffers(5) = Trim(txtOffers05.Text)
        mOffers(6) = Trim(txtOffers06.Text)
        mOffers(7) = Trim(txtOffers07.Text)
        mOffers(8) = Trim(txtOffers08.Text)
        mOffers(9) = Trim(txtOffers09.Text)
        mOffers(10) = Trim(txtOffers10.Text)

        ' The caller learns of acceptance only through this flag on the shared object.
        mOffers.OK = True
        Me.Close()

    End Sub 'btnOk_Click

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel leaves the stored texts exactly as they were on entry.
        mOffers.OK = False
        Me.Close()

    End Sub 'btnCancel_Click

    Private Sub frmHeadingLegend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Throws if Offers was never assigned before showing the form.
        txtOffersBanner.Text = Trim(mOffers.Banner)

        txtOffers01.Text = Trim(mOffers(1))
        txtOffers02.Text = Trim(mOffers(2))
        txtOffers03.Text = Trim(mOffers(3))
        txtOffers04.Text = Trim(mOffers(4))
        txtOffers05.Text = Trim(mOffers(5))
        txtOffers06.Text = Trim(mOffers(6))
        txtOffers07.Text = Trim(mOffers(7))
        txtOffers08.Text = Trim(mOffers(8))
        txtOffers09.Text = Trim(mOffers(9))
        txtOffers10.Text = Trim(mOffers(10))

        ' Captions are set after the text boxes are filled, so a caption failure leaves the data
        ' already loaded.
        ApplyMUITexts()

    End Sub

#End Region 'Form event

    ''' <summary>
    ''' Stores Action in FormularAction.
    ''' </summary>
    Public Sub New(ByVal Action As String)

        InitializeComponent()
        FormularAction = Action

    End Sub 'New

End Class 'frmOffers
