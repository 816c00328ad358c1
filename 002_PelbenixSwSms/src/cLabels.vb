' Holds cLabel objects in a Visual Basic Collection and exposes them through default indexers by
' key or by position, a count, and an enumerator for For Each. Labels enter through Add and leave
' through Remove or Clear, while Id, OK and Version are plain state carried alongside. OK starts
' False and the catch blocks set it False again.
Option Strict On
Option Explicit On

Public Class cLabels
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mCol As New Collection
    Default Public ReadOnly Property Item(ByVal Key As String) As cLabel
        Get
            ' Any lookup error, such as a key that is not present, is skipped, so the property
            ' returns Nothing and callers must test for it.
            On Error Resume Next
            Item = CType(mCol.Item(Key), cLabel)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal Index As Integer) As cLabel
        Get
            ' Collection positions start at one: with three labels, Index 1 to 3 succeed, while 0
            ' or 4 raise an error that is skipped and leave Nothing.
            On Error Resume Next
            Item = CType(mCol.Item(Index), cLabel)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property
    Public Property Id() As Long
        Get
            Id = mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    Public Property OK() As Boolean
        Get
            OK = mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property
    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Initialize = 0
        Catch excpt As Exception
            mOk = False
            ' A failure is written to the shared error log and the function returns -1 instead of
            ' 0.
            PublicVariables.iLog.SaveErrLog( _
                       "XX.vb" _
                       , "Initialize" _
                       , My.Computer.Name _
                       , My.User.Name _
                       , "0" _
                       , "0" _
                       , excpt.Source _
                       , excpt.Message _
                       , Nothing)
            Initialize = -1
        Finally

        End Try
    End Function
    Private Function PerformLocalization() As Long
        Try

            PerformLocalization = 0
        Catch excpt As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog( _
                       "xxx.vb" _
                       , "PerformLocalization" _
                       , My.Computer.Name _
                       , My.User.Name _
                       , "0" _
                       , "0" _
                       , excpt.Source _
                       , excpt.Message _
                       , Nothing)
            PerformLocalization = -1
        Finally

        End Try
    End Function
    Public Function Add(ByVal Label As cLabel) As Long
        ' The label is added without a key, at the end, so its position equals Count after the
        ' call.
        mCol.Add(Label)
    End Function
    Public Function Remove(ByVal indexKey As String) As Long
        mCol.Remove(indexKey)
    End Function
    Public Function Clear() As Long
        mCol.Clear()
    End Function
    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' Returning the Collection's enumerator lets For Each walk the labels in the order they
        ' were added.
        Return mCol.GetEnumerator
    End Function
End Class
