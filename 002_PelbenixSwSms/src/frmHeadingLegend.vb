''' <summary>
''' Lets the user edit five headings and five legends, each with a font number, held in a
''' cHeadingLegend object that the caller passes in through HeadingLegend. Load copies the object's
''' values into the text boxes, adapts the layout to the selected scale type and then sets the UI
''' texts. OK checks every font box, writes all values back into the same object and marks it OK,
''' while Cancel only marks it not OK. The caller therefore has to set HeadingLegend before the form
''' loads, and reads the result from that object's OK flag after the form closes. Font numbers can
''' be typed or picked from a cFonts list.
''' </summary>
Public Class frmHeadingLegend

#Region "Properties"
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Load reads this object at once and the OK and Cancel handlers write to it, so it must be
    ''' assigned through HeadingLegend before the form is shown.
    ''' </summary>
    Private mHeadingsLegends As cHeadingLegend
#End Region

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property
    ''' <summary>
    ''' mOk is cleared only when the UI texts fail to load; the OK and Cancel buttons set the legend
    ''' object's own OK flag, not this one.
    ''' </summary>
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

    Public Property HeadingLegend() As cHeadingLegend
        Get
            Return mHeadingsLegends
        End Get
        Set(ByVal Value As cHeadingLegend)
            mHeadingsLegends = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets the caption, labels and button texts from the UI text table and returns 0; on an
    ''' exception it logs the error, clears mOk and returns -1. Load ignores the return value, so
    ''' texts set before a failure stay and the rest keep their earlier text.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Text = EpCom.MUI.UiText(1165)
            Label4.Text = EpCom.MUI.UiText(1166)
            ' Each row label adds its row number to the shared text, so a text of "Heading" gives
            ' "Heading 1" to "Heading 5", while Label4 and Label5 carry the bare text.
            Label6.Text = EpCom.MUI.UiText(1166) & " 1"
            Label18.Text = EpCom.MUI.UiText(1166) & " 2"
            Label20.Text = EpCom.MUI.UiText(1166) & " 3"
            Label22.Text = EpCom.MUI.UiText(1166) & " 4"
            Label24.Text = EpCom.MUI.UiText(1166) & " 5"

            Label5.Text = EpCom.MUI.UiText(1167)
            Label26.Text = EpCom.MUI.UiText(1167) & " 1"
            Label28.Text = EpCom.MUI.UiText(1167) & " 2"
            Label30.Text = EpCom.MUI.UiText(1167) & " 3"
            Label32.Text = EpCom.MUI.UiText(1167) & " 4"
            Label34.Text = EpCom.MUI.UiText(1167) & " 5"

            btnCancel.Text = EpCom.MUI.UiText(1168)
            btnOk.Text = EpCom.MUI.UiText(1169)
            ApplyMUITexts = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' A font box that is empty or not a number keeps the form open, with nothing written.
        For Each FontBox As TextBox In {txtHeadingFont1, txtHeadingFont2, txtHeadingFont3, txtHeadingFont4, txtHeadingFont5,
                                        txtLegendFont1, txtLegendFont2, txtLegendFont3, txtLegendFont4, txtLegendFont5}
            ' Boxes are checked in list order, headings before legends, so focus lands on the
            ' first bad value.
            If Not IsNumeric(FontBox.Text) Then FontBox.Focus() : Exit Sub
        Next
        ' Only EuroScale stores the texts as typed; every other scale type passes them through
        ' ConvertToScaleChars first. Font numbers are handled the same way in both branches.
        If EpCom.SelectedScale.Type = cScale.ScaleType.EuroScale Then
            mHeadingsLegends(1) = Trim(txtHeading1.Text)
            mHeadingsLegends(2) = Trim(txtHeading2.Text)
            mHeadingsLegends(3) = Trim(txtHeading3.Text)
            mHeadingsLegends(4) = Trim(txtHeading4.Text)
            mHeadingsLegends(5) = Trim(txtHeading5.Text)

            ' The font boxes hold numbers (checked above). Text such as "2.5" is rounded to a whole
            ' number.
            mHeadingsLegends.HeadingFonts(1) = CLng(txtHeadingFont1.Text)
            ' CLng rounds halves to the even number, so "2.5" becomes 2 and "3.5" becomes 4.
            mHeadingsLegends.HeadingFonts(2) = CLng(txtHeadingFont2.Text)
            mHeadingsLegends.HeadingFonts(3) = CLng(txtHeadingFont3.Text)
            mHeadingsLegends.HeadingFonts(4) = CLng(txtHeadingFont4.Text)
            mHeadingsLegends.HeadingFonts(5) = CLng(txtHeadingFont5.Text)

            mHeadingsLegends.Legends(1) = Trim(txtLegend1.Text)
            mHeadingsLegends.Legends(2) = Trim(txtLegend2.Text)
            mHeadingsLegends.Legends(3) = Trim(txtLegend3.Text)
            mHeadingsLegends.Legends(4) = Trim(txtLegend4.Text)
            mHeadingsLegends.Legends(5) = Trim(txtLegend5.Text)

            mHeadingsLegends.LegendFonts(1) = CLng(txtLegendFont1.Text)
            mHeadingsLegends.LegendFonts(2) = CLng(txtLegendFont2.Text)
            mHeadingsLegends.LegendFonts(3) = CLng(txtLegendFont3.Text)
            mHeadingsLegends.LegendFonts(4) = CLng(txtLegendFont4.Text)
            mHeadingsLegends.LegendFonts(5) = CLng(txtLegendFont5.Text)
        Else
            ' Rows hidden for Pelravio are still written back here from the boxes that Load filled,
            ' so their stored values come back trimmed.
            mHeadingsLegends(1) = ConvertToScaleChars(Trim(txtHeading1.Text))
            mHeadingsLegends(2) = ConvertToScaleChars(Trim(txtHeading2.Text))
            mHeadingsLegends(3) = ConvertToScaleChars(Trim(txtHeading3.Text))
            mHeadingsLegends(4) = ConvertToScaleChars(Trim(txtHeading4.Text))
            mHeadingsLegends(5) = ConvertToScaleChars(Trim(txtHeading5.Text))

            mHeadingsLegends.HeadingFonts(1) = CLng(txtHeadingFont1.Text)
            mHeadingsLegends.HeadingFonts(2) = CLng(txtHeadingFont2.Text)
            mHeadingsLegends.HeadingFonts(3) = CLng(txtHeadingFont3.Text)
            mHeadingsLegends.HeadingFonts(4) = CLng(txtHeadingFont4.Text)
            mHeadingsLegends.HeadingFonts(5) = CLng(txtHeadingFont5.Text)

            mHeadingsLegends.Legends(1) = ConvertToScaleChars(Trim(txtLegend1.Text))
            mHeadingsLegends.Legends(2) = ConvertToScaleChars(Trim(txtLegend2.Text))
            mHeadingsLegends.Legends(3) = ConvertToScaleChars(Trim(txtLegend3.Text))
            mHeadingsLegends.Legends(4) = ConvertToScaleChars(Trim(txtLegend4.Text))
            mHeadingsLegends.Legends(5) = ConvertToScaleChars(Trim(txtLegend5.Text))

            mHeadingsLegends.LegendFonts(1) = CLng(txtLegendFont1.Text)
            mHeadingsLegends.LegendFonts(2) = CLng(txtLegendFont2.Text)
            mHeadingsLegends.LegendFonts(3) = CLng(txtLegendFont3.Text)
            mHeadingsLegends.LegendFonts(4) = CLng(txtLegendFont4.Text)
            mHeadingsLegends.LegendFonts(5) = CLng(txtLegendFont5.Text)
        End If


        ' The flag is set only after all twenty values are written, so a caller that sees OK as
        ' True gets a full set.
        mHeadingsLegends.OK = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing typed is written back; only the flag tells the caller that the edit was dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mHeadingsLegends.OK = False
        Me.Close()
    End Sub

    Private Sub frmHeadingLegend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Texts are trimmed here and again in btnOk, so leading or trailing spaces held in the
        ' object are lost once OK is pressed.
        txtHeading1.Text = Trim(mHeadingsLegends(1))
        txtHeading2.Text = Trim(mHeadingsLegends(2))
        txtHeading3.Text = Trim(mHeadingsLegends(3))
        txtHeading4.Text = Trim(mHeadingsLegends(4))
        txtHeading5.Text = Trim(mHeadingsLegends(5))

        ' Font numbers are shown as plain text so the IsNumeric check and CLng in btnOk can read
        ' them back.
        txtHeadingFont1.Text = CStr(mHeadingsLegends.HeadingFonts(1))
        txtHeadingFont2.Text = CStr(mHeadingsLegends.HeadingFonts(2))
        txtHeadingFont3.Text = CStr(mHeadingsLegends.HeadingFonts(3))
        txtHeadingFont4.Text = CStr(mHeadingsLegends.HeadingFonts(4))
        txtHeadingFont5.Text = CStr(mHeadingsLegends.HeadingFonts(5))

        txtLegend1.Text = Trim(mHeadingsLegends.Legends(1))
        txtLegend2.Text = Trim(mHeadingsLegends.Legends(2))
        txtLegend3.Text = Trim(mHeadingsLegends.Legends(3))
        txtLegend4.Text = Trim(mHeadingsLegends.Legends(4))
        txtLegend5.Text = Trim(mHeadingsLegends.Legends(5))

        txtLegendFont1.Text = mHeadingsLegends.LegendFonts(1).ToString
        txtLegendFont2.Text = mHeadingsLegends.LegendFonts(2).ToString
        txtLegendFont3.Text = mHeadingsLegends.LegendFonts(3).ToString
        txtLegendFont4.Text = mHeadingsLegends.LegendFonts(4).ToString
        txtLegendFont5.Text = mHeadingsLegends.LegendFonts(5).ToString


        ' Only Pelravio changes the layout, and any other scale type keeps all rows.
        Select Case EpCom.SelectedScale.Type
            ' EuroScale keeps the designer layout with all five heading and legend rows.
            Case cScale.ScaleType.EuroScale
                'Do nothing
            Case cScale.ScaleType.Pelravio
                ' Pelravio keeps headings 1 to 3 and moves row 3 up to where row 4 was.
                Panel20.Visible = False
                Panel21.Visible = False
                Panel22.Visible = False
                Panel23.Visible = False
                btnSetHeadingFont4.Visible = False
                btnSetHeadingFont5.Visible = False
                ' These are fixed form coordinates; the button below is placed at 123, three units
                ' under its row's top of 120.
                Panel18.Top = 120
                Panel19.Top = 120
                btnSetHeadingFont3.Top = 123

                ' Of the legend rows only the first stays visible: panels 26 to 33 and legend font
                ' buttons 2 to 5 are hidden.
                Panel27.Visible = False
                Panel28.Visible = False
                Panel29.Visible = False
                Panel30.Visible = False
                Panel26.Visible = False
                Panel31.Visible = False
                Panel32.Visible = False
                Panel33.Visible = False
                btnSetLegendFont2.Visible = False
                btnSetLegendFont3.Visible = False
                btnSetLegendFont4.Visible = False
                btnSetLegendFont5.Visible = False

                ' The fixed height of 320 fits the reduced layout, so a change to the designer
                ' layout needs this height and the Top values above changed together.
                Me.Height = 320
        End Select

        ' Runs for every scale type, after the layout is set, so the labels of hidden rows get
        ' their texts too.
        Call ApplyMUITexts()

    End Sub

    ''' <summary>
    ''' InitializeComponent builds the controls that Load and the click handlers use; the Action
    ''' string is then kept in FormularAction.
    ''' </summary>
    Public Sub New(ByVal Action As String)
        InitializeComponent()
        FormularAction = Action
    End Sub
    Private FormularAction As String
    ''' <summary>
    ''' One cFonts instance serves all ten font buttons.
    ''' </summary>
    Private Fonts As New cFonts

    ''' <summary>
    ''' The chosen value replaces the box text without a check here; btnOk validates it with
    ''' IsNumeric together with the typed values.
    ''' </summary>
    Private Sub btnSetHeadingFont1_Click(sender As Object, e As EventArgs) Handles btnSetHeadingFont1.Click
        txtHeadingFont1.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetHeadingFont2_Click(sender As Object, e As EventArgs) Handles btnSetHeadingFont2.Click
        txtHeadingFont2.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetHeadingFont3_Click(sender As Object, e As EventArgs) Handles btnSetHeadingFont3.Click
        txtHeadingFont3.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetHeadingFont4_Click(sender As Object, e As EventArgs) Handles btnSetHeadingFont4.Click
        txtHeadingFont4.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetHeadingFont5_Click(sender As Object, e As EventArgs) Handles btnSetHeadingFont5.Click
        txtHeadingFont5.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetLegendFont1_Click(sender As Object, e As EventArgs) Handles btnSetLegendFont1.Click
        ' Each legend font button fills only its own row's box, the same way as the heading font
        ' buttons.
        txtLegendFont1.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetLegendFont2_Click(sender As Object, e As EventArgs) Handles btnSetLegendFont2.Click
        txtLegendFont2.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetLegendFont3_Click(sender As Object, e As EventArgs) Handles btnSetLegendFont3.Click
        txtLegendFont3.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetLegendFont4_Click(sender As Object, e As EventArgs) Handles btnSetLegendFont4.Click
        txtLegendFont4.Text = CStr(Fonts.SelectFromList)
    End Sub

    Private Sub btnSetLegendFont5_Click(sender As Object, e As EventArgs) Handles btnSetLegendFont5.Click
        txtLegendFont5.Text = CStr(Fonts.SelectFromList)
    End Sub
End Class
