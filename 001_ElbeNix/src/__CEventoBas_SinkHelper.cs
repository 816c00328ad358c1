namespace ElbeNix
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	///An implementation of the members of the source interface 'CEventoBas'. The 
	///wrapper class contains an instance of this class to handle the event.
	///Using this helper class allows the wrapper class to not implement
	///the source interface inherited from COM.
	/// </summary>
	// Set this attribute so that this class isn't returned from calls that are returns as "Object"
	[ClassInterface(ClassInterfaceType.None)]
	// Making in the assembly invisible from COM shields this class
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CEventoBas_SinkHelper : __CEventoBas
	{
	
		///<summary>
		///Store the cookie returned from IConnectionPoint::Advise(...).
		///</summary>
		public int m_dwCookie;

		///<summary>
		///Sink helper constructor.
		///</summary>
		internal __CEventoBas_SinkHelper()
		{
			// The cookie stays 0 until the provider stores the value returned by Advise. Unadvise
			// later uses that stored value.
			this.m_dwCookie = 0;
			m_BasOrderReceivedDelegate = null;
			m_BasOrderInventoryReceivedDelegate = null;
			m_BasInventoryReceivedDelegate = null;
			m_BasTicketReceivedDelegate = null;
			m_BasItemReceivedDelegate = null;
			m_BasComErrorDelegate = null;
			m_BasComOKDelegate = null;
		}
	
		/// <summary>
		/// The provider fills exactly one of these delegates per sink. All other events reaching
		/// this sink are ignored.
		/// </summary>
		public __CEventoBas_BasOrderReceivedEventHandler m_BasOrderReceivedDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasOrderReceived'.
		///</summary>
		///<param name = 
		///'CountLines'>value of 'ElbeNix.CEventoBas.BasOrderReceived.CountLines'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasOrderReceived.OutLotNo'
		///</param> 
		///<param name = 
		///'LotNo'>value of 'ElbeNix.CEventoBas.BasOrderReceived.LotNo'</param>
		public void BasOrderReceived  (int CountLines, int OutLotNo, string LotNo) 
		{
			// A null delegate means this sink was created for a different event, so the call is
			// dropped silently.
			if (this.m_BasOrderReceivedDelegate != null) 
			{
				// The handler runs on the thread the component raises the event on. Exceptions
				// propagate back toward the component.
				this.m_BasOrderReceivedDelegate(CountLines, OutLotNo, LotNo);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasOrderInventoryReceivedEventHandler m_BasOrderInventoryReceivedDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasOrderInventoryReceived'.
		///</summary>
		///<param name = 
		///'OrdersCount'>value of 'ElbeNix.CEventoBas.BasOrderInventoryReceived.OrdersCount'
		///</param> 
		///<param name = 
		///'Records'>value of 'ElbeNix.CEventoBas.BasOrderInventoryReceived.Records'
		///</param> 
		///<param name = 
		///'ToolCount'>value of 'ElbeNix.CEventoBas.BasOrderInventoryReceived.ToolCount'
		///</param>
		public void BasOrderInventoryReceived  (int OrdersCount, int Records, int ToolCount) 
		{
			if (this.m_BasOrderInventoryReceivedDelegate != null) 
			{
				// The counts are passed through unchanged, so zero or negative values reach the
				// handler as sent.
				this.m_BasOrderInventoryReceivedDelegate(OrdersCount, Records, ToolCount);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasInventoryReceivedEventHandler m_BasInventoryReceivedDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasInventoryReceived'.
		///</summary>
		///<param name = 
		///'CountLines'>value of 'ElbeNix.CEventoBas.BasInventoryReceived.CountLines'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasInventoryReceived.OutLotNo'
		///</param> 
		///<param name = 
		///'LotNo'>value of 'ElbeNix.CEventoBas.BasInventoryReceived.LotNo'</param>
		public void BasInventoryReceived  (int CountLines, int OutLotNo, string LotNo) 
		{
			if (this.m_BasInventoryReceivedDelegate != null) 
			{
				// LotNo is forwarded as received and may be null.
				this.m_BasInventoryReceivedDelegate(CountLines, OutLotNo, LotNo);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasTicketReceivedEventHandler m_BasTicketReceivedDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasTicketReceived'.
		///</summary>
		///<param name = 
		///'Ticket_ID'>value of 'ElbeNix.CEventoBas.BasTicketReceived.Ticket_ID'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasTicketReceived.OutLotNo'
		///</param> 
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasTicketReceived.master_ID'
		///</param> 
		///<param name = 
		///'TicketInfo'>value of 'ElbeNix.CEventoBas.BasTicketReceived.TicketInfo'
		///</param>
		public void BasTicketReceived  (int Ticket_ID, int OutLotNo, int master_ID, ref int TicketInfo) 
		{
			if (this.m_BasTicketReceivedDelegate != null) 
			{
				// TicketInfo is passed by reference, so a value the handler writes goes back to
				// the component. With no handler, the component's value is returned unchanged.
				this.m_BasTicketReceivedDelegate(Ticket_ID, OutLotNo, master_ID, ref TicketInfo);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasItemReceivedEventHandler m_BasItemReceivedDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasItemReceived'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasItemReceived.master_ID'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasItemReceived.OutLotNo'
		///</param>
		public void BasItemReceived  (int master_ID, int OutLotNo) 
		{
			if (this.m_BasItemReceivedDelegate != null) 
			{
				// master_ID comes first here, while the ticket event puts it third.
				this.m_BasItemReceivedDelegate(master_ID, OutLotNo);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasComErrorEventHandler m_BasComErrorDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasComError'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasComError.master_ID'</param>
		public void BasComError  (int master_ID) 
		{
			if (this.m_BasComErrorDelegate != null) 
			{
				// Only the master_ID accompanies the error.
				this.m_BasComErrorDelegate(master_ID);
			}
			else 
			{
			}
		}
	
		public __CEventoBas_BasComOKEventHandler m_BasComOKDelegate;
	
		///<summary>
		///Implements  'CEventoBas.BasComOK'.
		///</summary>
		public void BasComOK () 
		{
			if (this.m_BasComOKDelegate != null) 
			{
				// There are no arguments, so the handler cannot tell which master reported OK.
				this.m_BasComOKDelegate();
			}
			else 
			{
			}
		}
	}
}
