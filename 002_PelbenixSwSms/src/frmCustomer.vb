''' <summary>
''' Dialog to enter or edit a customer: its number, name and four texts. The result goes into
''' Customer and Customer.OK, which Customer.Add and Customer.Update read after the dialog closes.
''' </summary>
Public Class frmCustomer

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mCustomer As Customer
    ''' <summary>
    ''' "ADD" or "UPDATE". Both show the values Customer holds: for ADD that is the next free
    ''' number that Customer.Add looked up.
    ''' </summary>
    Private FormularAction As String

#Region "Properties"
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
    ''' Must be set before the form is shown, because Load and both buttons use it.
    ''' </summary>
    Public Property Customer() As Customer
        Get
            Return mCustomer
        End Get
        Set(ByVal Value As Customer)
            mCustomer = Value
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1437)
            lblNumber.Text = EpCom.MUI.UiText(1438)
            lblName.Text = EpCom.MUI.UiText(1432)
            lblData1.Text = EpCom.MUI.UiText(1433)
            lblData2.Text = EpCom.MUI.UiText(1434)
            lblData3.Text = EpCom.MUI.UiText(1435)
            lblData4.Text = EpCom.MUI.UiText(1436)
            btnCancel.Text = EpCom.MUI.UiText(1203)
            btnOk.Text = EpCom.MUI.UiText(1430)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmCustomer.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function
#End Region

#Region "Private Event Handlers"
    Private Sub frmCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNumber.Text = mCustomer.Number.ToString
        ' The texts are Nothing on a new customer; the If keeps the boxes empty then.
        txtName.Text = If(mCustomer.Name, "")
        txtData1.Text = If(mCustomer.Data1, "")
        txtData2.Text = If(mCustomer.Data2, "")
        txtData3.Text = If(mCustomer.Data3, "")
        txtData4.Text = If(mCustomer.Data4, "")
        ApplyMUITexts()
    End Sub

    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumber.KeyPress
        ' Only digits 0 to 9 and backspace (8) are let through.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or (Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim myErr As Boolean = False
        ' Every check runs before the exit, so all bad fields are highlighted at once.
        If txtNumber.Text.Length = 0 OrElse Not IsNumeric(txtNumber.Text) OrElse Val(txtNumber.Text) = 0 Then
            myErr = True
            txtNumber.BackColor = Color.MistyRose
        Else
            txtNumber.BackColor = Color.WhiteSmoke
        End If

        If txtName.Text = "" Then
            myErr = True
            txtName.BackColor = Color.MistyRose
        Else
            txtName.BackColor = Color.WhiteSmoke
        End If

        If myErr Then
            MsgBox(EpCom.MUI.UiText(1489))
            Exit Sub
        End If

        mCustomer.Number = CLng(txtNumber.Text)
        mCustomer.Name = txtName.Text
        mCustomer.Data1 = txtData1.Text
        mCustomer.Data2 = txtData2.Text
        mCustomer.Data3 = txtData3.Text
        mCustomer.Data4 = txtData4.Text
        mCustomer.OK = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Callers read the result from Customer.OK, not from this form's OK property.
        mCustomer.OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Public Methods"
    Public Sub New(ByVal Action As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub
#End Region

End Class
