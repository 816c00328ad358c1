' Lists the articles a caller hands in through the Articles property, showing each one's PLU
' number and trimmed name in a single-select details list with localized headers and button
' captions. The caller must set Articles before the form loads, because the list is built only
' once, from the Load handler. Double-clicking a row calls EpCom.UpdateArticle(True), and Cancel
' closes the form. Setup errors are logged, clear the OK flag and return -1 instead of
' propagating.
Option Explicit On

Public Class frmMemoryOverArticles

    Private mId As Long

    Private mOk As Boolean = False

    Public Property Articles() As List(Of cArticle)
        Get
            Return mArticles
        End Get
        Set(ByVal value As List(Of cArticle))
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

    Private mVersion As String = "1.0.0.0"

    ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Private mArticles As List(Of cArticle)

    ''' <summary>
    ''' Clears both the rows and the columns before rebuilding them, so the list never stacks
    ''' duplicate columns. It returns 0 on success or -1 after logging; the Load handler discards
    ''' this result.
    ''' </summary>
    Private Function Initialize() As Long
        Try

            PerformLocalization()

            lvArticles.SuspendLayout()

            lvArticles.Clear()
            lvArticles.Columns.Clear()

            lvArticles.View = View.Details
            lvArticles.LabelEdit = False
            lvArticles.AllowColumnReorder = True
            lvArticles.CheckBoxes = False
            lvArticles.FullRowSelect = True
            lvArticles.GridLines = False
            lvArticles.HideSelection = False
            lvArticles.MultiSelect = False

            lvArticles.Columns.Add(EpCom.MUI.UiText(1187), 60)
            lvArticles.Columns.Add(EpCom.MUI.UiText(1189), 600)


            ' When Articles was never assigned, the list keeps its two column headers and has no
            ' rows.
            If Not IsNothing(mArticles) Then
                For Each article As cArticle In mArticles

                    Dim lvItem As ListViewItem = lvArticles.Items.Add(article.PluNumber.ToString())

                    lvItem.SubItems.Add(Trim(article.Name))

                Next
            End If

            lvArticles.ResumeLayout()

            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex
            ' Any setup failure leaves OK False, whatever a caller set it to.
            mOk = False
            iLog.SaveErrLog("frmMemoryOverArticles.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally

        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try

            btnCancel.Text = EpCom.MUI.UiText(1219)
            btnOk.Text = EpCom.MUI.UiText(1220)

            Return 0

        Catch ex As Exception
            Dim exErr As Exception = ex
            mOk = False
            iLog.SaveErrLog("frmMemoryOverArticles.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            exErr = Nothing
            Return -1
        Finally

        End Try
    End Function

    Private Sub frmMemoryOverArticles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.Initialize()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub lvArticles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvArticles.DoubleClick

        ' With MultiSelect off the count is 0 or 1, so this skips double-clicks on empty space.
        ' The selected row is not passed to UpdateArticle.
        If (Me.lvArticles.SelectedItems.Count = 1) Then
            EpCom.UpdateArticle(True)
        End If

    End Sub
End Class
