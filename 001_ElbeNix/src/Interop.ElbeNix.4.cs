/*
 * Declares the managed view of a COM interface that .NET code calls through a runtime-callable
 * wrapper, so every member only forwards to the native object and carries no managed logic. Each
 * method passes its arguments across the COM boundary. Strings travel as BSTRs, and structs passed
 * by ref are copied out before the call and copied back after it. Most methods hand back an int, a
 * few return a VARIANT as object, and `AskWeight` returns a double. The interface holds no state
 * of its own; any connection or selection state lives in the native object behind it.
 */
namespace ElbeNix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid must equal the IID the native object answers to in QueryInterface, or the cast to
    /// this interface fails. Because the interface is ComImport, declaration order decides the
    /// vtable slot each call uses, so inserting, removing or reordering members sends calls to the
    /// wrong native method even when every DispId is kept.
    /// </summary>
    [Guid("5381DBF3-24C3-4ECF-AEC5-99E69F34A26E"), TypeLibType((short) 0x10d0), ComImport]
    public interface _Garrenia
    {
        /// <summary>
        /// InternalCall with no method body means the runtime routes each call to the native
        /// object. The DispId matters only when a client binds late through IDispatch. Because
        /// PreserveSig is absent, a failing HRESULT from the native side is raised as a
        /// COMException, and the declared return value is the one the native side returns as its
        /// retval.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        void C9_TickRewind();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        void SC10_DescLines([In] int nLines);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        void ScaleVersion([In] int WhatVersion);
        /// <summary>
        /// The host string is marshaled as a BSTR. A null string reaches the native side as a null
        /// BSTR, and the int result is returned as the native code produces it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        int RemoteLink([In, MarshalAs(UnmanagedType.BStr)] string sHost);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        void RemoteUnlink();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        int Get_Status();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        int Set_Retries([In] int NRetries);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        int Set_Timeout([In] int lTime);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        void Hang_Modem();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        int Change_ActiveScale([In] int NumMaq);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        int Change_ActiveIP([In, MarshalAs(UnmanagedType.BStr)] string sIP);
        /// <summary>
        /// Passed as [In, Out] by ref, so the struct's fields are marshaled to the native call and
        /// any changes the callee makes are copied back into the caller's variable. The struct
        /// layout has to match what the native method expects field for field.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        int Send_Banners([In, Out] ref Garrenia_Publi Publi);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)]
        int Send_Key([In] int lMode, [In] int lTarget, [In] int lTable, [In] int lIdentifierType, [In] int lIdentifier, [In] int KeyNumber);
        /// <summary>
        /// The return is a VARIANT surfaced as object, so the caller has to test its runtime type
        /// before using it. All four data strings go out as BSTRs, and the trailing int is passed
        /// by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Send_Client([In] int Client_Code, [In, MarshalAs(UnmanagedType.BStr)] string Nom_Cli, [In, MarshalAs(UnmanagedType.BStr)] string Data1, [In, MarshalAs(UnmanagedType.BStr)] string Data2, [In, MarshalAs(UnmanagedType.BStr)] string Data3, [In, MarshalAs(UnmanagedType.BStr)] string Data4, [In] int Erase_Client);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)]
        int Send_Vat([In, Out] ref Garrenia_Vat VatTypes);
        /// <summary>
        /// The array is passed by ref, so the native side may hand back a different array than the
        /// one sent. Callers should read the variable again after the call rather than keep the old
        /// reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000f)]
        int Send_Tares([In, Out] ref Array TareTypes);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        int ALT_SendLabelTexts([In, MarshalAs(UnmanagedType.BStr)] string sText1);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030011)]
        int Send_LabelTexts([In, MarshalAs(UnmanagedType.BStr)] string sText1, [In, MarshalAs(UnmanagedType.BStr)] string sText2);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030012)]
        int DestroySocket([In] int nNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030013)]
        int ConfigureSocket([In, MarshalAs(UnmanagedType.BStr)] string sCad);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
        int Current_Socket([In] int nNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030015)]
        int Get_CurrentSocket();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030016)]
        int ALT_SendBanners([In, MarshalAs(UnmanagedType.BStr)] string Publi);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030017)]
        int ALT_SendVat([In, MarshalAs(UnmanagedType.BStr)] string VatTypes);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030018)]
        int ALT_SendCard([In, MarshalAs(UnmanagedType.BStr)] string card);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030019)]
        int ALT_SendItem([In, MarshalAs(UnmanagedType.BStr)] string Item);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001a)]
        int ALT_SendFullItem([In, MarshalAs(UnmanagedType.BStr)] string FullItem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001b)]
        int ALT_SendBarCode([In, MarshalAs(UnmanagedType.BStr)] string BarCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001c)]
        int ALT_SendHeadingLegend([In, MarshalAs(UnmanagedType.BStr)] string HeadingLegend);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001d)]
        int ALT_Send_Price_Trm([In, MarshalAs(UnmanagedType.BStr)] string TrmItem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
        int Send_Price_Trm([In, Out] ref Garrenia_Price_Trm TrmItem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001f)]
        int Send_HeadingLegend([In, Out] ref Garrenia_HeadingLegend HeadingLegend);
        /// <summary>
        /// Unlike Send_BarCode2 below, lMode here is passed by ref. For example, a caller that
        /// passes a local holding 1 may find a different value in that local after the call, and it
        /// should not reuse it as an input without resetting it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030020)]
        int Send_HeadingLegend2([In, Out] ref Garrenia_HeadingLegend HeadingLegend, [In, Out] ref int lMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030021)]
        int Send_BarCode([In, Out] ref Garrenia_BarCode BarCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030022)]
        int Send_BarCode2([In, Out] ref Garrenia_BarCode BarCode, [In] int lMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030023)]
        int Send_Item([In, Out] ref Garrenia_Item Item);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030024)]
        int Send_FullItem([In, Out] ref Garrenia_FullItem FullItem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030025)]
        int Send_Section([In] int Section, [In, MarshalAs(UnmanagedType.BStr)] string sText);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030026)]
        int Send_SubsecFamily([In] int Section, [In] int SubSec, [In] int Family);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030027)]
        int Send_Machine([In] int MachineID, [In] int Section, [In] int lType, [In] int Erasemachine);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030028)]
        int Send_Vendor([In] int IDV, [In, MarshalAs(UnmanagedType.BStr)] string sName, [In] int nSection, [In] int nKey, [In] int Status, [In] int EraseVendor);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
        int Erase_Item([In] int Mode, [In] int Item_ID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002a)]
        int ALT_Erase_Item([In, MarshalAs(UnmanagedType.BStr)] string TI);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002b)]
        int Erase_Card([In] int cCode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002c)]
        int Send_Country([In] int CountryCode, [In, MarshalAs(UnmanagedType.BStr)] string CountryName, [In] int EraseCountry);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002d)]
        int Query_Order([In, MarshalAs(UnmanagedType.BStr)] string sFilePath);
        /// <summary>
        /// These two methods and Query_Inventory_Struct_Data all take the same T_Order struct by
        /// ref. One struct type therefore has to hold whatever any of the three native methods
        /// writes into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002e)]
        int Query_Order_Struct_Data([In, Out] ref T_Order Order_data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002f)]
        int Query_Order_Struct_Data_Erase([In, Out] ref T_Order Order_data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030030)]
        int Query_Inventory_Struct_Data([In, Out] ref T_Order Order_data);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030031)]
        int Query_Inventory([In, MarshalAs(UnmanagedType.BStr)] string sFilePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030032)]
        int Query_Order_Inventory([In, MarshalAs(UnmanagedType.BStr)] string sFilePath);
        /// <summary>
        /// TotalID and lMode are both passed by ref, so the native side can replace the BSTR and
        /// change the mode. Read both again after the call instead of assuming they still hold the
        /// values passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030033)]
        int Query_All_Totals([In, MarshalAs(UnmanagedType.BStr)] string sFilePath, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string TotalID, [In, Out] ref int lMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030034)]
        int Send_Card([In, Out] ref Garrenia_Card card);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030035)]
        int Erase_Inventory();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030036)]
        int Erase_Order();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030037)]
        int Query_All_Tickets([In] int lType, [In] int Mode, [In, MarshalAs(UnmanagedType.BStr)] string sFilePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030038)]
        int Query_All_Tickets_P([In] int lType, [In] int Mode, [In, MarshalAs(UnmanagedType.BStr)] string sFilePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030039)]
        int Query_Tot_Item([In, Out] ref Garrenia_TotItem ItemData);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003a)]
        int Query_Tot_Ven([In, Out] ref Garrenia_TotVen totVen);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003b)]
        int Query_Tot_Maq([In, Out] ref Garrenia_TotMaq totMaq);
        /// <summary>
        /// The struct form of the ticket query. The ALT_ variant that follows exchanges the same
        /// parameter as a by-ref BSTR, so callers pick one shape or the other and must not mix the
        /// two results.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003c)]
        int Query_Ticket([In] int lType, [In, Out] ref Garrenia_CabTick Cabecera);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003d)]
        int ALT_Query_Ticket([In] int lType, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Cabecera);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003e)]
        int ALT_Query_One_Ticket([In] int lType, [In] int lMode, [In] int lMatch, [In] int lNumber, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Cabecera);
        /// <summary>
        /// Returns the BSTR directly instead of through a by-ref argument. The marshaler turns it
        /// into a managed string and frees the native copy, so callers do not free anything
        /// themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003003f)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ALT_Query_One_Ticket_S([In] int lType, [In] int lMode, [In] int lMatch, [In] int lNumber);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030040)]
        int Query_One_Ticket([In] int lType, [In] int lMode, [In] int lMatch, [In] int lNumber, [In, Out] ref Garrenia_CabTick Cabecera);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030041)]
        int Query_Last_Ticket([In] int lType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030042)]
        int Query_One_Ticket_Mark([In] int lType, [In] int lMode, [In] int lMatch, [In] int lNumber, [In, Out] ref Garrenia_CabTick Cabecera);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030043)]
        int Query_EndCommunication();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030044)]
        int Set_ScaleStatus([In] int NScale, [In] int Status);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030045)]
        int Set_NetStatus([In] int Status);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030046)]
        int Get_NetStatus();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030047)]
        int ALT_DescoRed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030048)]
        int ALT_ConecRed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030049)]
        int Erase_Totals([In] int No_Reinit);
        /// <summary>
        /// Returns a double directly. Failures still arrive as COMException, not as a sentinel
        /// value in the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004a)]
        double AskWeight();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPeso10ETH();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004c)]
        int Configure([In] int MachineID, [In] int TypeConf, [In, MarshalAs(UnmanagedType.BStr)] string sConfigure);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004d)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004e)]
        int Query_BarCode([In, Out] ref Garrenia_BarCode Bcode, [In] int lMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003004f)]
        int Query_Item([In, Out] ref Garrenia_FullItem Item, [In] int lMode);
        /// <summary>
        /// DispIds jump here from 0x6003004f to 0x60030058, and then to 0x6003005a below.
        /// Late-bound callers need these exact DispIds, while early-bound calls still depend only
        /// on the order of declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030058)]
        int AllowHostName([In] int bAllow);
        /// <summary>
        /// The result is a VARIANT surfaced as object, like Send_Client, so its runtime type has to
        /// be checked before it is cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003005a)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ALT_TERMINATE();
    }
}
