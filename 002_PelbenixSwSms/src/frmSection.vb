''' <summary>
''' Dialog for adding or editing a section's shop, name, number, IP address and port, working
''' directly on the cSection the caller assigns through Section before the form loads. The action
''' string passed to the constructor decides whether Load fills the boxes with defaults ("ADD") or
''' with the section's current values ("UPDATE"). Localized captions are then applied. Key filters
''' limit what can be typed, and OK validates every field before writing the values back into the
''' section. The caller learns the outcome from the section's OK flag: True after a successful OK,
''' False after Cancel.
''' </summary>
Public Class frmSection
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mSection As cSection
    Private FormularAction As String


    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property
    Public Property Section() As cSection
        Get
            Section = mSection
        End Get
        Set(ByVal Value As cSection)
            mSection = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns 0 when every caption was set, or -1 after logging the exception, so a missing text
    ''' does not stop the form from opening.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1224)
            Me.Label2.Text = EpCom.MUI.UiText(1225)
            Me.Label11.Text = EpCom.MUI.UiText(1226)
            Me.Label1.Text = EpCom.MUI.UiText(1227)
            Me.Label3.Text = EpCom.MUI.UiText(1228)
            Me.Label4.Text = EpCom.MUI.UiText(1229)
            Me.btnCancel.Text = EpCom.MUI.UiText(1230)
            Me.btnOk.Text = EpCom.MUI.UiText(1231)
            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name(), "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Any action other than "ADD" or "UPDATE" leaves the boxes as designed. The captions are
    ''' applied afterwards so they replace the designer texts.
    ''' </summary>
    Private Sub frmSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case FormularAction
            Case "ADD"
                ' A ShopId of zero converts to False, so the shop box stays empty until a shop is
                ' picked.
                If mSection.ShopId Then
                    txtSectionShop.Text = mSection.ShopName & "   [" & mSection.ShopId & "]"
                End If
                txtSectionName.Text = ""
                txtSectionNumber.Text = ""
                ' Pre-fills the prefix with a final group of "000" for the user to overwrite.
                txtSectionIpAdress.Text = mSection.IPPrefix & "000"
                txtSectionPort.Text = "6000"

            Case "UPDATE"
                If mSection.ShopId Then
                    txtSectionShop.Text = mSection.ShopName & "   [" & mSection.ShopId & "]"
                End If
                txtSectionName.Text = mSection.Name
                txtSectionNumber.Text = mSection.Number.ToString
                txtSectionIpAdress.Text = mSection.IP
                txtSectionPort.Text = mSection.Port


        End Select

        ApplyMUITexts()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim lPoint As Integer = 0
        Dim lPointFail As Boolean = False

        lPoint = InStr(lPoint + 1, txtSectionIpAdress.Text, ".")
        If lPoint = 4 Then
            lPoint = InStr(lPoint + 1, txtSectionIpAdress.Text, ".")
            If lPoint = 8 Then
                lPoint = InStr(lPoint + 1, txtSectionIpAdress.Text, ".")
                If lPoint = 12 Then
                    If txtSectionIpAdress.Text.Length <> 15 Then
                        lPointFail = True
                    Else
                        For Each lGroup As String In txtSectionIpAdress.Text.Split("."c)
                            If Val(lGroup) > 255 Then lPointFail = True
                        Next
                    End If
                Else
                    lPointFail = True
                End If
            Else
                lPointFail = True
            End If
        Else
            lPointFail = True
        End If

        ' The empty-field check runs before the IP result is reported, so a blank form shows the
        ' missing-data message first.
        If txtSectionShop.Text = "" Or txtSectionName.Text = "" Or txtSectionNumber.Text = "" Or txtSectionPort.Text = "" Or txtSectionIpAdress.Text = "" Then
            MsgBox("Enter all data !")
            Exit Sub
        End If

        If lPointFail Then
            MsgBox("IP adress enterred incorectly !")
            Exit Sub
        End If

        mSection.Name = txtSectionName.Text
        ' Val turns the digit-only text into a number; an empty box never gets here.
        mSection.Number = Val(txtSectionNumber.Text)
        mSection.IP = txtSectionIpAdress.Text
        mSection.Port = txtSectionPort.Text

        ' Setting the section's flag is what tells the caller to keep the new values.
        mSection.OK = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mSection.OK = False
        Me.Close()
    End Sub

    Private Sub txtSectionNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSectionNumber.KeyPress
        ' Allows only the digits 0–9 (codes 48–57) and backspace (8).
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSectionPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSectionPort.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSectionIpAdress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSectionIpAdress.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            e.Handled = False
        ElseIf (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) Then
            e.KeyChar = "."c
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Action must be "ADD" or "UPDATE" for Load to fill the boxes.
    ''' </summary>
    Public Sub New(ByVal Action As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub


    Private Sub btnGetSectionShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSectionShop.Click
        ' SelectShop reports a choice through the section's OK flag. The flag is reset afterwards
        ' so that the choice is not later read as the dialog's result.
        mSection.SelectShop()
        If mSection.OK Then
            txtSectionShop.Text = mSection.ShopName & "   [" & mSection.ShopId & "]"
        End If
        mSection.OK = False
    End Sub
End Class
