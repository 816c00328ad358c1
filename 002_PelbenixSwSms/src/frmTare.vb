''' <summary>
''' Edits the ten integer tare values of one cTare object and writes them back only when all ten are
''' valid. The caller builds the form with an action string and assigns Tare before the form loads.
''' Load copies the section, the scale and Rate(1) to Rate(10) into the text boxes, then applies
''' localized captions. Each tare box has a KeyPress filter that admits only digits and backspace,
''' and a TextChanged handler that previews the raw integer in kilograms using the configured number
''' of weight decimals. OK checks every box, stores all ten rates and sets Tare.OK to True, while
''' Cancel sets Tare.OK to False.
''' </summary>
Public Class frmTare


#Region "Properties"

    Dim mId As Long
    Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag is cleared only in the error path of ApplyMUITexts. The two buttons report their
    ''' outcome through mTare.OK, so a caller checking how the dialog ended should read Tare.OK.
    ''' </summary>
    Dim mOk As Boolean = False
    Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    ''' <summary>
    ''' A fixed string with no setter, so it can only be changed here.
    ''' </summary>
    Dim mVersion As String = "1.0.0.0"
    ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Must be assigned before the form loads. frmTare_Load and both button handlers use it without
    ''' a Nothing check, and the edited rates and the OK flag are written into this object, so
    ''' results are read back through Tare after the form closes.
    ''' </summary>
    Dim mTare As cTare
    Property Tare() As cTare
        Get
            Return mTare
        End Get
        Set(ByVal Value As cTare)
            mTare = Value
        End Set
    End Property

#End Region

#Region "Private"

    ''' <summary>
    ''' Holds the Action string given to New and is set once at construction.
    ''' </summary>
    Dim FormularAction As String

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Fills the form caption, the labels and the buttons from the MUI text table by numeric id. It
    ''' returns 0 on success. On any exception it logs the error, clears mOk and returns -1, and
    ''' every caption not yet reached keeps its designer text.
    ''' </summary>
    Private Function ApplyMUITexts() As Long

        Try

            Me.Text = PublicVariables.EpCom.MUI.UiText(1242)
            Label2.Text = PublicVariables.EpCom.MUI.UiText(1243)  'SCALE
            Label1.Text = PublicVariables.EpCom.MUI.UiText(1244)  'SECTION
            ' All ten tare labels share text 1196 and differ only in the appended number. The
            ' label names do not follow tare order, for example Label3 is tare 1 and Label4 is
            ' tare 10, so match a label by its suffix when editing.
            Label3.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 1" 'TARE 1
            Label12.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 2" 'TARE 2
            Label13.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 3" 'TARE 3
            Label14.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 4" 'TARE 4
            Label9.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 5" 'TARE 5
            Label5.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 6" 'TARE 6
            Label7.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 7" 'TARE 7
            Label8.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 8" 'TARE 8
            Label6.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 9" 'TARE 9
            Label4.Text = PublicVariables.EpCom.MUI.UiText(1196) & " 10" 'TARE 10
            btnCancel.Text = PublicVariables.EpCom.MUI.UiText(1246)
            btnOk.Text = PublicVariables.EpCom.MUI.UiText(1247)
            ApplyMUITexts = 0

        Catch ex As Exception

            mOk = False
            Call PublicVariables.iLog.SaveErrLog("frmTare.vb", "ApplyMUITexts", My.Computer.Name, PublicVariables.AppUser.Name, 0&, 0&, ex.Source, ex.Message, Nothing)
            Return -1

        Finally

        End Try

    End Function

#End Region

#Region "Private Event Handlers"

    Private Sub frmTare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A section or scale is shown only when its id is nonzero, as the name, three spaces and
        ' the id in brackets, for example SectionName "Meat" with id 12 gives "Meat   [12]". An id
        ' of 0 leaves the box with its designer text.
        If mTare.SectionID <> 0 Then
            txtVATSection.Text = mTare.SectionName & "   " & "[" & mTare.SectionID & "]"
        End If

        If mTare.ScaleID <> 0 Then
            txtVATScale.Text = mTare.ScaleName & "   " & "[" & mTare.ScaleID & "]"
        End If

        ' Rate indices 1 to 10 map to boxes txtTare1 to txtTare10. Setting Text raises TextChanged
        ' whenever the value changes, so the kg previews are filled here as well.
        txtTare1.Text = mTare.Rate(1).ToString
        txtTare2.Text = mTare.Rate(2).ToString
        txtTare3.Text = mTare.Rate(3).ToString
        txtTare4.Text = mTare.Rate(4).ToString
        txtTare5.Text = mTare.Rate(5).ToString
        txtTare6.Text = mTare.Rate(6).ToString
        txtTare7.Text = mTare.Rate(7).ToString
        txtTare8.Text = mTare.Rate(8).ToString
        txtTare9.Text = mTare.Rate(9).ToString
        txtTare10.Text = mTare.Rate(10).ToString

        ' Captions are applied after the fields are loaded. The return value is ignored, so a
        ' caption failure does not stop the form from opening.
        Call ApplyMUITexts()


    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim localErr As Boolean = False
        ' Cleared first so that a rejected attempt, which leaves the form open, cannot leave an
        ' earlier True in place.
        mTare.OK = False

        ' Every field must hold a number, and a single empty or non-numeric one rejects the whole
        ' set. MaxLength is 4, so CInt below fits.
        If Not IsNumeric(txtTare1.Text) Then localErr = True
        If Not IsNumeric(txtTare2.Text) Then localErr = True
        If Not IsNumeric(txtTare3.Text) Then localErr = True
        If Not IsNumeric(txtTare4.Text) Then localErr = True
        If Not IsNumeric(txtTare5.Text) Then localErr = True
        If Not IsNumeric(txtTare6.Text) Then localErr = True
        If Not IsNumeric(txtTare7.Text) Then localErr = True
        If Not IsNumeric(txtTare8.Text) Then localErr = True
        If Not IsNumeric(txtTare9.Text) Then localErr = True
        If Not IsNumeric(txtTare10.Text) Then localErr = True

        ' The update is all or nothing. If only box 7 is empty, rates 1 to 6 are not written
        ' either, and the object keeps every old value.
        If localErr = False Then

            mTare.Rate(1) = CInt(txtTare1.Text)
            mTare.Rate(2) = CInt(txtTare2.Text)
            mTare.Rate(3) = CInt(txtTare3.Text)
            mTare.Rate(4) = CInt(txtTare4.Text)
            mTare.Rate(5) = CInt(txtTare5.Text)
            mTare.Rate(6) = CInt(txtTare6.Text)
            mTare.Rate(7) = CInt(txtTare7.Text)
            mTare.Rate(8) = CInt(txtTare8.Text)
            mTare.Rate(9) = CInt(txtTare9.Text)
            mTare.Rate(10) = CInt(txtTare10.Text)
            ' Set only after all ten rates are stored, so a True flag always comes with a complete
            ' set.
            mTare.OK = True
            Me.Close()
        Else
            ' The form stays open so the user can correct the boxes, and no rate has been changed.
            MsgBox("Tares are enterred incorrectly. Please check it !")
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Only the flag is cleared, and the rates loaded into mTare stay as they were.
        mTare.OK = False
        Me.Close()

    End Sub

    Private Sub txtTare1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare1.TextChanged
        ' An empty or non-numeric box would make CInt throw, so the preview is cleared instead.
        If Not IsNumeric(txtTare1.Text) Then
            txtTare1P.Text = ""
            Exit Sub
        End If
        ' The box holds an integer in the smallest weight unit, and the preview divides it by 10
        ' to the power WeightDecimalPoint. With 3 decimals, "250" becomes 0.25 and shows as "0.250
        ' kg", and "1500" shows as "1.500 kg". TriState.True is the leading-digit argument, so it
        ' keeps the 0 before the decimal separator, and the separator follows the current culture.
        txtTare1P.Text = FormatNumber(CInt(txtTare1.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare2.TextChanged
        If Not IsNumeric(txtTare2.Text) Then
            txtTare2P.Text = ""
            Exit Sub
        End If
        ' Boxes 2 to 10 repeat the txtTare1 handler exactly. Change all ten together so that the
        ' previews stay consistent.
        txtTare2P.Text = FormatNumber(CInt(txtTare2.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare3.TextChanged
        If Not IsNumeric(txtTare3.Text) Then
            txtTare3P.Text = ""
            Exit Sub
        End If
        txtTare3P.Text = FormatNumber(CInt(txtTare3.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare4.TextChanged
        If Not IsNumeric(txtTare4.Text) Then
            txtTare4P.Text = ""
            Exit Sub
        End If
        txtTare4P.Text = FormatNumber(CInt(txtTare4.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare5.TextChanged
        If Not IsNumeric(txtTare5.Text) Then
            txtTare5P.Text = ""
            Exit Sub
        End If
        txtTare5P.Text = FormatNumber(CInt(txtTare5.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare6.TextChanged
        If Not IsNumeric(txtTare6.Text) Then
            txtTare6P.Text = ""
            Exit Sub
        End If
        txtTare6P.Text = FormatNumber(CInt(txtTare6.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare7.TextChanged
        If Not IsNumeric(txtTare7.Text) Then
            txtTare7P.Text = ""
            Exit Sub
        End If
        txtTare7P.Text = FormatNumber(CInt(txtTare7.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare8.TextChanged
        If Not IsNumeric(txtTare8.Text) Then
            txtTare8P.Text = ""
            Exit Sub
        End If
        txtTare8P.Text = FormatNumber(CInt(txtTare8.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare9.TextChanged
        If Not IsNumeric(txtTare9.Text) Then
            txtTare9P.Text = ""
            Exit Sub
        End If
        txtTare9P.Text = FormatNumber(CInt(txtTare9.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTare10.TextChanged
        If Not IsNumeric(txtTare10.Text) Then
            txtTare10P.Text = ""
            Exit Sub
        End If
        txtTare10P.Text = FormatNumber(CInt(txtTare10.Text) / (10 ^ PublicVariables.EpCom.Settings.WeightDecimalPoint), PublicVariables.EpCom.Settings.WeightDecimalPoint, TriState.True) & " kg"
    End Sub

    Private Sub txtTare1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare1.KeyPress

        ' In VB, And binds tighter than Or, so the test reads as "code 48 to 57, or code 8". Those
        ' codes are the digits 0 to 9 and backspace. Every other key, including minus and the
        ' decimal point, is discarded through Handled = True, so typed tares are whole,
        ' non-negative numbers.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTare2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare2.KeyPress

        ' This filter is identical for all ten boxes, so keep them in step when changing the
        ' allowed keys.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub


    Private Sub txtTare3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare3.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub


    Private Sub txtTare4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare4.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub


    Private Sub txtTare5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare5.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub


    Private Sub txtTare6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare6.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTare7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare7.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTare8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare8.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTare9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare9.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtTare10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTare10.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' InitializeComponent must run first because it creates the controls that the load and click
    ''' handlers use. The Action argument is only stored here.
    ''' </summary>
    Public Sub New(ByVal Action As String)

        InitializeComponent()

        FormularAction = Action

    End Sub

#End Region

End Class
