/*
 * Declares managed mirrors of COM record types and one event interface, so that a COM component
 * and .NET code can pass structured data through the interop marshaller. Each struct uses
 * sequential layout with 4-byte packing, so its field order and field types fix the native offsets
 * the component reads and writes. Strings travel as BSTRs and fixed-size lists as inline arrays.
 * Garrenia_CabTick carries a SAFEARRAY of Garrenia_LinTick records, which ties those two types
 * together. The _CEventoBas interface is imported, and its methods are reached both by vtable slot
 * and by dispatch ID.
 */
namespace ElbeNix {
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// Garrenia_BarCode
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("2D2EFC14-D8DD-4933-B906-CBACB6E1FC6F")]
    public struct Garrenia_BarCode {
        
        /// <summary>
        /// Sequential layout places fields in declaration order, so reordering, adding or retyping
        /// any field here shifts every later offset and breaks agreement with the native record.
        /// </summary>
        public int Mode;
        
        public int Number;
        
        /// <summary>
        /// A BStr field holds a pointer to a length-prefixed wide string, not inline characters,
        /// and a null managed string is marshalled as a null pointer. On a 64-bit process that
        /// pointer is 8 bytes, but Pack=4 keeps its alignment at 4.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Net_Sale;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Net_Super;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Net_Mix;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Net_Pack1;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Net_Pack2;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Local_Sale;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Local_Super;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Local_Mix;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Local_Pack1;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Local_Pack2;
    }
    
    /// <summary>
    /// Garrenia_CabTick
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("3A0D47C7-9469-43DC-B7D9-22C846819658")]
    public struct Garrenia_CabTick {
        
        public int type;
        
        public int NTicket;
        
        public int Section;
        
        public int Vendor;
        
        public int Client;
        
        public int Machine;
        
        public int nLines;
        
        public int positive;
        
        public int amount;
        
        /// <summary>
        /// Hour and date are strings here, while the totals structs below carry date as an int, so
        /// a date cannot be copied between these types without conversion.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Hour;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string date;
        
        /// <summary>
        /// Lines is a SAFEARRAY of Garrenia_LinTick records, so each element must be that struct
        /// type for the marshaller to convert it.
        /// </summary>
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Garrenia_LinTick))]
        public System.Array Lines;
        
        /// <summary>
        /// The fields after Lines follow the SAFEARRAY pointer, so their offsets depend on pointer
        /// size: 4 bytes in a 32-bit process and 8 bytes in a 64-bit one.
        /// </summary>
        public int Cancelled;
        
        public int P1;
        
        public int P2;
        
        public int Task;
        
        public int tipoPago;
        
        public int cantidadEntre;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string lote;
        
        /// <summary>
        /// lEncargo and nLinCanceled are 2-byte shorts placed back to back after a pointer, so
        /// together they fill one 4-byte slot and the struct ends without trailing padding.
        /// </summary>
        public short lEncargo;
        
        public short nLinCanceled;
    }
    
    /// <summary>
    /// Garrenia_Card
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("ED607876-FF42-4E4D-8455-096BCCA91854")]
    public struct Garrenia_Card {
        
        /// <summary>
        /// Ints and BSTR pointers alternate here. Pack=4 caps alignment at 4, so every field starts
        /// on a 4-byte boundary and no padding appears on either pointer size.
        /// </summary>
        public int Number;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Identifier;
        
        public int BirthCode;
        
        public int BreedingCode;
        
        public int SlaughterCode;
        
        public int ButcheringCode;
        
        public int ProductionCode;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string SlaughterReg;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string ButcheringReg;
        
        public int Category;
        
        public int Race;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string SlaughterDate;
        
        public int Age;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Sex;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string FreeText;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string BirthDate;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string ButcheringDate;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string SetNumber;
        
        public int weight;
    }
    
    /// <summary>
    /// Garrenia_FullItem
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("F9555E40-7636-4BC7-A719-6D7E7C82AF69")]
    public struct Garrenia_FullItem {
        
        /// <summary>
        /// Price and Family appear in the opposite order from Garrenia_Item, so the leading bytes
        /// of a FullItem are not a valid Garrenia_Item, and the two must be converted field by
        /// field.
        /// </summary>
        public int Code;
        
        public int Plu;
        
        public int Sec;
        
        public int SubSec;
        
        public int Family;
        
        public int Price;
        
        public int weight;
        
        public int Caducity;
        
        public int Font;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Text;
        
        public int Tare;
        
        public int Pref;
        
        public int Etq;
        
        public int vat;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string EAN13;
        
        /// <summary>
        /// ByValArray embeds exactly 21 BSTR pointers inline in the struct rather than a pointer to
        /// a separate array, and elements are copied to and from those 21 slots.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=21, ArraySubType=UnmanagedType.BStr)]
        public string[] Desc;
        
        /// <summary>
        /// FDesc embeds 11 elements inline; its native element type is given by an UnmanagedType
        /// value cast from an integer, and each managed element is an int.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=11, ArraySubType=((UnmanagedType)(80)))]
        public int[] FDesc;
        
        public int Loss;
        
        public int Presel;
        
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=21, ArraySubType=UnmanagedType.BStr)]
        public string[] Desc2040;
        
        /// <summary>
        /// lMix is a 2-byte short followed by the int nPeso, so Pack=4 inserts 2 bytes of padding
        /// before nPeso. The trailing short lTraza also makes the total size round up by 2 bytes to
        /// a multiple of 4.
        /// </summary>
        public short lMix;
        
        public int nPeso;
        
        public int Traza;
        
        public short lTraza;
    }
    
    /// <summary>
    /// Trazabilidad
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct Trazabilidad {
        
        /// <summary>
        /// Trazabilidad has no Guid attribute, unlike every other struct in this namespace.
        /// </summary>
        public int Code;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Id;
        
        /// <summary>
        /// 41 BSTR pointers follow Id inline, so in a 64-bit process this array alone takes 41 × 8
        /// = 328 bytes of the record.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=41, ArraySubType=UnmanagedType.BStr)]
        public string[] DescTraza;
    }
    
    /// <summary>
    /// Garrenia_HeadingLegend
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("431FAB74-94FD-435B-8219-B633E838E9E8")]
    public struct Garrenia_HeadingLegend {
        
        /// <summary>
        /// Mode, Number and the ten FHeading/FLegend ints all precede the ten strings, so the first
        /// string, Heading1, sits at offset 12 × 4 = 48.
        /// </summary>
        public int Mode;
        
        public int Number;
        
        public int FHeading1;
        
        public int FHeading2;
        
        public int FHeading3;
        
        public int FHeading4;
        
        public int FHeading5;
        
        public int FLegend1;
        
        public int FLegend2;
        
        public int FLegend3;
        
        public int FLegend4;
        
        public int FLegend5;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Heading1;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Heading2;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Heading3;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Heading4;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Heading5;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Legend1;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Legend2;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Legend3;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Legend4;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Legend5;
    }
    
    /// <summary>
    /// Garrenia_Item
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("48EEE8F0-E87E-4A34-A937-C0F6AD4F16F1")]
    public struct Garrenia_Item {
        
        /// <summary>
        /// Twelve ints plus one BSTR pointer give a 52-byte record in a 32-bit process (12 × 4 + 4)
        /// and 56 bytes in a 64-bit one (48 + 8).
        /// </summary>
        public int Code;
        
        public int Plu;
        
        public int Sec;
        
        public int SubSec;
        
        public int Price;
        
        public int Family;
        
        public int weight;
        
        public int Caducity;
        
        public int Font;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Text;
        
        public int Tare;
        
        public int Pref;
        
        public int Etq;
    }
    
    /// <summary>
    /// Garrenia_LinTick
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("AD327F9B-8842-483F-810E-68EAB1028200")]
    public struct Garrenia_LinTick {
        
        /// <summary>
        /// With only int fields, this record is blittable and has the same size, 10 × 4 = 40 bytes,
        /// in 32-bit and 64-bit processes. That size is what each element of Garrenia_CabTick.Lines
        /// occupies.
        /// </summary>
        public int amount;
        
        public int Number;
        
        public int Item_Code;
        
        public int Item_Price;
        
        public int Item_Pes;
        
        public int positive;
        
        public int Weighted;
        
        public int Cancelled;
        
        public int Discount;
        
        public int BovineCard;
    }
    
    /// <summary>
    /// Garrenia_Price_Trm
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("B685FCFE-D779-4246-BC27-6ABF774F1CC8")]
    public struct Garrenia_Price_Trm {
        
        public int Code;
        
        public int Price1;
        
        public int Weight1;
        
        public int Price2;
        
        public int Weight2;
        
        /// <summary>
        /// Five ints plus this short come to 22 bytes, which Pack=4 rounds up to a 24-byte record.
        /// </summary>
        public short lErase;
    }
    
    /// <summary>
    /// Garrenia_Publi
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("596F8A9E-6AA1-40F4-9049-9889C758CA9F")]
    public struct Garrenia_Publi {
        
        public int Mode;
        
        public int Number;
        
        public int Status;
        
        [MarshalAs(UnmanagedType.BStr)]
        public string Banner;
        
        /// <summary>
        /// Offers embeds 11 BSTR pointers inline directly after the Banner pointer.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=11, ArraySubType=UnmanagedType.BStr)]
        public string[] Offers;
    }
    
    /// <summary>
    /// Garrenia_TotItem
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("4A504E84-9E02-4564-9936-BD867C0A8CE6")]
    public struct Garrenia_TotItem {
        
        /// <summary>
        /// codeMach is the first field here and in Garrenia_TotVen but the sixth in
        /// Garrenia_TotMaq, so code that handles the totals structs must go by field name, not
        /// position.
        /// </summary>
        public int codeMach;
        
        public int codePlu;
        
        public int weight;
        
        public int units;
        
        public int amount;
        
        public int positive;
        
        public int operations;
        
        public int date;
        
        public int type;
    }
    
    /// <summary>
    /// Garrenia_TotMaq
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("741B79A3-3AE5-4492-9C90-044C80DC3FBF")]
    public struct Garrenia_TotMaq {
        
        public int amount;
        
        public int positive;
        
        public int units;
        
        public int operations;
        
        public int numTiquets;
        
        public int codeMach;
        
        public int date;
        
        public int type;
    }
    
    /// <summary>
    /// Garrenia_TotVen
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("1A4DBC49-579E-4A15-B57F-4629BD1B74DE")]
    public struct Garrenia_TotVen {
        
        /// <summary>
        /// All twelve fields are ints, so this record is 48 bytes with no padding on either pointer
        /// size.
        /// </summary>
        public int codeMach;
        
        public int codeVen;
        
        public int cancelAmount;
        
        public int units;
        
        public int amount;
        
        public int positive;
        
        public int cancelOperations;
        
        public int numTiquets;
        
        public int negativeAmount;
        
        public int debitAmount;
        
        public int date;
        
        public int type;
    }
    
    /// <summary>
    /// Garrenia_Vat
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("1545A382-A135-4F2D-ACFC-44A71C48A7A5")]
    public struct Garrenia_Vat {
        
        /// <summary>
        /// Five ints with no padding make a 20-byte record.
        /// </summary>
        public int type1;
        
        public int type2;
        
        public int type3;
        
        public int type4;
        
        public int type5;
    }
    
    /// <summary>
    /// T_Order
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("01F8342D-5F08-442C-B28A-2A075EB3ABBC")]
    public struct T_Order {
        
        public int Item_Code;
        
        public int Order;
        
        public int WGH;
        
        /// <summary>
        /// Item_Desc is the only pointer field, so the record is 16 bytes in a 32-bit process and
        /// 20 bytes in a 64-bit one.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string Item_Desc;
    }
    
    /// <summary>
    /// ComImport marks the interface as an existing COM interface identified by the Guid;
    /// TypeLibType carries its type-library flags as a raw number. With no InterfaceType attribute
    /// the interface is treated as dual, so declaration order fixes the vtable slots and the
    /// DispIds fix late-bound calls. Reordering methods or changing an ID breaks one of the two
    /// call paths.
    /// </summary>
    [TypeLibType(((short)(4304)))]
    [Guid("996955E2-815D-483C-BD36-278E6EA9E5DB")]
    [ComImport()]
    public interface _CEventoBas {
        
        /// <summary>
        /// The seven DispIds run consecutively from 1610809344 to 1610809350, one per method in
        /// declaration order.
        /// </summary>
        [DispId(1610809344)]
        void Raise_OrderReceived([In()] int plu_code, [In()] int plu_order, [In(), MarshalAs(UnmanagedType.BStr)] string plu_name);
        
        [DispId(1610809345)]
        void Raise_OrderInventoryReceived([In()] int plu_code, [In()] int plu_order, [In()] int plu_inventory);
        
        [DispId(1610809346)]
        void Raise_InventoryReceived([In()] int plu_code, [In()] int plu_order, [In(), MarshalAs(UnmanagedType.BStr)] string plu_name);
        
        /// <summary>
        /// Cancel is passed by reference with In and Out, so the implementation sees the caller's
        /// value, and anything it writes back is copied into the caller's variable after the call.
        /// </summary>
        [DispId(1610809347)]
        void Raise_TicketReceived([In()] int NTicket, [In()] int nSection, [In()] int NScale, [In(), Out()] ref int Cancel);
        
        [DispId(1610809348)]
        void Raise_ItemReceived([In()] int TotalID, [In()] int lData);
        
        [DispId(1610809349)]
        void Raise_ComError([In()] int Error_Code);
        
        /// <summary>
        /// Raise_ComOK takes no arguments, so the call itself is the whole signal, while
        /// Raise_ComError passes a single int code.
        /// </summary>
        [DispId(1610809350)]
        void Raise_ComOK();
    }
}
