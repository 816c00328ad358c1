''' <summary>
''' Holds one section's settings and sub-collections, runs the add, edit and pick dialogs that fill
''' them, and builds the tree nodes for every scale its scale collection reports as added. The
''' dialogs get this object through their Section property and signal acceptance through OK. Add,
''' Update and SelectFromList read mOk after ShowDialog returns to decide whether to save, relabel
''' or reload through DataStore. Events from mScales are handled here. ScaleAdd hangs the scale's
''' node tree under this section's Node. Ticket events are passed on with this section's Id, first
''' to the current SectionsEventHandler and then to this class's own subscribers.
''' </summary>
Public Class cSection
    Private mId As Long
    ''' <summary>
    ''' Acceptance flag that the dialogs set through OK and that SelectShop overwrites. It starts
    ''' False, so Add does not save unless something sets it to True.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mName As String
    Private mNumber As Long
    Private mIP As String = "192.168.000.001"
    Private mIPPrefix As String = "192.168.000."
    Private mPort As String = "6000"
    Private mShopID As Long
    Private mShopName As String
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive ScaleAdd, NewTicket and
    ''' TicketsReadingFinished. The read-only Scales property means callers share this instance but
    ''' cannot swap it.
    ''' </summary>
    Private WithEvents mScales As New cScales
    ''' <summary>
    ''' Root node of this section in the tree. ScaleAdd attaches scale nodes to it, and Update
    ''' rewrites its Text after an accepted edit.
    ''' </summary>
    Private WithEvents mNode As New TreeNode
    Private mBarcodes As New cBarcodes
    Private mVATs As New cVAT
    Private mHeadingsLegends As New cHeadingLegend
    Private mFreeTexts As New cFreetexts
    Private mOffers As New cOffers
    ''' <summary>
    ''' Private helper used by SelectShop to run the shop picker; the chosen shop's name is copied
    ''' into ShopName.
    ''' </summary>
    Private mShop As New cShop
    Private mDefaultLabelID As Long
    ''' <summary>
    ''' Target of forwarded ticket events; the EventHandler setter can replace it, and forwarding
    ''' uses whichever instance is set when an event arrives.
    ''' </summary>
    Private mEventHandler As New SectionsEventHandler
    ''' <summary>
    ''' Same arguments as the scale collection's event, with this section's Id added in front so
    ''' listeners know which section it came from.
    ''' </summary>
    Public Event NewTicket(ByVal SectionID As Long, ScaleID As Long, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal SectionID As Long, ScaleID As Long, WithError As Boolean, ErrorNumber As Integer)
    Private mNodeExpanded As Boolean = False
    Private mCol As New Collection

    ''' <summary>
    ''' Created new for each Add or Update call and disposed once the dialog closes.
    ''' </summary>
    Private Formular As frmSection

    Private FormularList As frmSectionsList
    Public Property NodeExpanded() As Boolean
        Get
            Return mNodeExpanded
        End Get
        Set(ByVal Value As Boolean)
            mNodeExpanded = Value
        End Set
    End Property
    Public Property EventHandler() As SectionsEventHandler
        Get
            Return mEventHandler
        End Get
        Set(ByVal Value As SectionsEventHandler)
            mEventHandler = Value
        End Set
    End Property
    Public Property DefaultLabelID() As Long
        Get
            Return mDefaultLabelID
        End Get
        Set(ByVal value As Long)
            mDefaultLabelID = value
        End Set
    End Property
    ''' <summary>
    ''' Setting Id also loads the section: the setter passes this object to DataStore.GetSection.
    ''' Every assignment therefore reads from the store, not just stores the number.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
            DataStore.GetSection(Me)
        End Set
    End Property
    Public Property ShopId() As Long
        Get
            Return mShopID
        End Get
        Set(ByVal Value As Long)
            mShopID = Value
        End Set
    End Property
    Public Property ShopName() As String
        Get
            Return mShopName
        End Get
        Set(ByVal Value As String)
            mShopName = Value
        End Set
    End Property
    ''' <summary>
    ''' The channel through which frmSection, frmSectionsList and SelectShop report whether the user
    ''' confirmed.
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
    Public Property Number() As Long
        Get
            Return mNumber
        End Get
        Set(ByVal Value As Long)
            mNumber = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property
    Public Property IP() As String
        Get
            Return mIP
        End Get
        Set(ByVal Value As String)
            mIP = Value
        End Set
    End Property
    Public Property IPPrefix() As String
        Get
            Return mIPPrefix
        End Get
        Set(ByVal Value As String)
            mIPPrefix = Value
        End Set
    End Property
    Public Property Port() As String
        Get
            Return mPort
        End Get
        Set(ByVal Value As String)
            mPort = Value
        End Set
    End Property
    Public ReadOnly Property Scales() As cScales
        Get
            Return mScales
        End Get
    End Property
    Public Property Node() As TreeNode
        Get
            Return mNode
        End Get
        Set(ByVal Value As TreeNode)
            mNode = Value
        End Set
    End Property
    Public Property Barcodes() As cBarcodes
        Get
            Return mBarcodes
        End Get
        Set(ByVal Value As cBarcodes)
            mBarcodes = Value
        End Set
    End Property
    Public Property VATs() As cVAT
        Get
            Return mVATs
        End Get
        Set(ByVal Value As cVAT)
            mVATs = Value
        End Set
    End Property
    Public Property HeadingsLegends() As cHeadingLegend
        Get
            Return mHeadingsLegends
        End Get
        Set(ByVal Value As cHeadingLegend)
            mHeadingsLegends = Value
        End Set
    End Property
    Public Property FreeTexts() As cFreetexts
        Get
            Return mFreeTexts
        End Get
        Set(ByVal Value As cFreetexts)
            mFreeTexts = Value
        End Set
    End Property
    Public Property Offers() As cOffers
        Get
            Return mOffers
        End Get
        Set(ByVal Value As cOffers)
            mOffers = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens frmSection in "ADD" mode bound to this object and calls DataStore.AddSection only if
    ''' the dialog left OK True. It returns 0 whether or not anything was saved, and -1 after
    ''' logging an exception.
    ''' </summary>
    Public Function Add() As Long
        Try
            Formular = New frmSection("ADD")
            Formular.Section = Me
            Formular.ShowDialog()
            ' Disposing before reading mOk is fine because the dialog's result is held on this
            ' object, not in the form.
            Formular.Dispose()
            If mOk Then
                DataStore.AddSection(Me)
            Else

            End If
            Add = 0
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "Add", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function
    Public Function Delete() As Long
        Try
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "Delete", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            Delete = 0
        End Try
    End Function
    ''' <summary>
    ''' Opens frmSection in "UPDATE" mode. After acceptance it only copies mName to the node's Text
    ''' so the tree shows the new name. This method makes no DataStore call itself. It returns 0, or
    ''' -1 after logging an exception.
    ''' </summary>
    Public Function Update() As Long
        Try
            Formular = New frmSection("UPDATE")
            Formular.Section = Me
            Formular.ShowDialog()
            Formular.Dispose()
            If mOk Then
                mNode.Text = mName
            End If
            Formular = Nothing
            Update = 0
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Shows the section list, then reloads this object from DataStore through GetSection if the
    ''' list dialog set OK.
    ''' </summary>
    Public Function SelectFromList() As Long
        Try
            FormularList = New frmSectionsList
            FormularList.Section = Me

            ' Fills the list view before ShowDialog so the dialog opens with rows present. The
            ' rows are limited to the shop currently selected in
            ' PublicVariables.EpCom.SelectedShop.
            DataStore.ListSections(FormularList.lvSections, PublicVariables.EpCom.SelectedShop.Id)

            FormularList.ShowDialog()
            FormularList.Dispose()
            If mOk Then
                DataStore.GetSection(Me)
            Else

            End If
            FormularList = Nothing
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Runs the shop picker and copies the chosen shop's name on acceptance. mOk then mirrors the
    ''' shop's OK, so afterwards OK reflects the shop choice, not any section dialog. ShopId is left
    ''' unchanged.
    ''' </summary>
    Public Function SelectShop() As Long
        Try
            mShop.SelectFromList()
            If mShop.OK Then
                ShopName = mShop.Name
            End If
            mOk = mShop.OK
            SelectShop = 0
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "SelectSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Builds the scale's node, its data children by scale type and the menus, then attaches it
    ''' under this section's Node. Child order depends on the order of the Select blocks below.
    ''' </summary>
    Private Sub mScales_ScaleAdd(ByVal Scale As cScale) Handles mScales.ScaleAdd
        ' Node names act as keys that encode the ids. For example, scale 7 in section 3 of shop 2
        ' gives "SCA<7>SEC<3>SHO<2>". The scale node takes the shop id from the scale, while its
        ' children use this section's mShopID.
        Scale.Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & Scale.ShopID.ToString & ">"
        ' The "00" format pads but does not cut. Number 5 with name " Deli " gives "[05] Deli",
        ' and number 123 gives "[123] …".
        Scale.Node.Text = "[" & Scale.Number.ToString("00") & "] " & Trim(Scale.Name)
        ' Tag holds a breadcrumb path, shop > section > scale. Each child below extends it with "
        ' > " and its own text.
        Scale.Node.Tag = Scale.ShopName & " > " & Name & " > " & Scale.Name
        Dim Node As TreeNode
        ' Only EuroScale and Pelravio set a state image. Dallaza Argeo and CT12 keep the node's
        ' default index.
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale
                Scale.Node.StateImageIndex = 2
            Case cScale.ScaleType.Pelravio
                Scale.Node.StateImageIndex = 5
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        ' Common scales get the common menu, other scales get the per-scale menu. The same split
        ' is used for the item nodes below.
        If Scale.IsCommonScale Then
            Scale.Node.ContextMenuStrip = frmMain.cmsCommon
        Else
            Scale.Node.ContextMenuStrip = frmMain.cmsScale
        End If
        ' Every scale type gets the PLU node first. A common scale's PLU node gets no menu.
        Node = New TreeNode
        Node = New TreeNode
        Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<PLU>"
        ' Display text comes from the UI text table by numeric key, so it follows the current UI
        ' language.
        Node.Text = PublicVariables.EpCom.MUI.UiText(1273)
        If Scale.IsCommonScale Then
        Else
            Node.ContextMenuStrip = frmMain.cmsScalePLU
        End If
        Node.Tag = Scale.Node.Tag & " > " & Node.Text
        Scale.Node.Nodes.Add(Node)
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale

            Case cScale.ScaleType.Pelravio

            Case cScale.ScaleType.Pelravio

            Case cScale.ScaleType.CT12

        End Select
        ' Children are added in the order of these blocks, which fixes their order in the tree.
        ' EuroScale gets PLU, VAT, BAR, HEL, FTX, OFF, CLI, TRA, LAB. Pelravio gets PLU, KEY, TAR,
        ' VAT, BAR, HEL, PKD, LAB. Dallaza Argeo gets PLU, TAR, CLI, LAB. CT12 gets only PLU and LAB.
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale

            ' The KEY node exists for Pelravio only and has no menu. It follows PLU directly.
            Case cScale.ScaleType.Pelravio
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<KEY>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1277)
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale
            ' TAR is added for Pelravio and Dallaza Argeo, with the common or per-scale items
            ' menu.
            Case cScale.ScaleType.Pelravio, cScale.ScaleType.DallazaArgeo
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<TAR>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1196)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            ' VAT, then BAR and HEL in the next two blocks, are added for EuroScale and Pelravio,
            ' each with the items menu chosen by IsCommonScale.
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.Pelravio
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<VAT>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1275)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.Pelravio
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<BAR>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1274)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.Pelravio
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<HEL>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1278)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            ' FTX exists for EuroScale only.
            Case cScale.ScaleType.EuroScale
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<FTX>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1543)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        ' In this one block EuroScale gets OFF with an items menu, and Pelravio gets PKD with no
        ' menu.
        Select Case Scale.Type
            Case cScale.ScaleType.EuroScale
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<OFF>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1276)
                If Scale.IsCommonScale Then
                    Node.ContextMenuStrip = frmMain.cmsCommonItems
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleItems
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<PKD>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1330)
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            ' CLI is added for EuroScale and Dallaza Argeo. Only non-common scales get the
            ' customers menu.
            Case cScale.ScaleType.EuroScale, cScale.ScaleType.DallazaArgeo
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<CLI>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1431)
                If Scale.IsCommonScale Then
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleCustomers
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        Select Case Scale.Type
            ' TRA exists for EuroScale only and reuses the customers menu for non-common scales.
            Case cScale.ScaleType.EuroScale
                Node = New TreeNode
                Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<TRA>"
                Node.Text = PublicVariables.EpCom.MUI.UiText(1555)
                If Scale.IsCommonScale Then
                Else
                    Node.ContextMenuStrip = frmMain.cmsScaleCustomers
                End If
                Node.Tag = Scale.Node.Tag & " > " & Node.Text
                Scale.Node.Nodes.Add(Node)
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.Pelravio
            Case cScale.ScaleType.CT12
        End Select
        ' Every scale type ends with the LAB node, so labels are always the last child.
        Node = New TreeNode
        Node.Name = "SCA<" & Scale.Id.ToString & ">SEC<" & Id.ToString & ">SHO<" & mShopID.ToString & ">DTA<LAB>"
        Node.Text = PublicVariables.EpCom.MUI.UiText(1279)
        Node.Tag = Scale.Node.Tag & " > " & Node.Text
        ' Only Pelravio scales get a menu on the labels node.
        If Scale.Type = cScale.ScaleType.Pelravio Then
            Node.ContextMenuStrip = frmMain.cmsScaleLabels
        End If
        Scale.Node.Nodes.Add(Node)
        ' A common scale's node goes first under the section, before the section's scales.
        If Scale.IsCommonScale Then
            Me.Node.Nodes.Insert(0, Scale.Node)
        Else
            Me.Node.Nodes.Add(Scale.Node)
        End If
    End Sub
    ''' <summary>
    ''' Notifies the shared handler before this section's own subscribers. Both receive mId, so an
    ''' event from a scale is tagged with the section that owns it.
    ''' </summary>
    Private Sub mScales_NewTicket(ByVal ScaleID As Long, ByVal Tickets As Tickets) Handles mScales.NewTicket
        mEventHandler.RaiseTicketEvent(mId, ScaleID, Tickets)
        RaiseEvent NewTicket(mId, ScaleID, Tickets)
    End Sub
    ''' <summary>
    ''' Same forwarding order as NewTicket, passing the error flag and number through unchanged.
    ''' </summary>
    Private Sub mScales_TicketsReadingFinished(ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) Handles mScales.TicketsReadingFinished
        mEventHandler.RaiseTicketsReadingFinishedEvent(mId, ScaleID, WithError, ErrorNumber)
        RaiseEvent TicketsReadingFinished(mId, ScaleID, WithError, ErrorNumber)
    End Sub

End Class
