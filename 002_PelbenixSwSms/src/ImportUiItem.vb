' Binds one ImportItem to a small form control that shows a CSV column's name in a label and lets
' the user pick the ImportColumn it maps to from a combo box. The linked ImportItem, given to the
' constructor or the ImportItem property, is the shared state: the column properties read and
' write it, so it must be assigned before ColumnName, ColumnsAvailable or DontImport1stLine are
' used. Choosing a combo entry writes the choice back to the ImportItem, recolours the label and
' raises SelectedTypeChanged with this control's Index. ColumnName should be set before
' DontImport1stLine, because the latter restores the label text from the tag that ColumnName
' stores.
Imports Pelbenix.Zalrerix.Data.Objects

Public Class ImportUiItem
    Private mImportItem As ImportItem

    Public Event SelectedTypeChanged As EventHandler

    Public Property ImportItem() As ImportItem
        Get
            Return Me.mImportItem
        End Get
        Set(ByVal value As ImportItem)
            mImportItem = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads through the linked ImportItem without a check, while the setter does
    ''' nothing when no ImportItem is linked.
    ''' </summary>
    Public Property SelectedType() As ImportColumn
        Get
            Return Me.mImportItem.SelectedType
        End Get
        Set(ByVal value As ImportColumn)
            If Not IsNothing(Me.mImportItem) Then
                Me.mImportItem.SelectedType = value
            End If
        End Set
    End Property


#Region " Object Variables "

    Private mId As Long = 0
    Private mIndex As Long = 0
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

#End Region
#Region " Properties "
    ''' <summary>
    ''' This is the only value passed to SelectedTypeChanged listeners, so callers must set it if
    ''' they need to tell several of these controls apart.
    ''' </summary>
    Public Property Index() As Long
        Get
            Return Me.mIndex
        End Get
        Set(ByVal value As Long)
            Me.mIndex = value
        End Set
    End Property
    Public Property Id() As Long
        Get
            Return Me.mId
        End Get
        Set(ByVal value As Long)
            Me.mId = value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            Return Me.mOk
        End Get
        Set(ByVal value As Boolean)
            Me.mOk = value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return Me.mVersion
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute _
    (System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property ColumnName() As String
        Get
            Return mImportItem.CsvColumnName
        End Get
        Set(ByVal value As String)
            ' The name goes into Tag as well as Text so that DontImport1stLine can put it back
            ' after the label has been blanked.
            mImportItem.CsvColumnName = value
            Me.lblColumnName.Text = mImportItem.CsvColumnName
            Me.lblColumnName.Tag = mImportItem.CsvColumnName
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibilityAttribute _
    (System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property ColumnsAvailable() As List(Of ImportColumn)
        Get
            Return Me.mImportItem.ColumnsAvailable
        End Get
        Set(ByVal value As List(Of ImportColumn))
            Me.mImportItem.ColumnsAvailable = value
            Try
                ' Each combo entry is the object returned by the column's Copy(), and these
                ' entries are what SelectedType later receives.
                For Each objImportColumn As ImportColumn In Me.mImportItem.ColumnsAvailable
                    Me.cboColumnsAvailable.Items.Add(objImportColumn.Copy())
                Next
                ' Selecting index 0 fires SelectedIndexChanged, so the first column becomes the
                ' ImportItem's SelectedType at once. With an empty list this line throws
                ' ArgumentOutOfRangeException, which the empty Catch swallows, leaving nothing
                ' selected.
                Me.cboColumnsAvailable.SelectedIndex = 0
            Catch ex As Exception
            End Try

        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibilityAttribute _
    (System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property DontImport1stLine() As Boolean
        Get
            Return Me.mImportItem.DontImport1stLine
        End Get
        Set(ByVal value As Boolean)
            Me.mImportItem.DontImport1stLine = value
            ' True restores the name saved in Tag. False blanks and greys the label, and a later
            ' combo selection changes its back colour but not the blank text.
            If Me.mImportItem.DontImport1stLine = True Then
                Me.lblColumnName.Text = Me.lblColumnName.Tag
            Else
                Me.lblColumnName.Text = ""
                Me.lblColumnName.BackColor = Color.Gray
                Me.lblColumnName.ForeColor = Color.White
            End If
        End Set
    End Property
#End Region
#Region " Methods "
    ''' <summary>
    ''' Returns 0 on success. On an exception it clears mOk, logs the error with the machine and
    ''' user name, and returns -1 instead of throwing.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            Call PerformLocalization()
            Return 0
        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("ImportItem.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return -1
        Finally

        End Try
    End Function
    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            Dim objException As Exception = ex
            Dim objStackTrace As StackTrace
            mOk = False
            iLog.SaveErrLog("ImportItem.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            objStackTrace = Nothing
            Return -1
        Finally

        End Try
    End Function

#End Region

#Region " Events "

    ''' <summary>
    ''' Initialize runs when the control loads rather than in the constructor, and its return code
    ''' is ignored.
    ''' </summary>
    Private Sub ImportItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Initialize()
    End Sub
    Private Sub cboColumnsAvailable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColumnsAvailable.SelectedIndexChanged
        Me.mImportItem.SelectedType = TryCast(Me.cboColumnsAvailable.SelectedItem, ImportColumn)
        ' Only an Id of exactly -1 gives the MistyRose background; every other Id, including 0,
        ' gives YellowGreen.
        If Me.mImportItem.SelectedType.Id = -1 Then
            Me.lblColumnName.BackColor = Color.MistyRose
            Me.lblColumnName.ForeColor = Color.Black
        Else
            Me.lblColumnName.BackColor = Color.YellowGreen
            Me.lblColumnName.ForeColor = Color.Black
        End If
        ' Listeners get only the Index, so for example a control with Index 2 reports 2; they must
        ' read the chosen column back from SelectedType.
        Dim myEvent As New ImportColumnEventArgs
        myEvent.Index = Me.mIndex
        RaiseEvent SelectedTypeChanged(Me, myEvent)
    End Sub
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Links the ImportItem that the column properties work on. The parameterless constructor below
    ''' leaves it unset until the ImportItem property is assigned.
    ''' </summary>
    Public Sub New(ByRef LinkedImportItem As ImportItem)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mImportItem = LinkedImportItem

    End Sub
    Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub


#End Region

End Class
