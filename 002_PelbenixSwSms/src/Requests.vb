''' <summary>
''' Keeps Request objects in a VB Collection keyed by each Request's Id converted to a string, so
''' Add throws on a duplicate Id and the string Item overload and Remove look requests up by that Id
''' text. The integer Item overload uses the Collection's 1-based position instead. Both Item
''' overloads and Count run under On Error Resume Next, so a missing key or an out-of-range index
''' yields Nothing rather than an exception, while Add, Remove and Clear let Collection errors reach
''' the caller. Add, Remove and Clear return the default 0, and GetEnumerator hands out the
''' Collection's enumerator, which walks requests in the order they were added.
''' </summary>
Public Class Requests
    Private mCol As Collection
    Private mId As Int64
    Private mOk As Boolean
    Private mVersion As String

    Public Sub New()
        ' ********************************************************************************
        ' Description: Class constructor
        ' Parameters:  
        ' Returns:     
        ' ********************************************************************************
        mCol = New Collection
        mOk = False
        mVersion = "1.0.0.0"
    End Sub

    Default Public ReadOnly Property Item(ByVal Key As String) As Request
        Get
            On Error Resume Next
            Item = CType(mCol.Item(Key), Request)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Int32) As Request
        Get
            On Error Resume Next
            Item = CType(mCol.Item(Index), Request)
        End Get
    End Property

    Public ReadOnly Property Count() As Int32
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property

    Public Property Id() As Int64
        Get
            Id = mId
        End Get
        Set(ByVal Value As Int64)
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

    Public Function Add(ByVal Request As Request) As Int64
        ' ********************************************************************************
        ' Description: Add request
        ' Parameters:  Request - The new request object to add
        ' Returns:     0 - Success
        ' ********************************************************************************
        mCol.Add(Request, Request.Id.ToString)
    End Function

    Public Function Remove(ByVal indexKey As String) As Int64
        ' ********************************************************************************
        ' Description: Remove request
        ' Parameters:  indexKey - Key of the request to remove
        ' Returns:     0 - Success
        ' ********************************************************************************
        mCol.Remove(indexKey)
    End Function

    Public Function Clear() As Int64
        mCol.Clear()
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' ********************************************************************************
        ' Description: Used to support foreach operations
        ' Parameters:  
        ' Returns:     
        ' ********************************************************************************
        GetEnumerator = mCol.GetEnumerator()
    End Function

End Class
