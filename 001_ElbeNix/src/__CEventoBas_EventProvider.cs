namespace ElbeNix
{
	using System;
	using System.Collections;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;


	///<summary>
	///Implements strongly type connection point container for events on 'CEventoBas'.
	///</summary>
	internal sealed partial class __CEventoBas_EventProvider : IDisposable, __CEventoBas_Event
	{
		///<summary>
		///Table of event sinks. Maps arbitrary .NET object to an event cookie, which is an integer.
		///</summary>
		IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// The list holds one sink per subscribed handler, in subscription order. It is null both
		/// before the first add and after the last remove.
		/// </summary>
		ArrayList m_aEventSinkHelpers;
		IConnectionPoint m_ConnectionPoint;

		void Init()
		{
			// Init runs lazily on the first add, and again after the last remove has released the
			// connection point.
			IConnectionPoint tempConnectionPoint = null;
			Guid CLSID_EventSource = new Guid("64FAD2B3-C62F-4F80-B456-801E4D22B536");
			// The connection point is looked up once and shared by every sink advised until it is
			// released.
			m_ConnectionPointContainer.FindConnectionPoint(ref CLSID_EventSource, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			// The list is recreated together with the connection point, so both are null or both
			// are set.
			m_aEventSinkHelpers = new ArrayList();
		}
	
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
		public void add_BasOrderReceived(__CEventoBas_BasOrderReceivedEventHandler handler) 
		{
			// The lock serializes add and remove, so the list, the connection point and the Init
			// check stay consistent across threads.
			lock(this)
			{
				// A null connection point means nothing is subscribed. Init must run before Advise
				// can be called.
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				// Every handler gets its own sink and its own Advise. Three handlers mean three
				// connections and three cookies.
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				// If Advise throws, the sink never enters the list and the handler stays
				// unsubscribed.
				m_ConnectionPoint.Advise(dSink, out cookie);
				// The cookie must be kept on the sink, because Unadvise needs exactly this value
				// to drop the connection.
				dSink.m_dwCookie = cookie;
				// The handler is attached after Advise, so an event arriving between the two calls
				// finds a null delegate and is skipped.
				dSink.m_BasOrderReceivedDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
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
		public void remove_BasOrderReceived(__CEventoBas_BasOrderReceivedEventHandler handler) 
		{
			lock(this)
			{
				// Removing when nothing was ever added, or after everything was removed, does
				// nothing.
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				// n is captured before RemoveAt. This is sound only because the loop breaks right
				// after the removal.
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// Matching uses delegate equality. If the same handler was added twice, each
					// remove drops only the first matching sink.
					if ((dSink.m_BasOrderReceivedDelegate != null) && (dSink.m_BasOrderReceivedDelegate.Equals(handler) == true) ) 
					{
						// The sink leaves the list before Unadvise is called.
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						// n == 1 means this sink was the only entry. With the list now empty, the
						// shared connection point is released and both fields return to null, so
						// the next add runs Init again. For example, with two sinks subscribed,
						// removing one leaves the connection open.
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// The break is required because the list has shrunk and n is stale.
						break;
					}
				}
			}
		}
	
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
		public void add_BasOrderInventoryReceived(__CEventoBas_BasOrderInventoryReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasOrderInventoryReceivedDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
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
		public void remove_BasOrderInventoryReceived(__CEventoBas_BasOrderInventoryReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasOrderInventoryReceivedDelegate != null) && (dSink.m_BasOrderInventoryReceivedDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	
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
		public void add_BasInventoryReceived(__CEventoBas_BasInventoryReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasInventoryReceivedDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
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
		public void remove_BasInventoryReceived(__CEventoBas_BasInventoryReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasInventoryReceivedDelegate != null) && (dSink.m_BasInventoryReceivedDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	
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
		public void add_BasTicketReceived(__CEventoBas_BasTicketReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				// The ticket handler is advised like the others. Its ref argument is handled in
				// the sink.
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasTicketReceivedDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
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
		public void remove_BasTicketReceived(__CEventoBas_BasTicketReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasTicketReceivedDelegate != null) && (dSink.m_BasTicketReceivedDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	
		///<summary>
		///Implements  'CEventoBas.BasItemReceived'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasItemReceived.master_ID'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasItemReceived.OutLotNo'
		///</param>
		public void add_BasItemReceived(__CEventoBas_BasItemReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasItemReceivedDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
		///<summary>
		///Implements  'CEventoBas.BasItemReceived'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasItemReceived.master_ID'
		///</param> 
		///<param name = 
		///'OutLotNo'>value of 'ElbeNix.CEventoBas.BasItemReceived.OutLotNo'
		///</param>
		public void remove_BasItemReceived(__CEventoBas_BasItemReceivedEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasItemReceivedDelegate != null) && (dSink.m_BasItemReceivedDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		///<summary>
		///Implements  'CEventoBas.BasComError'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasComError.master_ID'</param>
		public void add_BasComError(__CEventoBas_BasComErrorEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasComErrorDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
		///<summary>
		///Implements  'CEventoBas.BasComError'.
		///</summary>
		///<param name = 
		///'master_ID'>value of 'ElbeNix.CEventoBas.BasComError.master_ID'</param>
		public void remove_BasComError(__CEventoBas_BasComErrorEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasComErrorDelegate != null) && (dSink.m_BasComErrorDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	
		///<summary>
		///Implements  'CEventoBas.BasComOK'.
		///</summary>
		public void add_BasComOK(__CEventoBas_BasComOKEventHandler handler) 
		{
			lock(this)
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				__CEventoBas_SinkHelper dSink = new __CEventoBas_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(dSink, out cookie);
				dSink.m_dwCookie = cookie;
				dSink.m_BasComOKDelegate = handler;
				m_aEventSinkHelpers.Add(dSink);
			}
		}
	
		///<summary>
		///Implements  'CEventoBas.BasComOK'.
		///</summary>
		public void remove_BasComOK(__CEventoBas_BasComOKEventHandler handler) 
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null) 
				{
					return;
				}
			
				for (int i = 0, n = m_aEventSinkHelpers.Count; i < n; i++) 
				{
					__CEventoBas_SinkHelper dSink = ((__CEventoBas_SinkHelper)(m_aEventSinkHelpers[i]));
					// The same rules apply as for BasOrderReceived: the first match is removed,
					// and the connection is released when the last sink goes.
					if ((dSink.m_BasComOKDelegate != null) && (dSink.m_BasComOKDelegate.Equals(handler) == true) ) 
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(dSink.m_dwCookie);
						if (n == 1) 
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	
		///<summary>
		///Constructor.
		///</summary>
		public __CEventoBas_EventProvider(Object objectWithEvents) 
		{
			// The cast throws at construction if the object exposes no connection points. No
			// connection is opened until the first add.
			m_ConnectionPointContainer = ((IConnectionPointContainer)(objectWithEvents));
		}
	
		///<summary>
		///Releases the event sinks.
		///</summary>
		public void Dispose() 
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
