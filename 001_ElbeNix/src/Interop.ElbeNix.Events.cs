/*
 * Declares two IDispatch source interfaces through which a COM component raises seven
 * notifications each, plus one delegate type per notification so that managed handlers receive the
 * same parameters. Calls arrive by dispatch ID, so the DispId values, not the method names or
 * their order, bind each incoming call to its method. The two interfaces differ only in the Bas
 * prefix and in the ticket notification, whose extra by-reference argument lets a handler hand a
 * value back to the caller. An empty event interface sharing the second GUID and a coclass
 * interface for CEventoBasClass are also declared.
 */
namespace ElbeNix {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Source dispinterface of Garrenia; __Garrenia_SinkHelper implements it and
    /// __Garrenia_EventProvider advises it on the connection point 89F569A8-....
    /// </summary>
    [ComImport()]
    [Guid("89F569A8-3F79-4A66-8DC6-F62F4DCFC3DF")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(((short)(4096)))]
    public interface __Garrenia {
        
        /// <summary>
        /// Because the interface is IDispatch-based, the caller invokes this member by dispatch ID
        /// 1, and the LotNo BSTR is marshaled to a managed string; renumbering would break the
        /// binding.
        /// </summary>
        [DispId(1)]
        void OrderReceived([In()] int CountLines, [In()] int OutLotNo, [In(), MarshalAs(UnmanagedType.BStr)] string LotNo);
        
        [DispId(2)]
        void OrderInventoryReceived([In()] int OrdersCount, [In()] int Records, [In()] int ToolCount);
        
        [DispId(3)]
        void InventoryReceived([In()] int CountLines, [In()] int OutLotNo, [In(), MarshalAs(UnmanagedType.BStr)] string LotNo);
        
        [DispId(4)]
        void TicketReceived([In()] int Ticket_ID, [In()] int OutLotNo, [In()] int master_ID);
        
        [DispId(5)]
        void ItemReceived([In()] int master_ID, [In()] int OutLotNo);
        
        [DispId(6)]
        void ComError([In()] int master_ID);
        
        /// <summary>
        /// ComOK takes no arguments, while ComError carries only master_ID.
        /// </summary>
        [DispId(7)]
        void ComOK();
    }
    
    /// <summary>
    /// Each delegate's parameter list matches its interface method one for one, so handler
    /// arguments come in the same order as the dispatch call.
    /// </summary>
    public delegate void __Garrenia_OrderReceivedEventHandler(int CountLines, int OutLotNo, string LotNo);
    
    public delegate void __Garrenia_OrderInventoryReceivedEventHandler(int OrdersCount, int Records, int ToolCount);
    
    public delegate void __Garrenia_InventoryReceivedEventHandler(int CountLines, int OutLotNo, string LotNo);
    
    public delegate void __Garrenia_TicketReceivedEventHandler(int Ticket_ID, int OutLotNo, int master_ID);
    
    public delegate void __Garrenia_ItemReceivedEventHandler(int master_ID, int OutLotNo);
    
    public delegate void __Garrenia_ComErrorEventHandler(int master_ID);
    
    /// <summary>
    /// With no parameters, this handler can only signal that the notification happened.
    /// </summary>
    public delegate void __Garrenia_ComOKEventHandler();
    
    /// <summary>
    /// Source dispinterface of CEventoBas; __CEventoBas_SinkHelper implements it and
    /// __CEventoBas_EventProvider advises it on the connection point 64FAD2B3-....
    /// </summary>
    [ComImport()]
    [Guid("64FAD2B3-C62F-4F80-B456-801E4D22B536")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(((short)(4096)))]
    public interface __CEventoBas {
        
        /// <summary>
        /// Dispatch IDs 1 to 7 mirror those of __Garrenia, with identical argument lists except for
        /// the ticket notification.
        /// </summary>
        [DispId(1)]
        void BasOrderReceived([In()] int CountLines, [In()] int OutLotNo, [In(), MarshalAs(UnmanagedType.BStr)] string LotNo);
        
        [DispId(2)]
        void BasOrderInventoryReceived([In()] int OrdersCount, [In()] int Records, [In()] int ToolCount);
        
        [DispId(3)]
        void BasInventoryReceived([In()] int CountLines, [In()] int OutLotNo, [In(), MarshalAs(UnmanagedType.BStr)] string LotNo);
        
        /// <summary>
        /// TicketInfo is [In, Out] by reference, so the value left in it by the receiver is
        /// marshaled back to the calling component, unlike every other parameter here, which is
        /// input only.
        /// </summary>
        [DispId(4)]
        void BasTicketReceived([In()] int Ticket_ID, [In()] int OutLotNo, [In()] int master_ID, [In(), Out()] ref int TicketInfo);
        
        [DispId(5)]
        void BasItemReceived([In()] int master_ID, [In()] int OutLotNo);
        
        [DispId(6)]
        void BasComError([In()] int master_ID);
        
        [DispId(7)]
        void BasComOK();
    }
    
    public delegate void __CEventoBas_BasOrderReceivedEventHandler(int CountLines, int OutLotNo, string LotNo);
    
    public delegate void __CEventoBas_BasOrderInventoryReceivedEventHandler(int OrdersCount, int Records, int ToolCount);
    
    public delegate void __CEventoBas_BasInventoryReceivedEventHandler(int CountLines, int OutLotNo, string LotNo);
    
    /// <summary>
    /// The ref parameter carries TicketInfo both ways so a subscribed handler can set it; the
    /// __Garrenia ticket delegate has no such parameter.
    /// </summary>
    public delegate void __CEventoBas_BasTicketReceivedEventHandler(int Ticket_ID, int OutLotNo, int master_ID, ref int TicketInfo);
    
    public delegate void __CEventoBas_BasItemReceivedEventHandler(int master_ID, int OutLotNo);
    
    public delegate void __CEventoBas_BasComErrorEventHandler(int master_ID);
    
    public delegate void __CEventoBas_BasComOKEventHandler();
    
    /// <summary>
    /// Event interface of CEventoBas, with no members, like __Garrenia_Event.
    /// </summary>
    [ComImport()]
    [Guid("64FAD2B3-C62F-4F80-B456-801E4D22B536")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(((short)(16)))]
    public interface __CEventoBas_Event {
    }
    
    /// <summary>
    /// Coclass interface of CEventoBasClass, like Garrenia for GarreniaClass.
    /// </summary>
    [ComImport()]
    [CoClass(typeof(CEventoBasClass))]
    [Guid("996955E2-815D-483C-BD36-278E6EA9E5DB")]
    public interface CEventoBas : _CEventoBas {
    }
}
