' Modal picker that shows a list of traceability entries and reports the user's choice back
' through the Traceability object assigned before it is shown. OK writes the selected row's Tag
' into that object's Id and sets its OK flag to true; Cancel sets that flag to false. Closing the
' window any other way leaves the object as it was.
Imports System.Windows.Forms

Public Class frmTraceabilityList

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Must be assigned before either button is clicked, since both dereference it without a null
    ''' check.
    ''' </summary>
    Private mTraceability As Traceability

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
    Public Property Traceability As Traceability
        Get
            Return mTraceability
        End Get
        Set(value As Traceability)
            mTraceability = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the title and button captions with localized texts looked up by numeric id; returns
    ''' 0 on success, or -1 after logging.
    ''' </summary>
    Private Function ApplyMUITexts() As Long

        Try
            Me.Text = EpCom.MUI.UiText(1162)
            btnCancel.Text = EpCom.MUI.UiText(1163)
            btnOk.Text = EpCom.MUI.UiText(1164)
            ApplyMUITexts = 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("frmMain.vb", _
                            "ApplyMUITexts", _
                            My.Computer.Name, _
                            AppUser.Name, "0", "0", _
                            ex.Source, ex.Message, Nothing)
            ApplyMUITexts = -1
        End Try
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lvTraceability.SelectedItems.Count > 0 Then
            ' The row's Tag is expected to hold the entry's id; only the first selected row is
            ' used.
            mTraceability.Id = lvTraceability.SelectedItems.Item(0).Tag
            mTraceability.OK = True
            Me.Close()
        Else
            MsgBox("Select Traceability first !""")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form's own OK property is left unchanged; callers read the result from the
        ' Traceability object.
        mTraceability.OK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Captions are applied on load, so they show before the user first sees the form.
    ''' </summary>
    Private Sub frmFamiliesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyMUITexts()
    End Sub
End Class
