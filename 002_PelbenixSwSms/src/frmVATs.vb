''' <summary>
''' A modal list dialog for choosing a VAT entry. The caller assigns a cVAT through the VAT property
''' before showing it. The buttons report the outcome by writing into that object rather than
''' through the form's DialogResult.
''' </summary>
Public Class frmVATs
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"


    Property VAT() As cVAT
        Get
            Return mVAT
        End Get
        Set(ByVal value As cVAT)
            mVAT = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set through VAT before either button is clicked, because both handlers dereference
    ''' it.
    ''' </summary>
    Dim mVAT As cVAT

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    'Data Changes Status
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the version of this software entity.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mVAT.OK = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With nothing selected, the click is ignored and the form stays open.
        If lvVATs.SelectedItems.Count = 0 Then Exit Sub
        ' SelectedVat is 1-based: the first row gives 1.
        mVAT.SelectedVat = lvVATs.SelectedItems(0).Index + 1
        ' Each row's Tag must hold a value that CLng can convert; that value becomes the chosen
        ' Id.
        mVAT.Id = CLng(lvVATs.SelectedItems(0).Tag)
        mVAT.OK = True
        Me.Close()
    End Sub


End Class
