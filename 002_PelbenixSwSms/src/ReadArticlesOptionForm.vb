''' <summary>
''' Lets the user choose how an article import handles entries whose PLU number already exists, and
''' writes that choice into the cArticles object supplied through Articles. On load, the captions
''' are localized through EpCom.MUI. Errors are logged, and they return -1 and set the form's OK
''' flag to false. Clicking OK stores the selected ImportOptions value and sets the collection's OK
''' flag before closing with DialogResult OK. Cancel stores None instead. Articles must be assigned
''' before either button is clicked, because both handlers write to it.
''' </summary>
Public Class ReadArticlesOptionForm

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mArticles As cArticles

    Public Property Articles() As cArticles
        Get
            Return mArticles
        End Get
        Set(ByVal value As cArticles)
            mArticles = value
        End Set
    End Property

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
    ''' Runs once from the Load handler. It returns 0 on success, or -1 after logging the error.
    ''' </summary>
    Private Function Initialize() As Long

        Try
            Call Me.PerformLocalization()
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ReadArticlesOptionForm.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Replaces the designer captions with strings from the UI text table. The fourth option,
    ''' rbKeepAsReaded, keeps its designer text.
    ''' </summary>
    Private Function PerformLocalization() As Long

        Try
            'Localization
            With EpCom.MUI
                Me.Text = .UiText(1512)  'Import
                Me.lblCaption.Text = .UiText(1513) 'Pri existujúcom čísle PLU vykonať nasledovné
                Me.rbCreateNew.Text = .UiText(1514) 'Uložiť na novú pozíciu (prečíslovať PLU)
                Me.rbOverWrite.Text = .UiText(1515) ' Prepísať existujúce PLU
                Me.rbDontImport.Text = .UiText(1516) 'Neimportovať
            End With

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("ReadArticlesOptionForm.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try

    End Function

    Private Sub ReadArticlesOptionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.Initialize()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clears the collection's OK flag so the caller can tell the dialog closed without a
        ' choice.
        mArticles.ImportOption = cArticles.ImportOptions.None
        mArticles.OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()


    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' If no option is checked, a message is shown and the form stays open with Articles
        ' unchanged.
        If rbDontImport.Checked = False And rbOverWrite.Checked = False And rbCreateNew.Checked = False And rbKeepAsReaded.Checked = False Then
            MsgBox(EpCom.MUI.UiText(1517)) 'Nie je vybraná možnosť
        Else

            ' Each checked button maps to its ImportOptions value. If more than one were checked,
            ' the later assignment would win.
            If rbDontImport.Checked Then mArticles.ImportOption = cArticles.ImportOptions.DontImport
            If rbOverWrite.Checked Then mArticles.ImportOption = cArticles.ImportOptions.Overwrite
            If rbCreateNew.Checked Then mArticles.ImportOption = cArticles.ImportOptions.CreateNew
            If rbKeepAsReaded.Checked Then mArticles.ImportOption = cArticles.ImportOptions.KeepAsReaded

            mArticles.OK = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
