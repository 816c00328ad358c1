''' <summary>
''' Holds one product family record (id, shop, name, number, scale and its tree node) and runs the
''' modal dialogs that create, edit or pick a family, passing storage work to
''' PublicVariables.DataStore. Add, Update and SelectFromList each build a dialog, hand it this
''' object through its Family property and show it modally. After the dialog closes, they act only
''' when the OK flag on this object is true. Assigning Id also reloads the object through
''' DataStore.GetFamily. Any exception in these methods is written to the error log through
''' PublicVariables.iLog.
''' </summary>
Public Class cFamily
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    '-------------------------------------------------------------------------
    Private mShopID As Long
    Private mShopName As String
    Private mName As String
    Private mNumber As String
    Private mScale As New cScale

    ''' <summary>
    ''' Tree node that shows this family; Update rewrites its Text with the current name after a
    ''' confirmed edit.
    ''' </summary>
    Private WithEvents mNode As New TreeNode
    Private mNodeExpanded As Boolean = False
    Private Formular As frmFamily
    Private FormularList As frmFamiliesList

    Public Property NodeExpanded() As Boolean
        Get
            Return mNodeExpanded
        End Get
        Set(ByVal value As Boolean)
            mNodeExpanded = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
            ' The setter does more than store the value: it passes the whole object to
            ' DataStore.GetFamily right away, so setting Id starts a load from the store.
            PublicVariables.DataStore.GetFamily(Me)
        End Set
    End Property

    Public Property ShopID() As Long
        Get
            Return mShopID
        End Get
        Set(ByVal value As Long)
            mShopID = value
        End Set
    End Property
    Public Property ShopName() As String
        Get
            Return mShopName
        End Get
        Set(ByVal value As String)
            mShopName = value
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

    Public Property Number() As String
        Get
            Return mNumber
        End Get
        Set(ByVal value As String)
            mNumber = value
        End Set
    End Property
    Public Property Scale() As cScale
        Get
            Return mScale
        End Get
        Set(ByVal value As cScale)
            mScale = value
        End Set
    End Property
 
    Public Property Node() As TreeNode
        Get
            Return mNode
        End Get
        Set(ByVal value As TreeNode)
            mNode = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when no exception occurs and -1 after logging one. When WithFormular is False no
    ''' dialog opens, so whether anything is saved depends only on the OK value already set on the
    ''' object.
    ''' </summary>
    Public Function Add(Optional ByVal WithFormular As Boolean = True) As Long
        Try
            If WithFormular = True Then
                Formular = New frmFamily("ADD")
                Formular.Family = Me
                Formular.ShowDialog()
                ' Forms shown with ShowDialog are not disposed when they close, so the dialog is
                ' released here once it returns.
                Formular.Dispose()
            End If
            '--------- save -------------
            If mOk = True Then
                PublicVariables.DataStore.AddFamily(Me)
            Else
            End If
            Add = 0
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cFamily.vb", "Add", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function Delete() As Long
        Try
            '---------------------------------------
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cFamily.vb", "Delete", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Delete = 0
        End Try
    End Function

    Public Function Update() As Long
        Try
            Formular = New frmFamily("UPDATE")
            Formular.Family = Me
            Formular.ShowDialog()
            'open dialog
            If mOk = True Then
                ' Only the tree label is refreshed here; this method makes no DataStore call.
                Node.Text = mName
            Else
            End If
            Formular.Dispose()
            ' Clearing the field keeps no reference to a disposed form between calls.
            Formular = Nothing
            Update = 0
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cFamily.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function
    '-------------------------------------------------------------
    Public Function SelectFromList() As Long
        Try
            FormularList = New frmFamiliesList
            FormularList.Family = Me
            ' The list view is filled before the dialog opens, with the families of the scale
            ' currently selected in EpCom.
            PublicVariables.DataStore.ListFamilies(FormularList.lvFamilies, PublicVariables.EpCom.SelectedScale.Id)
            FormularList.ShowDialog()
            'open dialog
            If mOk = True Then
                ' After a confirmed pick, the object is reloaded from DataStore so its fields
                ' match the stored record.
                PublicVariables.DataStore.GetFamily(Me)
            Else
            End If
            FormularList.Dispose()
            FormularList = Nothing
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally

        End Try
    End Function
End Class
