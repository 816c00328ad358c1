''' <summary>
''' Keeps ListViewItems in a VB Collection under keys it generates itself. Add increments LastKey,
''' writes the new number as text into the Tag of the item's second subitem and uses that text as
''' the key, so after construction or Clear the first item gets "1" and the next "2". Add therefore
''' needs an item with at least two subitems. Remove does not lower LastKey, so keys are not reused
''' until Clear resets it to 0, and setting LastKey lower from outside can make Add throw on a
''' duplicate key. Item and Count run under On Error Resume Next and return Nothing for a missing
''' key or index.
''' </summary>
Public Class TicketListViewItems
    Private mCol As Collection
    Private mId As Int64
    Private mOk As Boolean
    Private mVersion As String
    Private mLastKey As Int64

    Public Sub New()
        ' ********************************************************************************
        ' Description: Class constructor
        ' Parameters:  
        ' Returns:     
        ' ********************************************************************************
        mCol = New Collection
        mOk = False
        mVersion = "1.0.0.0"
        mLastKey = 0
    End Sub

    Default Public ReadOnly Property Item(ByVal Key As String) As ListViewItem
        Get
            On Error Resume Next
            Item = CType(mCol.Item(Key), ListViewItem)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Int32) As ListViewItem
        Get
            On Error Resume Next
            Item = CType(mCol.Item(Index), ListViewItem)
        End Get
    End Property

    Public ReadOnly Property Count() As Int32
        Get
            On Error Resume Next
            Count = mCol.Count
        End Get
    End Property

    Public Property LastKey() As Int64
        Get
            LastKey = mLastKey
        End Get
        Set(ByVal Value As Int64)
            mLastKey = Value
        End Set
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

    Public Function Add(ByVal ListViewItem As ListViewItem) As Int64
        ' ********************************************************************************
        ' Description: Add list view item
        ' Parameters:  ListViewItem - The new lvwitem to add
        ' Returns:     0 - Success
        ' ********************************************************************************

        LastKey = LastKey + 1
        ListViewItem.SubItems(1).Tag = LastKey.ToString
        mCol.Add(ListViewItem, CStr(ListViewItem.SubItems(1).Tag))
    End Function

    Public Function Remove(ByVal indexKey As String) As Int64
        ' ********************************************************************************
        ' Description: Remove list view item
        ' Parameters:  indexKey - Key of the item to remove
        ' Returns:     0 - Success
        ' ********************************************************************************
        mCol.Remove(indexKey)
    End Function

    Public Function Remove(ByVal index As Int32) As Int64
        ' ********************************************************************************
        ' Description: Remove specific lviItem object
        ' Parameters:  index - Index of the item to remove
        ' Returns:     0 - Success
        ' ********************************************************************************
        mCol.Remove(index)
    End Function

    Public Function Clear() As Int64
        mCol.Clear()
        mLastKey = 0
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
