/*
 * Declares how .NET code reaches one COM automation object through late-bound dispatch. _Garrenia
 * gives each callable member a DispId and a marshaling rule: 32-bit I4 for ints, BSTR for strings,
 * VARIANT for object results, and two-way copying for structs passed by reference. Garrenia and
 * GarreniaClass let callers create the object with new and reach those same members. No managed
 * code runs inside any call. The runtime turns the arguments into VARIANTs, calls the object's
 * IDispatch::Invoke with the member's DispId, and converts the result back, so all state lives in
 * the COM object.
 */
namespace ElbeNix {
    /// <summary>
    /// Declaring this interface with CoClass lets callers write "new Garrenia()", which the runtime
    /// turns into creating a GarreniaClass COM object and returning it as this interface. It adds
    /// no members; everything comes from _Garrenia.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(GarreniaClass))]
    [System.Runtime.InteropServices.Guid("E1B8B67F-ACEC-43BF-9D68-14C07D13B4EA")]
    public interface Garrenia : _Garrenia {
    }
    
    /// <summary>
    /// Dispatch-only interface: every call is sent by DispId through IDispatch::Invoke, so the
    /// DispId on a member decides which COM routine runs, whatever the member's name or position.
    /// The flag value 4112 is TypeLibTypeFlags FDispatchable plus FHidden. Each member carries
    /// DebuggerStepThrough, so the debugger steps over these calls instead of stopping in them.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("CD3D8539-20CA-44CD-A284-1FE0CB876CD8")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4112)))]
    public interface _Garrenia {
        /// <summary>
        /// DispIds here start at 1610809344 and rise by one per member down to Query_Item. Changing
        /// one sends calls to another routine of the COM object. This member takes no arguments and
        /// returns nothing, so a failure can reach the caller only as an exception.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        void C9_TickRewind();
        
        /// <summary>
        /// nLines travels as a 32-bit VT_I4. In marks it as input only, so nothing is copied back,
        /// and the method returns nothing. Any range check on the count happens inside the COM
        /// object, not here.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        void SC10_DescLines([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int nLines);
        
        /// <summary>
        /// WhatVersion is passed as an I4 with no check in managed code, so any int reaches the COM
        /// object unchanged. No value comes back.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        void ScaleVersion([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int WhatVersion);
        
        /// <summary>
        /// sHost is marshaled as a BSTR. The I4 result is handed to the caller exactly as the COM
        /// object produced it, and no managed code reads or checks it.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int RemoteLink([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sHost);
        
        /// <summary>
        /// No arguments and no result. The only sign that something went wrong is an exception
        /// raised from the dispatch call.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        void RemoteUnlink();
        
        /// <summary>
        /// Takes nothing, so the returned I4 is its only output. Its meaning is set by the COM
        /// object, and nothing here maps it to named values.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Get_Status();
        
        /// <summary>
        /// NRetries goes in as a 32-bit int and an I4 comes back, so the caller can see the
        /// object's answer to the setting instead of guessing.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Set_Retries([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int NRetries);
        
        /// <summary>
        /// lTime is passed as a bare 32-bit number. No unit or range is fixed in this declaration,
        /// so the caller must supply whatever the COM object expects.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Set_Timeout([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lTime);
        
        /// <summary>
        /// Void and argument-free like RemoteUnlink. A caller cannot tell from a return value
        /// whether the call had any effect.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        void Hang_Modem();
        
        /// <summary>
        /// NumMaq is an input-only I4. The int result is the object's own code and is not
        /// interpreted in managed code.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Change_ActiveScale([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int NumMaq);
        
        /// <summary>
        /// sIP is sent as a BSTR and is not parsed or validated here. Malformed text reaches the
        /// COM object as given, and only the returned I4 or an exception reports what happened.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Change_ActiveIP([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sIP);
        
        /// <summary>
        /// Garrenia_Publi is passed by reference with In and Out. The caller's struct is marshaled
        /// to the object, and the object's version is written back into the same variable after the
        /// call. Fields can therefore change even when the I4 result signals a problem.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Banners([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Publi Publi);
        
        /// <summary>
        /// Six input-only I4 values. Dispatch passes them by position, so swapping two ints
        /// compiles but hands the COM object the wrong values. Nothing is copied back.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Key([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lTarget, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lTable, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lIdentifierType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lIdentifier, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int KeyNumber);
        
        /// <summary>
        /// The result is declared as UnmanagedType.Struct, which marshals an object as a VARIANT.
        /// The caller receives whatever type the COM object put in it, possibly empty, and must
        /// check before casting. Flag 16 is TypeLibFuncFlags FDisplayBind. The five strings go as
        /// BSTRs in declared order.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(16)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object Send_Client([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Client_Code, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Nom_Cli, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data2, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data3, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data4, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Erase_Client);
        
        /// <summary>
        /// Garrenia_Vat travels in both directions by reference, so the object can alter the
        /// caller's struct. ALT_SendVat offers a plain string input instead.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Vat([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Vat VatTypes);
        
        /// <summary>
        /// A System.Array passed by reference marshals as a SAFEARRAY. Because the reference itself
        /// is two-way, the caller's variable can point to a different array after the call, so any
        /// saved copy of the old reference can go stale.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Tares([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref System.Array TareTypes);
        
        /// <summary>
        /// Takes one BSTR where Send_LabelTexts takes two. Because the string is input only, the
        /// caller's text is never replaced.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendLabelTexts([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText1);
        
        /// <summary>
        /// Two BSTRs passed by position, so sText1 and sText2 must not be swapped. The I4 result is
        /// the only feedback.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_LabelTexts([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText2);
        
        /// <summary>
        /// nNum is a plain input int. Nothing here checks that it names a socket that exists; that
        /// is left to the COM object and shows up only in the result.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int DestroySocket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int nNum);
        
        /// <summary>
        /// sCad is one BSTR whose inner format is not defined here. The whole string goes through
        /// unchanged, and the I4 result reports the outcome.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ConfigureSocket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCad);
        
        /// <summary>
        /// Takes a number and returns an I4. Get_CurrentSocket reads a socket value back without
        /// arguments, so the two can be used together to check what was selected.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Current_Socket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int nNum);
        
        /// <summary>
        /// No input. The I4 result is the only channel, so the caller cannot get anything more than
        /// this single number.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Get_CurrentSocket();
        
        /// <summary>
        /// Where Send_Banners passes a Garrenia_Publi by reference, this passes one BSTR in only.
        /// Nothing comes back through the argument, and the int result is the only output.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendBanners([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Publi);
        
        /// <summary>
        /// String-input member beside the struct-based Send_Vat. The BSTR is never written back, so
        /// the caller's string stays as it was.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendVat([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string VatTypes);
        
        /// <summary>
        /// card is a one-way BSTR, unlike Send_Card, whose Garrenia_Card argument is copied back
        /// after the call.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendCard([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string card);
        
        /// <summary>
        /// One BSTR in, I4 out. Send_Item takes a Garrenia_Item by reference instead and can change
        /// it.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Item);
        
        /// <summary>
        /// Same shape as ALT_SendItem: a single input BSTR and an I4 result, with no two-way copy.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendFullItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FullItem);
        
        /// <summary>
        /// BarCode is a BSTR here, while Send_BarCode and Send_BarCode2 pass a Garrenia_BarCode
        /// struct in both directions.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendBarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string BarCode);
        
        /// <summary>
        /// Input-only BSTR. The struct-based Send_HeadingLegend can write changes back; this member
        /// cannot.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_SendHeadingLegend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string HeadingLegend);
        
        /// <summary>
        /// Takes the data as one BSTR instead of the Garrenia_Price_Trm struct used by
        /// Send_Price_Trm. Only the int result returns.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_Send_Price_Trm([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TrmItem);
        
        /// <summary>
        /// TrmItem is a by-reference Garrenia_Price_Trm, marshaled to the object and copied back
        /// afterwards. The caller's struct may hold new values once the call returns.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Price_Trm([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Price_Trm TrmItem);
        
        /// <summary>
        /// Two-way struct argument. Send_HeadingLegend2 takes the same struct type plus an lMode.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_HeadingLegend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_HeadingLegend HeadingLegend);
        
        /// <summary>
        /// Both arguments are by reference. After the call the caller's struct and its lMode
        /// variable can each hold values the COM object wrote, so a mode read before the call
        /// cannot be assumed unchanged.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_HeadingLegend2([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_HeadingLegend HeadingLegend, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] ref int lMode);
        
        /// <summary>
        /// Garrenia_BarCode goes in and comes back. The same struct type is used by Send_BarCode2
        /// and Query_BarCode.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_BarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode BarCode);
        
        /// <summary>
        /// Unlike Send_HeadingLegend2, lMode here is a plain input int. Only the struct can be
        /// written back, and the caller's mode variable is never changed.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_BarCode2([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode BarCode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode);
        
        /// <summary>
        /// Garrenia_Item passed by reference in both directions, so field values set by the object
        /// reach the caller.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Item Item);
        
        /// <summary>
        /// Uses Garrenia_FullItem, the same struct type that Query_Item fills. One instance can
        /// carry data into either call.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_FullItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_FullItem FullItem);
        
        /// <summary>
        /// An int then a BSTR, in that order. Dispatch matches them by position, so their order
        /// must stay as declared.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Section([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Section, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText);
        
        /// <summary>
        /// Three input-only I4 values, passed positionally. No struct or string is involved, and
        /// only the int result returns.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_SubsecFamily([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Section, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int SubSec, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Family);
        
        /// <summary>
        /// Four input ints passed in order. Erasemachine is just another I4; any meaning given to
        /// its values belongs to the COM object.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Machine([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int MachineID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Section, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Erasemachine);
        
        /// <summary>
        /// Mixes one BSTR among five ints, with sName second. Keeping this order is what lets the
        /// object read each argument in the right slot.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809384)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Vendor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int IDV, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int nSection, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int nKey, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Status, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int EraseVendor);
        
        /// <summary>
        /// Two input ints, Mode first and Item_ID second. The result is the object's I4 code.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Erase_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Item_ID);
        
        /// <summary>
        /// TI is a one-way BSTR, where Erase_Item takes two ints. No data returns except the int
        /// result.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_Erase_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TI);
        
        /// <summary>
        /// cCode is a single input I4. The int returned is the only report of the outcome.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Erase_Card([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int cCode);
        
        /// <summary>
        /// An int, a BSTR and an int, in that order. EraseCountry travels as a plain I4 like the
        /// others.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Country([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int CountryCode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string CountryName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int EraseCountry);
        
        /// <summary>
        /// Only a path string is sent. Any reading or writing of that file happens inside the COM
        /// object, and the managed caller gets back just an I4.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Order([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// T_Order is passed by reference in both directions, so the caller's struct holds whatever
        /// the object wrote once the call returns.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809390)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Order_Struct_Data([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// Same signature as Query_Order_Struct_Data. Only the DispId tells them apart, so the two
        /// must keep their own DispIds.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809391)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Order_Struct_Data_Erase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// Uses the same T_Order struct type as the order queries, so one variable declaration can
        /// serve both. The struct is copied back after the call.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809392)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Inventory_Struct_Data([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// Path-only input like Query_Order. All file handling is left to the COM object.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809393)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Inventory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// Another path-only query. The single BSTR goes in and an I4 comes out.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809394)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Order_Inventory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// sFilePath is input only, but TotalID and lMode are by reference. After the call both may
        /// hold new values from the object, so the caller should read them again instead of relying
        /// on what it passed.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_All_Totals([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string TotalID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] ref int lMode);
        
        /// <summary>
        /// Garrenia_Card by reference in both directions. ALT_SendCard is the one-way string form.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809396)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Send_Card([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Card card);
        
        /// <summary>
        /// No arguments. The I4 result is the only output.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809397)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Erase_Inventory();
        
        /// <summary>
        /// Argument-free like Erase_Inventory. An I4 is the sole result.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809398)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Erase_Order();
        
        /// <summary>
        /// Two ints and a path, passed by position. Query_All_Tickets_P has the identical
        /// signature.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809399)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_All_Tickets([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// Same argument list as Query_All_Tickets. The two are distinguished only by DispId.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809400)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_All_Tickets_P([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// Garrenia_TotItem is copied in and back out, so the struct the caller passes comes back
        /// filled or changed by the object.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809401)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Tot_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotItem ItemData);
        
        /// <summary>
        /// By-reference Garrenia_TotVen, marshaled both ways. The int result reports the outcome.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809402)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Tot_Ven([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotVen totVen);
        
        /// <summary>
        /// Garrenia_TotMaq travels in both directions, like the other Query_Tot members.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809403)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Tot_Maq([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotMaq totMaq);
        
        /// <summary>
        /// lType is an input int, and the Garrenia_CabTick struct is copied back after the call.
        /// ALT_Query_Ticket returns the same kind of data as a string.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809404)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Ticket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// Cabecera is a by-reference BSTR here instead of a struct. The caller's string variable
        /// may be replaced with new text by the time the call returns.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809405)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_Query_Ticket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Cabecera);
        
        /// <summary>
        /// Four input ints and a by-reference BSTR. The I4 result and the rewritten string both
        /// come back to the caller.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809406)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_Query_One_Ticket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMatch, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Cabecera);
        
        /// <summary>
        /// Takes the same four ints as ALT_Query_One_Ticket but returns the string directly as a
        /// BSTR instead of an int code. The caller gets no separate status value from this form.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809407)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ALT_Query_One_Ticket_S([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMatch, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lNumber);
        
        /// <summary>
        /// Same four ints as ALT_Query_One_Ticket, with a Garrenia_CabTick copied back instead of a
        /// string.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809408)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_One_Ticket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMatch, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// Only lType goes in, and the I4 result is the only thing returned.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809409)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Last_Ticket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType);
        
        /// <summary>
        /// Signature identical to Query_One_Ticket. Only the DispId decides which routine runs.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809410)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_One_Ticket_Mark([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMatch, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// No arguments. The I4 result is the sole output.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809411)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_EndCommunication();
        
        /// <summary>
        /// Two input ints in fixed order, NScale then Status. Neither is written back.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809412)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Set_ScaleStatus([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int NScale, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Status);
        
        /// <summary>
        /// Status is an input-only I4. Get_NetStatus reads a value back, so a caller can check the
        /// effect with a second call.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809413)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Set_NetStatus([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int Status);
        
        /// <summary>
        /// No input. The returned I4 is the only value.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809414)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Get_NetStatus();
        
        /// <summary>
        /// No arguments. The int result is the only feedback.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809415)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_DescoRed();
        
        /// <summary>
        /// Argument-free with an int result, like ALT_DescoRed.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809416)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int ALT_ConecRed();
        
        /// <summary>
        /// No_Reinit is a plain I4, so any 32-bit value reaches the object. No allowed values are
        /// fixed here.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809417)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Erase_Totals([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int No_Reinit);
        
        /// <summary>
        /// Unlike most members here it returns a double marshaled as R8, a 64-bit float. No int
        /// status comes back, so failures can surface only as exceptions.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809418)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)]
        double AskWeight();
        
        /// <summary>
        /// Returns a BSTR, where AskWeight returns a double. Nothing here converts between the two
        /// forms.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809419)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetPeso10ETH();
        
        /// <summary>
        /// Two ints and a BSTR, passed by position. sConfigure goes through unchanged as text, and
        /// the I4 result reports the outcome.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809420)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Configure([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int MachineID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int TypeConf, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sConfigure);
        
        /// <summary>
        /// Flag 64 is TypeLibFuncFlags FHidden, which marks the member hidden in type-library
        /// browsers. The call itself still goes by DispId like every other member.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809421)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        void Reset();
        
        /// <summary>
        /// Bcode is two-way, but lMode is input only. After the call only the struct can differ
        /// from what the caller passed.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809422)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_BarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode Bcode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode);
        
        /// <summary>
        /// Same layout as Query_BarCode, but with a Garrenia_FullItem struct that can come back
        /// changed. lMode goes one way.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809423)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int Query_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_FullItem Item, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int lMode);
        
        /// <summary>
        /// Its DispId is 1610809432, not the next one after Query_Item. Calls go by this exact
        /// number, so it must stay as declared. bAllow is an int, not a bool, so any 32-bit value
        /// is passed unchanged.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809432)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)]
        int AllowHostName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.I4)] int bAllow);
        
        /// <summary>
        /// Returns a VARIANT marshaled into object, with flag 16, FDisplayBind, like Send_Client.
        /// The caller must check the runtime type of the result before using it.
        /// </summary>
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(1610809434)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(16)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object ALT_TERMINATE();
    }
    
    /// <summary>
    /// Source (event) interface with no members. It is declared only so that GarreniaClass can name
    /// it in its interface list. It is dispatch-only, and 4096 is TypeLibTypeFlags FDispatchable.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("9C3B9D54-F190-4C72-BB49-4314F7703CE3")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    public interface __Garrenia_Event {
    }
    
    /// <summary>
    /// Creating this class makes the runtime activate the COM class registered under this Guid. If
    /// no class is registered, creation fails with a COMException. Flag 2 is TypeLibTypeFlags
    /// FCanCreate. ClassInterfaceType.None means no class interface is made, so the object is
    /// reached through the listed interfaces. ComSourceInterfaces takes a list of names separated
    /// by nulls and ended by a double null. Because Garrenia inherits _Garrenia, one set of members
    /// implements both interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("14F11EB7-4475-4414-AE11-E7CF3A41C8C8")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ElbeNix.__Garrenia\0\0")]
    public class GarreniaClass : _Garrenia, Garrenia, __Garrenia_Event {
        /// <summary>
        /// InternalCall extern members have no managed body. The runtime routes each call to the
        /// COM object, matching the DispId to the one declared on the same member of _Garrenia.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        public virtual extern void C9_TickRewind();
        
        /// <summary>
        /// Its int has no MarshalAs, but int marshals as a 32-bit I4 by default, so it still agrees
        /// with the interface's I4.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        public virtual extern void SC10_DescLines([System.Runtime.InteropServices.In()] int nLines);
        
        /// <summary>
        /// Has no managed body. The method is virtual, so a derived class could override it, but
        /// this member itself only forwards to the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        public virtual extern void ScaleVersion([System.Runtime.InteropServices.In()] int WhatVersion);
        
        /// <summary>
        /// The BStr attribute is kept here and matches the interface. Changing the string
        /// marshaling on only one side would break the pairing between this member and the
        /// interface member it implements.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        public virtual extern int RemoteLink([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sHost);
        
        /// <summary>
        /// Void and argument-free. The call returns as soon as the COM object's Invoke returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern void RemoteUnlink();
        
        /// <summary>
        /// The int result comes straight from the object, with no managed step in between.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        public virtual extern int Get_Status();
        
        /// <summary>
        /// The plain int parameter marshals as I4 by default. The returned int is passed through
        /// unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern int Set_Retries([System.Runtime.InteropServices.In()] int NRetries);
        
        /// <summary>
        /// lTime goes through as given. No managed check sits between the caller and the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        public virtual extern int Set_Timeout([System.Runtime.InteropServices.In()] int lTime);
        
        /// <summary>
        /// No result. Only an exception can report a failure here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        public virtual extern void Hang_Modem();
        
        /// <summary>
        /// Input int in, int code out, matching the interface signature exactly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        public virtual extern int Change_ActiveScale([System.Runtime.InteropServices.In()] int NumMaq);
        
        /// <summary>
        /// sIP keeps its BSTR marshaling, matching _Garrenia.Change_ActiveIP.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        public virtual extern int Change_ActiveIP([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sIP);
        
        /// <summary>
        /// Must keep ref with In and Out to match the interface. A by-value struct would be a
        /// different signature and would stop implementing _Garrenia.Send_Banners.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        public virtual extern int Send_Banners([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Publi Publi);
        
        /// <summary>
        /// Six ints in the same order as the interface. Reordering them here would make this member
        /// stop matching the interface member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        public virtual extern int Send_Key([System.Runtime.InteropServices.In()] int lMode, [System.Runtime.InteropServices.In()] int lTarget, [System.Runtime.InteropServices.In()] int lTable, [System.Runtime.InteropServices.In()] int lIdentifierType, [System.Runtime.InteropServices.In()] int lIdentifier, [System.Runtime.InteropServices.In()] int KeyNumber);
        
        /// <summary>
        /// Keeps the VARIANT return marshaling of the interface. It carries no type-library flag of
        /// its own; that flag appears only on the interface member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Send_Client([System.Runtime.InteropServices.In()] int Client_Code, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Nom_Cli, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data2, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data3, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data4, [System.Runtime.InteropServices.In()] int Erase_Client);
        
        /// <summary>
        /// The two-way ref is required for the struct to be copied back into the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        public virtual extern int Send_Vat([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Vat VatTypes);
        
        /// <summary>
        /// The array is passed by reference, so the object can replace the caller's array.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        public virtual extern int Send_Tares([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref System.Array TareTypes);
        
        /// <summary>
        /// A single input BSTR, matching the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        public virtual extern int ALT_SendLabelTexts([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText1);
        
        /// <summary>
        /// Two BSTRs in the interface's order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        public virtual extern int Send_LabelTexts([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText2);
        
        /// <summary>
        /// A plain input int with an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        public virtual extern int DestroySocket([System.Runtime.InteropServices.In()] int nNum);
        
        /// <summary>
        /// sCad is a BSTR passed one way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        public virtual extern int ConfigureSocket([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCad);
        
        /// <summary>
        /// Takes an int and returns an int, as the interface declares.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        public virtual extern int Current_Socket([System.Runtime.InteropServices.In()] int nNum);
        
        /// <summary>
        /// No arguments; the int result is the only output.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        public virtual extern int Get_CurrentSocket();
        
        /// <summary>
        /// One input string. Unlike Send_Banners, it has no by-reference argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        public virtual extern int ALT_SendBanners([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Publi);
        
        /// <summary>
        /// A BSTR input and an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        public virtual extern int ALT_SendVat([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string VatTypes);
        
        /// <summary>
        /// card is passed by value as a BSTR, so the caller's string stays unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        public virtual extern int ALT_SendCard([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string card);
        
        /// <summary>
        /// One-way BSTR input.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        public virtual extern int ALT_SendItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Item);
        
        /// <summary>
        /// One-way BSTR input with an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        public virtual extern int ALT_SendFullItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FullItem);
        
        /// <summary>
        /// A BSTR input, matching the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        public virtual extern int ALT_SendBarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string BarCode);
        
        /// <summary>
        /// A single input string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        public virtual extern int ALT_SendHeadingLegend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string HeadingLegend);
        
        /// <summary>
        /// TrmItem is a one-way BSTR here, unlike the by-reference struct in Send_Price_Trm.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
        public virtual extern int ALT_Send_Price_Trm([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TrmItem);
        
        /// <summary>
        /// Garrenia_Price_Trm is passed by ref with In and Out and is copied back after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        public virtual extern int Send_Price_Trm([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Price_Trm TrmItem);
        
        /// <summary>
        /// A two-way struct, matching the interface signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        public virtual extern int Send_HeadingLegend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_HeadingLegend HeadingLegend);
        
        /// <summary>
        /// This must stay a ref int with In and Out to match _Garrenia. Changing it to a plain int
        /// would make it a different signature that no longer implements the interface member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        public virtual extern int Send_HeadingLegend2([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_HeadingLegend HeadingLegend, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int lMode);
        
        /// <summary>
        /// Garrenia_BarCode is copied in both directions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
        public virtual extern int Send_BarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode BarCode);
        
        /// <summary>
        /// The struct is by ref, and lMode is a plain input int, as in the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        public virtual extern int Send_BarCode2([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode BarCode, [System.Runtime.InteropServices.In()] int lMode);
        
        /// <summary>
        /// Garrenia_Item travels both ways.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
        public virtual extern int Send_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Item Item);
        
        /// <summary>
        /// Garrenia_FullItem travels both ways; Query_Item uses the same type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
        public virtual extern int Send_FullItem([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_FullItem FullItem);
        
        /// <summary>
        /// An int and then a BSTR, in the interface's order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
        public virtual extern int Send_Section([System.Runtime.InteropServices.In()] int Section, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sText);
        
        /// <summary>
        /// Three ints passed by position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
        public virtual extern int Send_SubsecFamily([System.Runtime.InteropServices.In()] int Section, [System.Runtime.InteropServices.In()] int SubSec, [System.Runtime.InteropServices.In()] int Family);
        
        /// <summary>
        /// Four ints in the interface's order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        public virtual extern int Send_Machine([System.Runtime.InteropServices.In()] int MachineID, [System.Runtime.InteropServices.In()] int Section, [System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int Erasemachine);
        
        /// <summary>
        /// A BSTR in second place among the ints. This order must be kept to match the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809384)]
        public virtual extern int Send_Vendor([System.Runtime.InteropServices.In()] int IDV, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName, [System.Runtime.InteropServices.In()] int nSection, [System.Runtime.InteropServices.In()] int nKey, [System.Runtime.InteropServices.In()] int Status, [System.Runtime.InteropServices.In()] int EraseVendor);
        
        /// <summary>
        /// Two ints, Mode first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
        public virtual extern int Erase_Item([System.Runtime.InteropServices.In()] int Mode, [System.Runtime.InteropServices.In()] int Item_ID);
        
        /// <summary>
        /// One BSTR input.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        public virtual extern int ALT_Erase_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TI);
        
        /// <summary>
        /// One int input.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
        public virtual extern int Erase_Card([System.Runtime.InteropServices.In()] int cCode);
        
        /// <summary>
        /// An int, a string and an int, in that order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
        public virtual extern int Send_Country([System.Runtime.InteropServices.In()] int CountryCode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string CountryName, [System.Runtime.InteropServices.In()] int EraseCountry);
        
        /// <summary>
        /// A path BSTR in and an int out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        public virtual extern int Query_Order([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// T_Order is passed by ref and copied back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809390)]
        public virtual extern int Query_Order_Struct_Data([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// Same signature as the previous member; only its DispId sets it apart.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809391)]
        public virtual extern int Query_Order_Struct_Data_Erase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// Uses the same T_Order type, passed both ways.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809392)]
        public virtual extern int Query_Inventory_Struct_Data([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref T_Order Order_data);
        
        /// <summary>
        /// A path string input.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809393)]
        public virtual extern int Query_Inventory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// A path string input with an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809394)]
        public virtual extern int Query_Order_Inventory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// TotalID and lMode must stay by ref with In and Out so the values written by the object
        /// reach the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        public virtual extern int Query_All_Totals([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string TotalID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int lMode);
        
        /// <summary>
        /// Garrenia_Card is passed both ways.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809396)]
        public virtual extern int Send_Card([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_Card card);
        
        /// <summary>
        /// No arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809397)]
        public virtual extern int Erase_Inventory();
        
        /// <summary>
        /// No arguments; the int result is the only output.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809398)]
        public virtual extern int Erase_Order();
        
        /// <summary>
        /// Two ints and a path, passed by position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809399)]
        public virtual extern int Query_All_Tickets([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// Same parameters as Query_All_Tickets.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809400)]
        public virtual extern int Query_All_Tickets_P([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFilePath);
        
        /// <summary>
        /// Garrenia_TotItem is copied back after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809401)]
        public virtual extern int Query_Tot_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotItem ItemData);
        
        /// <summary>
        /// Garrenia_TotVen is copied in and back out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809402)]
        public virtual extern int Query_Tot_Ven([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotVen totVen);
        
        /// <summary>
        /// Garrenia_TotMaq is copied in and back out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809403)]
        public virtual extern int Query_Tot_Maq([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_TotMaq totMaq);
        
        /// <summary>
        /// lType goes in, and the struct comes back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809404)]
        public virtual extern int Query_Ticket([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// Cabecera is a by-reference BSTR that can be replaced during the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809405)]
        public virtual extern int ALT_Query_Ticket([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Cabecera);
        
        /// <summary>
        /// Four ints and a by-reference string, as in the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809406)]
        public virtual extern int ALT_Query_One_Ticket([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int lMode, [System.Runtime.InteropServices.In()] int lMatch, [System.Runtime.InteropServices.In()] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Cabecera);
        
        /// <summary>
        /// The BSTR return marshaling is kept here, so the string arrives directly as the result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809407)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ALT_Query_One_Ticket_S([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int lMode, [System.Runtime.InteropServices.In()] int lMatch, [System.Runtime.InteropServices.In()] int lNumber);
        
        /// <summary>
        /// Four ints and a two-way Garrenia_CabTick.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809408)]
        public virtual extern int Query_One_Ticket([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int lMode, [System.Runtime.InteropServices.In()] int lMatch, [System.Runtime.InteropServices.In()] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// A single input int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809409)]
        public virtual extern int Query_Last_Ticket([System.Runtime.InteropServices.In()] int lType);
        
        /// <summary>
        /// Same signature as Query_One_Ticket; only the DispId differs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809410)]
        public virtual extern int Query_One_Ticket_Mark([System.Runtime.InteropServices.In()] int lType, [System.Runtime.InteropServices.In()] int lMode, [System.Runtime.InteropServices.In()] int lMatch, [System.Runtime.InteropServices.In()] int lNumber, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_CabTick Cabecera);
        
        /// <summary>
        /// No arguments, with an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809411)]
        public virtual extern int Query_EndCommunication();
        
        /// <summary>
        /// Two input ints in fixed order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809412)]
        public virtual extern int Set_ScaleStatus([System.Runtime.InteropServices.In()] int NScale, [System.Runtime.InteropServices.In()] int Status);
        
        /// <summary>
        /// One input int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809413)]
        public virtual extern int Set_NetStatus([System.Runtime.InteropServices.In()] int Status);
        
        /// <summary>
        /// No input; the int result is the only value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809414)]
        public virtual extern int Get_NetStatus();
        
        /// <summary>
        /// Argument-free.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809415)]
        public virtual extern int ALT_DescoRed();
        
        /// <summary>
        /// Argument-free, with an int result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809416)]
        public virtual extern int ALT_ConecRed();
        
        /// <summary>
        /// No_Reinit is a plain int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809417)]
        public virtual extern int Erase_Totals([System.Runtime.InteropServices.In()] int No_Reinit);
        
        /// <summary>
        /// A double marshals as R8 by default, so it matches the interface's explicit R8.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809418)]
        public virtual extern double AskWeight();
        
        /// <summary>
        /// Keeps the BSTR return marshaling of the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809419)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetPeso10ETH();
        
        /// <summary>
        /// Two ints and a BSTR, in the interface's order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809420)]
        public virtual extern int Configure([System.Runtime.InteropServices.In()] int MachineID, [System.Runtime.InteropServices.In()] int TypeConf, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sConfigure);
        
        /// <summary>
        /// It carries no hidden flag of its own; that flag appears only on the interface member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809421)]
        public virtual extern void Reset();
        
        /// <summary>
        /// The struct is two-way, and lMode is input only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809422)]
        public virtual extern int Query_BarCode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_BarCode Bcode, [System.Runtime.InteropServices.In()] int lMode);
        
        /// <summary>
        /// Garrenia_FullItem is two-way, and lMode is input only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809423)]
        public virtual extern int Query_Item([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Garrenia_FullItem Item, [System.Runtime.InteropServices.In()] int lMode);
        
        /// <summary>
        /// This DispId must equal the interface's 1610809432 rather than follow Query_Item's
        /// number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809432)]
        public virtual extern int AllowHostName([System.Runtime.InteropServices.In()] int bAllow);
        
        /// <summary>
        /// Returns a VARIANT as object, so the caller must check the runtime type of the result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809434)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object ALT_TERMINATE();
    }
}
