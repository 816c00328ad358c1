''' <summary>
''' Modal dialog that edits the name of a cShop object handed in through the Shop property. The
''' action string given to the constructor, "ADD" or "UPDATE", decides at load whether the name box
''' starts empty or shows the current shop name. OK writes the name and OK = True back to the shop.
''' Cancel sets the shop's OK to False, so the caller reads the outcome from cShop.OK and not from
''' the form. Shop must be set before the form is shown, because loading in UPDATE mode and both
''' buttons use it. Captions come from the MUI text table.
''' </summary>
Public Class frmShop
    '-----------------------------------------------------------------------------------
    Private mId As Long
    ''' <summary>
    ''' The form's own flag is changed only when applying captions fails; the dialog's result is
    ''' stored on the shop instead.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mShop As cShop
    Private FormularAction As String

    '---------------------------------------------------------------------------------------
    '               Public Properties
    '---------------------------------------------------------------------------------------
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

    Public Property Shop() As cShop
        Get
            Return mShop
        End Get
        Set(ByVal value As cShop)
            mShop = value
        End Set
    End Property
    '---------------------------------------------------------------------------------------
    '                 Private Functions     Private Subs 
    '---------------------------------------------------------------------------------------

    Private Function ApplyMUITexts() As Long
        Try
            ' Captions are looked up by numeric key. On failure the method logs the error and
            ' returns -1, and Load carries on.
            Me.Text = PublicVariables.EpCom.MUI.UiText(1235)
            Label11.Text = PublicVariables.EpCom.MUI.UiText(1236)
            btnCancel.Text = PublicVariables.EpCom.MUI.UiText(1237)
            btnOk.Text = PublicVariables.EpCom.MUI.UiText(1238)
            ApplyMUITexts = 0
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
    Public Sub New(ByVal Action As String)
        InitializeComponent()
        ' Kept for Load: any value other than "ADD" or "UPDATE" leaves the name box as the
        ' designer set it.
        FormularAction = Action
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' EVENTS
    Private Sub frmShop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case FormularAction
            Case "ADD"
                txtShopName.Text = ""
            Case "UPDATE"
                txtShopName.Text = mShop.Name
        End Select
        ApplyMUITexts()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Only an exactly empty box is rejected; a name made of spaces passes.
        If (txtShopName.Text = "") Then
            MsgBox("Enter all data !")
        Else
            mShop.Name = txtShopName.Text
            mShop.OK = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mShop.OK = False
        Me.Close()
    End Sub
End Class
