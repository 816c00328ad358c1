''' <summary>
''' Keeps an ordered List of Ingredient entries together with a scale id, an identifier, key and
''' name. FirstIndexFree scans that list for the first entry whose Text is empty, returns its Index
''' and caches it in a field. Construction and the private helpers follow the same 0/-1 pattern as
''' Ingredient, clearing OK and calling iLog.SaveErrLog on error. Copy yields a copy whose list can
''' be edited separately.
''' </summary>
Public Class Ingredients

#Region "Declaration"

    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mList As New List(Of Ingredient)
    Private mScaleID As Long
    ''' <summary>
    ''' Written only by FirstIndexFree's getter. It holds the last free Index found and is not reset
    ''' when a scan finds none.
    ''' </summary>
    Private mFirstIndexFree As Integer = -1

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

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal value As String)
            mKey = value
        End Set
    End Property

    Public ReadOnly Property FirstIndexFree() As Integer
        Get
            ' Example: entries with Index 0, 1, 2 and Text "salt", "", "" give 1, because the loop
            ' stops at the first empty Text in list order. With no empty Text, or an empty list,
            ' the loop falls through to -1.
            For Each item As Ingredient In mList
                If item.Text.Length = 0 Then
                    mFirstIndexFree = item.Index
                    Return mFirstIndexFree
                End If
            Next
            Return -1
        End Get
    End Property

    Public Property ScaleID() As Long
        Get
            Return mScaleID
        End Get
        Set(ByVal value As Long)
            mScaleID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, so callers add and remove entries directly and FirstIndexFree sees
    ''' the changes.
    ''' </summary>
    Public ReadOnly Property List() As List(Of Ingredient)
        Get
            Return mList
        End Get
    End Property

#End Region

#Region "Initialization"

    Sub New()
        Me.Initialize()
    End Sub

    Private Function Initialize() As Long

        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredients.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

    Private Function PerformLocalization() As Long

        Try

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredients.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

#Region "Util"

    Public Overrides Function ToString() As String
        Return Me.mName
    End Function

    Public Function Copy() As Ingredients
        Try
            Dim c As Ingredients = CType(MyBase.MemberwiseClone, Ingredients)
            ' Without this line the clone would share mList with the original. The new list still
            ' holds the same Ingredient objects, so editing an item affects both copies, while
            ' adding or removing an item does not.
            c.mList = New List(Of Ingredient)(mList)
            Return c
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredients.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return Nothing
        End Try
    End Function

    Private Function PerformDebugReport() As Long

        Try
            Debug.Print("Ingredients.vb")

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Ingredients.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return -1
        Finally

        End Try

    End Function

#End Region

End Class
