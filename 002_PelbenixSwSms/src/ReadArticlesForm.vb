''' <summary>
''' Reads the PLUs of the selected scale through the scale's own driver into Articles, and lets
''' the user import them. cArticles.ReadScale shows it; ReadScalesArticles stores what it leaves in
''' Articles when Articles.OK is True, with Articles.ImportOption.
''' </summary>
Public Class ReadArticlesForm

#Region "Variables"
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mArticles As cArticles
    ''' <summary>
    ''' Highest article code the scale record holds (six digits).
    ''' </summary>
    Private Const MaxCode As Long = 999999
#End Region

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
    ''' Must be set before the form is shown; the PLUs read are added to it.
    ''' </summary>
    Public Property Articles() As cArticles
        Get
            Return mArticles
        End Get
        Set(ByVal Value As cArticles)
            mArticles = Value
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Function ApplyMUITexts() As Long
        Try
            With EpCom.MUI
                Me.Text = .UiText(1372)
                lblScaleNumber.Text = .UiText(1344)
                lblFrom.Text = .UiText(1345)
                lblTo.Text = .UiText(1346)
                btnFind.Text = .UiText(1347)
                lblPort.Text = .UiText(1348)
                btnCancel.Text = .UiText(1349)
                btnOk.Text = .UiText(1512)
            End With
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ReadArticlesForm.vb", "ApplyMUITexts", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If ApplyMUITexts <> -1 Then ApplyMUITexts = 0
        End Try
    End Function

    Private Function CreateColumns() As Long
        Try
            With lvArticles.Columns
                .Clear()
                .Add(EpCom.MUI.UiText(1350), 50)
                .Add(EpCom.MUI.UiText(1351), 150)
                .Add(EpCom.MUI.UiText(1352), 60)
                .Add(EpCom.MUI.UiText(1353), 70)
                .Add(EpCom.MUI.UiText(1354), 50)
                .Add(EpCom.MUI.UiText(1355), 40)
                .Add(EpCom.MUI.UiText(1356), 60)
                .Add(EpCom.MUI.UiText(1357), 60)
                .Add(EpCom.MUI.UiText(1358), 60)
                .Add(EpCom.MUI.UiText(1359), 50)
                For Each TextNumber As Long In New Long() {1360, 1361, 1362, 1363, 1367, 1368, 1369, 1370, 1371}
                    .Add(EpCom.MUI.UiText(TextNumber), 120)
                Next
            End With
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ReadArticlesForm.vb", "CreateColumns", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Walks the scale's memory by article code: each query returns the article with the asked
    ''' code or, when there is none, the next one, until the scale reports no more. Articles whose
    ''' PLU number is in the range are kept. Returns the number kept, or -1.
    ''' </summary>
    Private Function ReadScale(ByVal FromPLU As Long, ByVal ToPLU As Long) As Long
        Dim Scale As cScale = EpCom.SelectedScale
        Try
            mArticles.Clear()
            lvArticles.Items.Clear()

            ' Only the EuroScale and Pelravio drivers can read articles back (cScale.QueryItem).
            If Scale.Type <> cScale.ScaleType.EuroScale AndAlso Scale.Type <> cScale.ScaleType.Pelravio Then
                MsgBox(EpCom.MUI.UiText(1364), MsgBoxStyle.Exclamation)
                Return 0
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim Code As Long = 1
            Dim Connect As Boolean = True
            Do While Code <= MaxCode
                Dim Item As New cArticle
                Item.Code = Code
                ' With Connect the driver is reset and configured first and answers 100 when that
                ' worked; later queries reuse the connection and answer 0.
                Dim Result As Long = Scale.QueryItem(Item, Connect)
                If (Connect And Result <> 100) Or (Not Connect And Result <> 0) Then
                    Me.Cursor = Cursors.Default
                    MsgBox(EpCom.MUI.UiText(1364), MsgBoxStyle.Exclamation)
                    Return -1
                End If
                Connect = False
                ' ReadingFinished marks the reply of a scale that holds no further article.
                If Item.ReadingFinished Or Not Item.OK Then Exit Do

                If Item.PluNumber >= FromPLU And Item.PluNumber <= ToPLU Then
                    mArticles.Add(Item)
                    AddListItem(Item)
                End If
                ' The next query starts after the code just read.
                Code = Math.Max(Code, Item.Code) + 1
                System.Windows.Forms.Application.DoEvents()
            Loop
            Me.Cursor = Cursors.Default
            Return mArticles.Count
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            mOk = False
            iLog.SaveErrLog("ReadArticlesForm.vb", "ReadScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Private Sub AddListItem(ByVal Item As cArticle)
        Dim LI As ListViewItem = lvArticles.Items.Add(Item.PluNumber.ToString)
        LI.SubItems.Add(Item.Name)
        LI.SubItems.Add(Item.Code.ToString)
        ' The scale sends the price scaled by PriceDecimalPoints, as it is stored.
        LI.SubItems.Add(FormatNumber(Convert.ToDouble(Item.Price) / (10 ^ EpCom.Settings.PriceDecimalPoints), CInt(EpCom.Settings.PriceDecimalPoints), TriState.True))
        LI.SubItems.Add(If(Item.Family.Number, ""))
        LI.SubItems.Add(Item.VAT.ToString)
        If Item.Weighed Then LI.SubItems.Add(EpCom.MUI.UiText(1199)) Else LI.SubItems.Add(EpCom.MUI.UiText(1200))
        LI.SubItems.Add(Item.Shelf.ToString)
        LI.SubItems.Add(Item.BestBefore.ToString)
        LI.SubItems.Add(Item.Tare.ToString)
        For i As Integer = 1 To 9
            LI.SubItems.Add(If(Item.Texts(i), ""))
        Next
    End Sub
#End Region

#Region "Private Event Handlers"
    Private Sub ReadArticlesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
        CreateColumns()
        With EpCom.SelectedScale
            txtScaleNumber.Text = .Number.ToString
            If .Type = cScale.ScaleType.EuroScale Then
                txtPort.Text = .IpAdress & ":" & .Port.ToString
            Else
                txtPort.Text = .RS232PortName
            End If
        End With
    End Sub

    Private Sub Range_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress, txtTo.KeyPress
        ' Only digits 0 to 9 and backspace (8) are let through.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or (Asc(e.KeyChar) = 8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Both ends are needed and the range must not run backwards.
        If txtFrom.Text.Length = 0 OrElse txtTo.Text.Length = 0 OrElse CLng(txtFrom.Text) > CLng(txtTo.Text) Then
            MsgBox(EpCom.MUI.UiText(1365), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ReadScale(CLng(txtFrom.Text), CLng(txtTo.Text))
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If mArticles.Count = 0 Then
            MsgBox(EpCom.MUI.UiText(1518), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The option dialog sets Articles.ImportOption and Articles.OK, as for the XML import.
        Dim OptionForm As New ReadArticlesOptionForm
        OptionForm.Articles = mArticles
        OptionForm.ShowDialog()
        If OptionForm.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ReadArticlesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only Import leaves Articles.OK True, so nothing is stored after Exit or the title bar.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then mArticles.OK = False
    End Sub
#End Region

End Class
