' Lets the user edit the five integer rates of a cVAT object and reports the outcome through that
' object's OK flag. The caller must set the VAT property before the form loads, because the Load
' handler reads it straight away. Load copies the section, scale and five rates into the text
' boxes and then applies the localized captions. While the user types, KeyPress handlers let only
' digits and backspace through, and TextChanged handlers show each rate as a percentage. OK checks
' all five boxes before writing any rate back, while Cancel closes and leaves the rates untouched.
Partial Public Class frmVAT
    Inherits System.Windows.Forms.Form

#Region "Private & Public variables"
    Private mId As Long
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Only the error path in ApplyMUITexts sets this, to False; the dialog's result is carried by
    ''' mVAT.OK instead.
    ''' </summary>
    Private mOk As Boolean = False
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Fixed at construction and exposed read-only; nothing on the form changes it.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Shared with the caller, so rate changes and the OK flag written here are seen by whoever
    ''' passed the object in.
    ''' </summary>
    Private mVAT As cVAT
    Public Property VAT() As cVAT
        Get
            Return mVAT
        End Get
        Set(ByVal value As cVAT)
            mVAT = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the Action string passed to the constructor.
    ''' </summary>
    Private FormularAction As String
#End Region

#Region "Form Events"
    Public Sub New(ByVal Action As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub

    ''' <summary>
    ''' Returns 0 when every caption is set, or -1 after logging the exception; frmVAT_Load ignores
    ''' the return value.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1242)
            Me.Label2.Text = EpCom.MUI.UiText(1243)
            Me.Label1.Text = EpCom.MUI.UiText(1244)
            ' Text 1245 is reused with a suffix of 1 to 5, so each label names the rate box it
            ' stands beside.
            Me.Label3.Text = EpCom.MUI.UiText(1245) & " 1"
            Me.Label12.Text = EpCom.MUI.UiText(1245) & " 2"
            Me.Label13.Text = EpCom.MUI.UiText(1245) & " 3"
            Me.Label14.Text = EpCom.MUI.UiText(1245) & " 4"
            Me.Label9.Text = EpCom.MUI.UiText(1245) & " 5"

            Me.btnCancel.Text = EpCom.MUI.UiText(1246)
            Me.btnOk.Text = EpCom.MUI.UiText(1247)
            ApplyMUITexts = 0

        Catch ex As Exception
            Me.mOk = False
            iLog.SaveErrLog("frmMain.vb", _
                           "ApplyMUITexts", _
                           My.Computer.Name, _
                           PublicVariables.AppUser.Name, _
                           "0", _
                           "0", _
                           ex.Source, _
                           ex.Message, _
                           Nothing)
            Return -1
        End Try
    End Function

    Private Sub frmVAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When an ID is 0, the box keeps its designer text instead of showing a name with an empty
        ' bracket.
        If Me.mVAT.SectionID <> 0 Then Me.txtVATSection.Text = mVAT.SectionName & "   [" & mVAT.SectionID & "]"
        If Me.mVAT.ScaleID <> 0 Then Me.txtVATScale.Text = mVAT.ScaleName & "   [" & mVAT.ScaleID & "]"
        ' Setting each box raises its TextChanged handler, so the percent labels are filled as the
        ' form loads.
        Me.txtVAT1.Text = Me.mVAT.Rate(1).ToString
        Me.txtVAT2.Text = Me.mVAT.Rate(2).ToString
        Me.txtVAT3.Text = Me.mVAT.Rate(3).ToString
        Me.txtVAT4.Text = Me.mVAT.Rate(4).ToString
        Me.txtVAT5.Text = Me.mVAT.Rate(5).ToString
        ' Captions are applied last, after the data is in place; if this fails, the data still
        ' shows.
        ApplyMUITexts()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim tErr As Boolean = False
        ' Cleared first so that a failed check, or a close without OK, leaves the caller seeing
        ' False.
        Me.mVAT.OK = False
        If Not IsNumeric(Me.txtVAT1.Text) Then tErr = True
        If Not IsNumeric(Me.txtVAT2.Text) Then tErr = True
        If Not IsNumeric(Me.txtVAT3.Text) Then tErr = True
        If Not IsNumeric(Me.txtVAT4.Text) Then tErr = True
        If Not IsNumeric(Me.txtVAT5.Text) Then tErr = True

        ' Empty or non-numeric boxes are rejected here, so CInt below does not throw.
        ' The VATs are written only when all five boxes are filled, so nothing is updated
        ' partially.
        If Not tErr Then
            Me.mVAT.Rate(1) = CInt(Me.txtVAT1.Text)
            Me.mVAT.Rate(2) = CInt(Me.txtVAT2.Text)
            Me.mVAT.Rate(3) = CInt(Me.txtVAT3.Text)
            Me.mVAT.Rate(4) = CInt(Me.txtVAT4.Text)
            Me.mVAT.Rate(5) = CInt(Me.txtVAT5.Text)
            ' Set only after all five rates are stored, so True always means a complete update.
            Me.mVAT.OK = True
            Me.Close()
        Else
            MsgBox("VATs are enterred incorrectly. Please check it !")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The rates are not touched, so the caller keeps its previous values.
        Me.mVAT.OK = False
        Me.Close()
    End Sub

    Private Sub txtVAT1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVAT1.TextChanged
        ' An empty box clears its percent label and returns early.
        If Me.txtVAT1.Text.Length = 0 Then
            Me.txtVAT1P.Text = ""
            Exit Sub
        End If
        Dim tRate As Integer
        ' A stored rate is in hundredths of a percent: 1900 / 10000 = 0.19, shown as 19.00%, and
        ' 50 gives 0.005, shown as 0.50% with the leading zero that TriState.True requests. A
        ' number too large for Integer fails TryParse and clears the label.
        If Integer.TryParse(Me.txtVAT1.Text, tRate) Then Me.txtVAT1P.Text = FormatPercent(tRate / 10000, 2, TriState.True) Else Me.txtVAT1P.Text = ""
    End Sub

    Private Sub txtVAT2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVAT2.TextChanged
        If Me.txtVAT2.Text.Length = 0 Then
            Me.txtVAT2P.Text = ""
            Exit Sub
        End If
        Dim tRate As Integer
        ' Same conversion as for txtVAT1, into the second percent label.
        If Integer.TryParse(Me.txtVAT2.Text, tRate) Then Me.txtVAT2P.Text = FormatPercent(tRate / 10000, 2, TriState.True) Else Me.txtVAT2P.Text = ""
    End Sub

    Private Sub txtVAT3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVAT3.TextChanged
        If Me.txtVAT3.Text.Length = 0 Then
            Me.txtVAT3P.Text = ""
            Exit Sub
        End If
        Dim tRate As Integer
        If Integer.TryParse(Me.txtVAT3.Text, tRate) Then Me.txtVAT3P.Text = FormatPercent(tRate / 10000, 2, TriState.True) Else Me.txtVAT3P.Text = ""
    End Sub

    Private Sub txtVAT4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVAT4.TextChanged
        If Me.txtVAT4.Text.Length = 0 Then
            Me.txtVAT4P.Text = ""
            Exit Sub
        End If
        Dim tRate As Integer
        If Integer.TryParse(Me.txtVAT4.Text, tRate) Then Me.txtVAT4P.Text = FormatPercent(tRate / 10000, 2, TriState.True) Else Me.txtVAT4P.Text = ""
    End Sub

    Private Sub txtVAT5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVAT5.TextChanged
        If Me.txtVAT5.Text.Length = 0 Then
            Me.txtVAT5P.Text = ""
            Exit Sub
        End If
        Dim tRate As Integer
        If Integer.TryParse(Me.txtVAT5.Text, tRate) Then Me.txtVAT5P.Text = FormatPercent(tRate / 10000, 2, TriState.True) Else Me.txtVAT5P.Text = ""
    End Sub

    Private Sub txtVAT1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT1.KeyPress
        ' Only codes 48 to 57 and 8 get through, so a minus sign or decimal separator can't be
        ' typed and rates are entered as whole non-negative numbers.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            ' enable these keys: number keys, backspace
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtVAT2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT2.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            ' enable these keys: number keys, backspace
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtVAT3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT3.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            ' enable these keys: number keys, backspace
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtVAT4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT4.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            ' enable these keys: number keys, backspace
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtVAT5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT5.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or Asc(e.KeyChar) = 8 Then
            ' enable these keys: number keys, backspace
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
#End Region

End Class
