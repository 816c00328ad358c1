''' <summary>
''' Keeps a keyed collection of FormularItem objects and relays the events of one shared handler to
''' its own listeners. Add gives each item an Id that doubles as its string key and attaches the
''' shared handler, so every added item reports through mEventHandler. When an item is selected, all
''' items are disabled and cleared of highlight and then only the chosen one is re-enabled and
''' highlighted. Release re-enables them all. Items can be walked with For Each through
''' GetEnumerator.
''' </summary>
Public Class cFormularItems

    Dim mId As Long
    Dim mOk As Boolean = False
    Dim mVersion As String = "1.0.0.0"
    Dim mCol As New Collection
    ''' <summary>
    ''' A single handler instance is handed to every added item, and WithEvents lets the Handles
    ''' subs below receive what any item raises through it.
    ''' </summary>
    WithEvents mEventHandler As New FormularItemsEventHandler

    Public Event ItemSelected(ByVal Item As FormularItem)
    Public Event ItemReleased(ByVal Item As FormularItem)
    Public Event ItemMoving(ByVal Item As FormularItem)
    Public Event ItemMouseUp(ByVal Item As FormularItem)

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

    Default Public ReadOnly Property Item(ByVal indexKey As Integer) As FormularItem
        Get
            On Error Resume Next
            ' The Integer argument selects by 1-based position, not by key. On Error Resume Next
            ' means an error from a bad position is skipped and the getter returns Nothing.
            Return mCol.Item(indexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            On Error Resume Next
            Return mCol.Count
        End Get
    End Property

    Public Function Add(ByVal FormularItem As FormularItem) As Long

        ' The Id is Count + 1, or the next one free after a Remove, and also serves as the string
        ' key.
        FormularItem.Id() = mCol.Count + 1
        ' For example, with Ids 1, 2 and 3 and key "2" removed, Count is 2, so the first try is 3.
        ' That key is taken, so the item gets 4.
        Do While mCol.Contains(CStr(FormularItem.Id))
            FormularItem.Id += 1
        Loop
        ' Without this the item's events would not reach the Handles subs of this class.
        FormularItem.EventHandler() = mEventHandler
        mCol.Add(FormularItem, CStr(FormularItem.Id))
    End Function

    Public Function Remove(ByVal indexKey As String) As Long

        ' The String argument removes by key, which is the Id as text, not by position.
        mCol.Remove(indexKey)
    End Function

    Public Function Clear() As Long

        mCol.Clear()
    End Function

    Public Function Initialize() As Long
        Try


        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cPrintForm.vb", "Initialize", My.Computer.Name, PublicVariables.AppUser.Name, Err.Erl, "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Initialize = 0
        End Try


    End Function

    Public Function SaveItems(ByVal FormularID As Long) As Long
        Try
            For Each FormularItem As FormularItem In Me

            Next
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cPrintForm.vb", "SaveItems", My.Computer.Name, PublicVariables.AppUser.Name, Err.Erl, "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            SaveItems = 0
        End Try


    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' Allows For Each over this object, as SaveItems does, to walk the items in the order they
        ' were added.
        GetEnumerator = mCol.GetEnumerator
    End Function

    Public Function ReleaseItems() As Long

        Try


        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cPrintForm.vb", "ReleaseItems", My.Computer.Name, PublicVariables.AppUser.Name, Err.Erl, "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ReleaseItems = 0
        End Try

    End Function

    Private Sub mEventHandler_ItemMouseUp(ByVal Item As FormularItem) Handles mEventHandler.ItemMouseUp
        RaiseEvent ItemMouseUp(Item)
    End Sub

    Private Sub mEventHandler_ItemMoving(ByVal Item As FormularItem) Handles mEventHandler.ItemMoving
        RaiseEvent ItemMoving(Item)
    End Sub

    Private Sub mEventHandler_ItemReleased(ByVal Item As FormularItem) Handles mEventHandler.ItemReleased
        ' Undoes the lock set on selection so every item can be used again.
        For Each it As FormularItem In mCol
            it.Enabled = True
        Next
        Item.Selected = False
        Item.BackColor = Color.Transparent
        RaiseEvent ItemReleased(Item)
    End Sub

    Private Sub mEventHandler_ItemSelected(ByVal Item As FormularItem) Handles mEventHandler.ItemSelected
        ' Every item, including the chosen one, is disabled and un-highlighted first. The steps
        ' after the loop then leave exactly one item enabled and highlighted.
        For Each it As FormularItem In mCol
            it.Enabled = False
            it.BackColor = Color.Transparent
        Next
        Item.Selected = True
        Item.Enabled = True
        Item.BackColor = Color.LightYellow
        Item.BringToFront()
        RaiseEvent ItemSelected(Item)
    End Sub
End Class
