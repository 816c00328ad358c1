''' <summary>
''' A dialog that creates or edits the cFamily object handed in through the Family property before
''' the form is shown. The action string given to the constructor decides on load whether the name
''' and number boxes start empty ("ADD") or are filled from the family ("UPDATE"). The scale box is
''' filled in either case, so Family and its Scale must be set before loading. OK validates the
''' input, writes it back into that same cFamily and sets its OK flag; Cancel clears that flag.
''' </summary>
Public Class frmFamily
  Private mId As Long
  Private mOk As Boolean = False
  Private mVersion As String = "1.0.0.0"
  Private mFamily As cFamily
  Private FormularAction As String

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
  Public Property Family() As cFamily
    Get
      Return mFamily
    End Get
    Set(ByVal Value As cFamily)
      mFamily = Value
    End Set
  End Property

  Private Function ApplyMUITexts() As Long
    Try
      Me.Text = EpCom.MUI.UiText(1156)
      Label4.Text = EpCom.MUI.UiText(1157)
      Label11.Text = EpCom.MUI.UiText(1158)
      Label1.Text = EpCom.MUI.UiText(1159)
      btnCancel.Text = EpCom.MUI.UiText(1160)
      btnOk.Text = EpCom.MUI.UiText(1161)
      ApplyMUITexts = 0
    Catch ex As Exception
      Dim sm As Exception = ex
      mOk = False
      iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      sm = Nothing
      Return -1
    End Try
  End Function

  Private Sub frmFamily_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Any other action string leaves both boxes as they are.
    Select Case FormularAction
      Case "ADD"
        txtFamilyName.Text = ""
        txtFamilyNumber.Text = ""
      Case "UPDATE"
        txtFamilyName.Text = mFamily.Name
        txtFamilyNumber.Text = mFamily.Number.ToString
    End Select
    ' Requires Family and its Scale to be set before the form loads; only the scale button creates
    ' a missing scale.
    txtFamilyScale.Text = CStr(mFamily.Scale.Number) & "   [" & mFamily.Scale.Name & "]"
    ApplyMUITexts()
  End Sub

  Private Sub txtFamilyNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFamilyNumber.KeyPress
    ' Lets through only digits 0-9 (codes 48-57) and backspace (8). Pasted text can still get past
    ' this, so OK checks the value again.
    If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or (Asc(e.KeyChar) = 8) Then
      e.Handled = False
    Else
      e.Handled = True
    End If
  End Sub
  Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
    Dim myErr As Boolean = False
    If txtFamilyNumber.Text.Length = 0 Then
      myErr = True
      txtFamilyNumber.BackColor = Color.MistyRose
    Else
      If Not IsNumeric(txtFamilyNumber.Text) Then
        myErr = True
        txtFamilyNumber.BackColor = Color.MistyRose
      Else
        ' Val("000") is 0, so a number made only of zeros is rejected just like an empty box.
        If Val(txtFamilyNumber.Text) = 0 Then
          myErr = True
          txtFamilyNumber.BackColor = Color.MistyRose
        Else
          txtFamilyNumber.BackColor = Color.White
        End If
      End If
    End If

    If txtFamilyName.Text = "" Then
      myErr = True
      txtFamilyName.BackColor = Color.MistyRose
    Else
      txtFamilyName.BackColor = Color.White
    End If

    ' All fields are checked before exiting, so every invalid box gets highlighted in one pass.
    If myErr Then
      MsgBox(EpCom.MUI.UiText(1489))
      Exit Sub
    End If

    mFamily.Name = txtFamilyName.Text
    ' Val drops leading zeros, so "007" is stored as "7".
    mFamily.Number = CStr(Val(txtFamilyNumber.Text))
    mFamily.OK = True
    Me.Close()
  End Sub
  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    mFamily.OK = False
    Me.Close()
  End Sub
  Public Sub New(ByVal Action As String)
    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    FormularAction = Action
  End Sub

  Private Sub btnGetPLUSubsection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPLUSubsection.Click
    If mFamily.Scale Is Nothing Then
      mFamily.Scale = New cScale
    End If
    mFamily.Scale.SelectFromList()
    ' The box changes only if the selection reports OK; otherwise the previous scale text stays.
    If mFamily.Scale.OK Then
      txtFamilyScale.Text = mFamily.Scale.Number & "   [" & mFamily.Scale.Name & "]"
    End If
  End Sub
End Class
