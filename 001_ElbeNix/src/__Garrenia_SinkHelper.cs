namespace ElbeNix
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	///An implementation of the members of the source interface 'Garrenia'. The 
	///wrapper class contains an instance of this class to handle the event.
	///Using this helper class allows the wrapper class to not implement
	///the source interface inherited from COM.
	/// </summary>
	// Set this attribute so that this class isn't returned from calls that are returns as "Object"
	[ClassInterface(ClassInterfaceType.None)]
	// Making in the assembly invisible from COM shields this class
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __Garrenia_SinkHelper : __Garrenia
	{
	
		///<summary>
		///Store the cookie returned from IConnectionPoint::Advise(...).
		///</summary>
		public int m_dwCookie;
	
		///<summary>
		///Sink helper constructor.
		///</summary>
		internal __Garrenia_SinkHelper()
		{
			// The cookie stays 0 until the owning provider stores the value returned by Advise.
			// Unadvise later relies on that stored value.
			this.m_dwCookie = 0;
			m_OrderReceivedDelegate = null;
			m_OrderInventoryReceivedDelegate = null;
			m_InventoryReceivedDelegate = null;
			m_TicketReceivedDelegate = null;
			m_ItemReceivedDelegate = null;
			m_ComErrorDelegate = null;
			m_ComOKDelegate = null;
		}
	
		/// <summary>
		/// Each sink carries at most one non-null delegate. Notifications for every other event
		/// reach this sink and are dropped.
		/// </summary>
		public __Garrenia_OrderReceivedEventHandler m_OrderReceivedDelegate;
	
		///<summary>
		///Implements  'Garrenia.OrderReceived'.
		///</summary>
		///<param name = 
		///'CountLines'>value of 'ElbeNix.Garrenia.OrderReceived.CountLines'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.Garrenia.OrderReceived.OutLotNo'
		///</param> 
		///<param name = 'LotNo'>Value of 'ElbeNix.Garrenia.OrderReceived.LotNo'
		///</param>
		public void OrderReceived  (int CountLines, int OutLotNo, string LotNo) 
		{
			// A null delegate means no handler was attached for this event on this sink. The
			// notification is then discarded without error.
			if (this.m_OrderReceivedDelegate != null) 
			{
				// The handler runs on whatever thread the component raises the event on. An
				// exception thrown here travels back toward the component.
				this.m_OrderReceivedDelegate(CountLines, OutLotNo, LotNo);
			}
			else 
			{
			}
		}
	
		public __Garrenia_OrderInventoryReceivedEventHandler m_OrderInventoryReceivedDelegate;
	
		///<summary>
		///Implements  'Garrenia.OrderInventoryReceived'.
		///</summary>
		///<param name = 
		///'OrdersCount'>value of 'ElbeNix.Garrenia.OrderInventoryReceived.OrdersCount'
		///</param> 
		///<param name = 
		///'Records'>value of 'ElbeNix.Garrenia.OrderInventoryReceived.Records'
		///</param> 
		///<param name = 
		///'ToolCount'>value of 'ElbeNix.Garrenia.OrderInventoryReceived.ToolCount'
		///</param>
		public void OrderInventoryReceived  (int OrdersCount, int Records, int ToolCount) 
		{
			if (this.m_OrderInventoryReceivedDelegate != null) 
			{
				// All three counts are passed through unchanged, so zero or negative values reach
				// the handler as received.
				this.m_OrderInventoryReceivedDelegate(OrdersCount, Records, ToolCount);
			}
			else 
			{
			}
		}
	
		public __Garrenia_InventoryReceivedEventHandler m_InventoryReceivedDelegate;
	
		///<summary>
		///Implements  'Garrenia.InventoryReceived'.
		///</summary>
		///<param name = 
		///'CountLines'>value of 'ElbeNix.Garrenia.InventoryReceived.CountLines'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.Garrenia.InventoryReceived.OutLotNo'
		///</param> 
		///<param name = 
		///'LotNo'>value of 'ElbeNix.Garrenia.InventoryReceived.LotNo'
		///</param>
		public void InventoryReceived  (int CountLines, int OutLotNo, string LotNo) 
		{
			if (this.m_InventoryReceivedDelegate != null) 
			{
				// LotNo is passed as received and may be null if the component sends no string.
				this.m_InventoryReceivedDelegate(CountLines, OutLotNo, LotNo);
			}
			else 
			{
			}
		}
	
		public __Garrenia_TicketReceivedEventHandler m_TicketReceivedDelegate;
	
		///<summary>
		///Implements  'Garrenia.TicketReceived'.
		///</summary>
		///<param name = 
		///'Ticket_ID'>value of 'ElbeNix.Garrenia.TicketReceived.Ticket_ID'</param> 
		///<param name 
		///= 'OutLotNo'>Value of 'ElbeNix.Garrenia.TicketReceived.OutLotNo'</param> 
		///<param name 
		///= 'master_ID'>value of 'ElbeNix.Garrenia.TicketReceived.master_ID'
		///</param>
		public void TicketReceived  (int Ticket_ID, int OutLotNo, int master_ID) 
		{
			if (this.m_TicketReceivedDelegate != null) 
			{
				// The argument order is ticket, out-lot, master. It differs from ItemReceived,
				// which puts master first.
				this.m_TicketReceivedDelegate(Ticket_ID, OutLotNo, master_ID);
			}
			else 
			{
			}
		}
	
		public __Garrenia_ItemReceivedEventHandler m_ItemReceivedDelegate;
	
		///<summary>
		///Implements  'Garrenia.ItemReceived'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.Garrenia.ItemReceived.master_ID'
		///</param> 
		///<param name = 'OutLotNo'>Value of 'ElbeNix.Garrenia.ItemReceived.OutLotNo'
		///</param>
		public void ItemReceived  (int master_ID, int OutLotNo) 
		{
			if (this.m_ItemReceivedDelegate != null) 
			{
				// master_ID comes first here, unlike TicketReceived.
				this.m_ItemReceivedDelegate(master_ID, OutLotNo);
			}
			else 
			{
			}
		}
	
		public __Garrenia_ComErrorEventHandler m_ComErrorDelegate;
	
		///<summary>
		///Implements  'Garrenia.ComError'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.Garrenia.ComError.master_ID'</param>
		public void ComError  (int master_ID) 
		{
			if (this.m_ComErrorDelegate != null) 
			{
				// Only the master_ID travels with the error. Nothing else about the failure
				// reaches the handler.
				this.m_ComErrorDelegate(master_ID);
			}
			else 
			{
			}
		}
	
		public __Garrenia_ComOKEventHandler m_ComOKDelegate;
	
		///<summary>
		///Implements  'Garrenia.ComOK'.
		///</summary>
		public void ComOK () 
		{
			if (this.m_ComOKDelegate != null) 
			{
				// There are no arguments, so the handler cannot tell which master recovered.
				this.m_ComOKDelegate();
			}
			else 
			{
			}
		}
	}
}
