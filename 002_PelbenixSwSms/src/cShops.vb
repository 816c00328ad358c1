''' <summary>
''' Holds the shops as cShop objects in a keyed collection, hangs them under one tree node, and
''' passes their ticket events on. Add gives every shop the same ShopsEventHandler, so ticket events
''' from any shop arrive in the two handlers at the end and are raised again as this class's
''' NewTicket and TicketsReadingFinished. Start labels the root node, then hands this object to
''' DataStore.GetShopStructure to load the shop structure, and expands the node only after that call
''' returns.
''' </summary>
Public Class cShops

	Public Event ShopAdd(Shop As cShop)
	Public Event NewTicket(ShopID As Long, SectionID As Long, ScaleID As Long, Tickets As Tickets)
	Public Event TicketsReadingFinished(ShopID As Long, SectionID As Long, ScaleID As Long, WithError As Boolean, ErrorNumber As Integer)
	

	Private mId As Long
	Private mOk As Boolean = False
	Private mVersion As String = "1.0.0.0"
	Private WithEvents mNode As New TreeNode
	Private mNodeExpanded As Boolean = False

	''' <summary>
	''' Keys are shop Ids turned into strings, so a shop with Id 7 is stored and found under "7".
	''' </summary>
	Private mCol As New Collection

	Private WithEvents mShopsEventHandler As New ShopsEventHandler


#Region "Properties"

	Public Property NodeExpanded() As Boolean
		Get
			Return mNodeExpanded
		End Get
		Set(ByVal Value As Boolean)
			mNodeExpanded = Value
		End Set
	End Property
	Public Property Id() As Long
		Get
			Return mId
		End Get
		Set(ByVal Value As Long)
			mId = Value
		End Set
	End Property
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
	Default Public ReadOnly Property Item(ByVal indexKey As String) As cShop
		Get
			' A key that is not in the collection leaves Item as Nothing instead of raising an
			' error, so callers must check for Nothing.
			On Error Resume Next
			Item = mCol(indexKey)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			On Error Resume Next
			Count = mCol.Count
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

#End Region

	Public Function Add(ByVal Shop As cShop) As Long
		' All shops get this one handler instance, which is what lets the handlers below receive
		' events from every shop.
		Shop.EventHandler = mShopsEventHandler
		' Collection throws on a key it already holds, so adding a second shop with the same Id
		' fails here and ShopAdd is not raised.
		mCol.Add(Shop, Shop.Id.ToString)
		RaiseEvent ShopAdd(Shop)
	End Function

	Public Function Remove(ByVal indexKey As String) As Long
		mCol.Remove(indexKey)
	End Function

	Public Function Clear() As Long
		mCol.Clear()
	End Function


	Public Function GetEnumerator() As System.Collections.IEnumerator
		Return mCol.GetEnumerator
	End Function

	Public Function Start() As Long
		mNode.Text = "AGENDA"
		mNode.Name = "SHP"
		mNode.ContextMenuStrip = frmMain.cmsShops


		' The node's text, name and menu are set before this call, so they are already in place
		' while the structure is loaded.
		DataStore.GetShopStructure(Me)
		mNode.Expand()
	End Function

	Private Sub mShopsEventHandler_NewTicket(ShopID As Long, SectionID As Long, ScaleID As Long, Tickets As Tickets) Handles mShopsEventHandler.NewTicket
		RaiseEvent NewTicket(ShopID, SectionID, ScaleID, Tickets)
	End Sub

	Private Sub mShopsEventHandler_TicketsReadingFinished(ShopID As Long, SectionID As Long, ScaleID As Long, WithError As Boolean, ErrorNumber As Integer) Handles mShopsEventHandler.TicketsReadingFinished
		RaiseEvent TicketsReadingFinished(ShopID, SectionID, ScaleID, WithError, ErrorNumber)
	End Sub


End Class
