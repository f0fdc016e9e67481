/*
 * Declares COM interop interfaces and enums for a report viewer component, covering toolbar tools,
 * navigation history, fonts, printing, page collections, paper sizes and a table of contents.
 * Every interface is ComImport, so nothing here has a body; the runtime builds wrappers over
 * objects the component hands out and forwards each call to it. The types connect through their
 * signatures: IDDTools returns DDTool, IPages returns Canvas and Pages, IToc returns TocEntry, and
 * IPrinter takes a Canvas to print. The enumerable collections expose GetEnumerator at DispId -4,
 * so managed code can walk them with foreach.
 */
namespace DDActiveReportsViewer2 {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// The type is FDispatchable plus FDual, so calls go through the vtable in declaration
    /// order, after the IDispatch slots. Reordering, inserting or removing members here shifts
    /// every later slot. DispIds must still match the component for late-bound callers. No
    /// signature here is PreserveSig, so a failing HRESULT from any member in this file is thrown
    /// as a COMException.
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [GuidAttribute("FA0BFF20-8D3D-11D1-8B5E-9AD7CD000000")]
    [DefaultMemberAttribute("Item")]
    [ComImportAttribute()]
    public interface IDDTools : System.Collections.IEnumerable {
        
        /// <summary>
        /// Item has DispId 0, which matches DefaultMember("Item"), so late-bound callers that use
        /// the default member reach it. The index is a 16-bit short, so a value above 32767 cannot
        /// be passed, although Count returns an int.
        /// </summary>
        [DispIdAttribute(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        DDTool Item(
                    [In()]
                    short Index);
        
        /// <summary>
        /// Count is a method rather than a property, so C# callers must write Count() to get the
        /// number of tools.
        /// </summary>
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        int Count();
        
        /// <summary>
        /// Add returns nothing. Use AddEx when the caller needs the new tool back.
        /// </summary>
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Add(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string Caption);
        
        /// <summary>
        /// Insert takes the same 16-bit short index type as Item, and the caption is marshaled as a
        /// BSTR.
        /// </summary>
        [DispIdAttribute(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Insert(
                    [In()]
                    short Index, 
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string Caption);
        
        /// <summary>
        /// AddEx takes the same caption argument as Add, but it also hands back the created DDTool
        /// as an interface pointer, so no second lookup through Item is needed.
        /// </summary>
        [DispIdAttribute(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        DDTool AddEx(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string Caption);
        
        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The custom marshaler wraps the IEnumVARIANT
        /// that the component returns in a managed IEnumerator. That is what lets this method
        /// satisfy IEnumerable and foreach work. The marshaler is found by the fully qualified
        /// assembly name given here.
        /// </summary>
        [DispIdAttribute(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Refresh is the only declared member. On this dual interface it therefore takes the first
    /// vtable slot after the seven slots of IUnknown and IDispatch, while late-bound calls use
    /// DispId 4.
    /// </summary>
    [GuidAttribute("3CB5B0C3-8CF9-11D1-8B5E-9AD7CD000000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImportAttribute()]
    public interface IDDToolBar {
        
        [DispIdAttribute(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Refresh();
    }

    [GuidAttribute("FA0BFF23-8D3D-11D1-8B5E-9AD7CD000000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Caption")]
    [ComImportAttribute()]
    public interface IDDTool {

        /// <summary>
        /// The picture is passed as a stdole.StdPicture interface pointer. Vtable order follows
        /// declaration order here, not the DispIds 7 and 9, so AddIcon comes before AddBitmap.
        /// </summary>
        [DispIdAttribute(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AddIcon(
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    stdole.StdPicture Picture);
        
        /// <summary>
        /// AddBitmap takes two separate pictures, Picture and PictureDisabled, both passed as
        /// interface pointers. Both arguments are required in this signature.
        /// </summary>
        [DispIdAttribute(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AddBitmap(
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    stdole.StdPicture Picture, 
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    stdole.StdPicture PictureDisabled);
    }

    [GuidAttribute("057F8DD0-67B3-11D1-AA5F-0060081C43D9")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Item")]
    [ComImportAttribute()]
    public interface IHistory {

        /// <summary>
        /// The page number comes back through the out parameter, not as a return value. Callers
        /// need a variable for each argument, for example object idx = 2; history.Item(ref idx, out
        /// int page). Index is a VARIANT, so any value the runtime can convert to one can be
        /// passed.
        /// </summary>
        [DispIdAttribute(0)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Item(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    ref object Index, 
                    out int pageNumber);
        
        /// <summary>
        /// Back and Forward take no arguments and return nothing. Any failure surfaces only as an
        /// exception.
        /// </summary>
        [DispIdAttribute(185)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Back();
        
        [DispIdAttribute(186)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Forward();
    }

    /// <summary>
    /// The numeric values cross the COM boundary as raw integers. Renumbering a member would make
    /// it disagree with what the component reports.
    /// </summary>
    [GuidAttribute("EA214BD0-A7D2-11D1-8BCA-00A0C98CD92B")]
    public enum JobStatus {
        
        ddJSIdle = 0,
        
        ddJSPrinting = 1,
        
        ddJSCompleted = 2,
        
        ddJSAborted = 3,
    }

    /// <summary>
    /// Values run from 0 to 5 and are passed to the component as plain integers. Their numbers, not
    /// their names, are what the component sees.
    /// </summary>
    [GuidAttribute("58EBF1F4-EFCC-11D0-A8E0-00A0C90F29FC")]
    public enum LineStyle {
        
        ddLSTransparent = 0,
        
        ddLSSolid = 1,
        
        ddLSDash = 2,
        
        ddLSDot = 3,
        
        ddLSDashDot = 4,
        
        ddLSDashDotDot = 5,
    }

    [GuidAttribute("428C6910-241F-11D2-AB74-00C04FA372BC")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Name")]
    [ComConversionLossAttribute()]
    [ComImportAttribute()]
    public interface IDDFont {
        
        /// <summary>
        /// Name has DispId 0, which matches DefaultMember("Name"). Both accessors marshal the
        /// string as a BSTR.
        /// </summary>
        [DispIdAttribute(0)]
        string Name {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(0)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Size is marshaled as CY (currency), a 64-bit integer scaled by 10,000. It keeps four
        /// decimal places, so 10.5 travels as 105000, and a decimal must fit the CY range.
        /// </summary>
        [DispIdAttribute(2)]
        decimal Size {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(2)]
            [return: MarshalAs(UnmanagedType.Currency)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(2)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Currency)]
            set;
        }
        
        /// <summary>
        /// Bold is an int, not a bool. Callers pass and read numeric values, and no bool conversion
        /// happens in this declaration. Italic, Underline and Strikethrough follow the same
        /// pattern.
        /// </summary>
        [DispIdAttribute(3)]
        int Bold {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(3)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(3)]
            [param: In()]
            set;
        }
        
        [DispIdAttribute(4)]
        int Italic {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(4)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(4)]
            [param: In()]
            set;
        }
        
        [DispIdAttribute(5)]
        int Underline {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(5)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(5)]
            [param: In()]
            set;
        }

        [DispIdAttribute(6)]
        int Strikethrough {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(6)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(6)]
            [param: In()]
            set;
        }

        /// <summary>
        /// Weight and Charset are 16-bit shorts, so values outside -32768 to 32767 cannot be set.
        /// </summary>
        [DispIdAttribute(7)]
        short Weight {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(7)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(7)]
            [param: In()]
            set;
        }

        [DispIdAttribute(8)]
        short Charset {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(8)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(8)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// hFont has only a getter and returns the handle as an IntPtr. AddRefHfont and
        /// ReleaseHfont below take a RemotableHandle instead, so this value cannot be passed to
        /// them directly.
        /// </summary>
        [ComAliasNameAttribute("DDActiveReportsViewer2.wireHFONT")]
        [DispIdAttribute(8192)]
        System.IntPtr hFont {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(8192)]
            [return: ComAliasName("DDActiveReportsViewer2.wireHFONT")]
            get;
        }
        
        /// <summary>
        /// The cloned font is returned through an out parameter typed as stdole.IFont, not as
        /// IDDFont. A caller that wants IDDFont members must cast the result.
        /// </summary>
        [DispIdAttribute(8193)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Clone(
                    [MarshalAs(UnmanagedType.Interface)]
                    out stdole.IFont ppFont);
        
        /// <summary>
        /// IsEqual returns no value, so any outcome is carried only by the HRESULT.
        /// </summary>
        [DispIdAttribute(8194)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void IsEqual(
                    [In()]
                    [MarshalAs(UnmanagedType.Interface)]
                    stdole.IFont pFontOther);
        
        /// <summary>
        /// SetRatio takes two 32-bit ints, cyLogical and cyHimetric, and returns nothing.
        /// </summary>
        [DispIdAttribute(8195)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void SetRatio(
                    [In()]
                    int cyLogical, 
                    [In()]
                    int cyHimetric);
        
        /// <summary>
        /// TEXTMETRICW is returned by value through the out parameter. The caller gets a struct
        /// copy, not a live reference.
        /// </summary>
        [DispIdAttribute(8196)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void QueryTextMetrics(
                    out TEXTMETRICW pTM);
        
        /// <summary>
        /// AddRefHfont takes the handle by ref as a RemotableHandle struct marked [In], and
        /// ReleaseHfont has the same shape.
        /// </summary>
        [DispIdAttribute(8197)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AddRefHfont(
                    [ComAliasNameAttribute("DDActiveReportsViewer2.wireHFONT")]
                    [In()]
                    ref RemotableHandle hFont);
        
        [DispIdAttribute(8198)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void ReleaseHfont(
                    [ComAliasNameAttribute("DDActiveReportsViewer2.wireHFONT")]
                    [In()]
                    ref RemotableHandle hFont);
        
        /// <summary>
        /// SetHdc takes a device context handle in the same RemotableHandle form as the font handle
        /// methods.
        /// </summary>
        [DispIdAttribute(8199)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void SetHdc(
                    [ComAliasNameAttribute("DDActiveReportsViewer2.wireHDC")]
                    [In()]
                    ref RemotableHandle hDC);
        
        /// <summary>
        /// TypeLibFunc FHidden hides both accessors of Angle.
        /// </summary>
        [DispIdAttribute(8200)]
        short Angle {
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [DispIdAttribute(8200)]
            [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
            get;
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
            [DispIdAttribute(8200)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// DeviceHeight is hidden from type browsers and returns its value through an out int, so
        /// callers need a variable to receive it.
        /// </summary>
        [DispIdAttribute(8201)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void DeviceHeight(
                    out int pDevHeight);
    }

    [GuidAttribute("5C210E00-F309-11D0-A8E9-00A0C90F29FC")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImportAttribute()]
    public interface IPrinter {
        
        /// <summary>
        /// C# cannot declare a property with a parameter, so this indexed Ports value is exposed as
        /// a get_Ports method that takes an int index. SpecialName keeps it tied to the property
        /// accessor of DispId 38.
        /// </summary>
        [DispIdAttribute(38)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [SpecialNameAttribute()]
        string get_Ports(
                    [In()]
                    int Index);
        
        /// <summary>
        /// StartJob, EndJob and AbortJob take no state from the caller beyond the document name
        /// passed here. Any job state lives in the component.
        /// </summary>
        [DispIdAttribute(194)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void StartJob(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string documentName);
        
        [DispIdAttribute(195)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void EndJob();
        
        /// <summary>
        /// _PrintPage takes only a Canvas. PrintPage at DispId 436 takes the same Canvas plus four
        /// optional placement arguments.
        /// </summary>
        [DispIdAttribute(196)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void _PrintPage(
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    Canvas Canvas);
        
        /// <summary>
        /// Escape passes its code string as a BSTR and returns nothing.
        /// </summary>
        [DispIdAttribute(197)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Escape(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string code);
        
        /// <summary>
        /// TypeLibFunc FHidden marks this member as hidden. The parent handle is an optional VARIANT;
        /// when omitted, it is sent as Type.Missing. This variant returns nothing, while
        /// SetupDialog below returns a bool.
        /// </summary>
        [DispIdAttribute(237)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void _SetupDialog(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object ParentWindowHandle);
        
        /// <summary>
        /// _PrintDialog returns nothing, while PrintDialog at DispId 339 takes the same optional
        /// parent handle and returns a bool.
        /// </summary>
        [DispIdAttribute(240)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void _PrintDialog(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object ParentWindowHandle);
        
        [DispIdAttribute(246)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void AbortJob();
        
        /// <summary>
        /// The bool result is marshaled by default as a VARIANT_BOOL on this COM interface. The
        /// optional parent handle is sent as Type.Missing when omitted.
        /// </summary>
        [DispIdAttribute(339)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool PrintDialog(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object ParentWindowHandle);
        
        [DispIdAttribute(340)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        bool SetupDialog(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object ParentWindowHandle);
        
        /// <summary>
        /// The returned handle is a 32-bit int aliased as OLE_HANDLE, not an IntPtr.
        /// </summary>
        [DispIdAttribute(396)]
        [return: ComAliasNameAttribute("stdole.OLE_HANDLE")]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        int _PrepDC();
        
        /// <summary>
        /// Each omitted placement argument (left, top, width or height) is sent as Type.Missing.
        /// Callers can supply only some of them, for example just left and top, and leave the rest
        /// to the component.
        /// </summary>
        [DispIdAttribute(436)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void PrintPage(
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    Canvas Canvas, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object left, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object top, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object width, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object height);
        
        /// <summary>
        /// StartPage and EndPage take no arguments. Page boundaries are controlled by the order in
        /// which the caller makes these calls.
        /// </summary>
        [DispIdAttribute(437)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void StartPage();
        
        [DispIdAttribute(438)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void EndPage();
    }

    /// <summary>
    /// These values cross to the component as plain integers from 0 to 4.
    /// </summary>
    [GuidAttribute("9A50DAB5-44A0-40CC-B506-BBA3A44A393B")]
    public enum LocalizeTypes {
        
        ddLTViewerTocHeader = 0,
        
        ddLTPageWidth = 1,
        
        ddLTWholePage = 2,
        
        ddLTMultViewPagesPopupPages = 3,
        
        ddLTMultViewPagesPopupCancel = 4,
    }

    [GuidAttribute("4AB670E3-96C7-11D1-8B77-3C346B000000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Item")]
    [ComImportAttribute()]
    public interface IPages : System.Collections.IEnumerable {
        
        /// <summary>
        /// GetEnumerator is declared first here, so it takes the first vtable slot after IDispatch.
        /// In IDDTools it is declared last, which shows that each interface's slot order is
        /// independent.
        /// </summary>
        [DispIdAttribute(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Unlike IDDTools, the index here is a 32-bit int, and the item comes back as a Canvas
        /// interface pointer.
        /// </summary>
        [DispIdAttribute(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        Canvas Item(
                    [In()]
                    int Index);
        
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        int Count();
        
        /// <summary>
        /// Add takes no arguments. InsertNew at DispId 6 takes a position, and Insert at DispId 251
        /// takes both a position and an existing Canvas.
        /// </summary>
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Add();
        
        /// <summary>
        /// Remove takes an int position, and RemoveAll takes no arguments.
        /// </summary>
        [DispIdAttribute(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Remove(
                    [In()]
                    int Index);
        
        [DispIdAttribute(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void RemoveAll();
        
        [DispIdAttribute(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void InsertNew(
                    [In()]
                    int Index);
        
        /// <summary>
        /// Commit takes no arguments and returns nothing, so its effect is visible only through
        /// later calls on the collection.
        /// </summary>
        [DispIdAttribute(232)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Commit();
        
        /// <summary>
        /// _Save and _Load take only a BSTR file name. Save and Load at DispIds 430 and 432 take
        /// VARIANT arguments instead.
        /// </summary>
        [DispIdAttribute(233)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void _Save(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string FileName);
        
        [DispIdAttribute(234)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void _Load(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string FileName);
        
        [DispIdAttribute(251)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Insert(
                    [In()]
                    int Index, 
                    [MarshalAs(UnmanagedType.Interface)]
                    [In()]
                    Canvas Canvas);
        
        /// <summary>
        /// options is optional and sent as Type.Missing when omitted. vData is an out VARIANT, so
        /// C# callers must still supply an out variable even though it is marked Optional.
        /// </summary>
        [DispIdAttribute(430)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Save(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string FileName, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [In(), Optional()]
                    object options, 
                    [MarshalAs(UnmanagedType.Struct)]
                    [Optional()]
                    out object vData);

        /// <summary>
        /// FileName is a VARIANT rather than a BSTR, so any value the runtime can convert to a
        /// VARIANT can be passed, not only a string.
        /// </summary>
        [DispIdAttribute(432)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Load(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    object FileName);

        /// <summary>
        /// GetPagesInRange returns a separate Pages collection as an interface pointer. The range
        /// string is passed through unchanged as a BSTR.
        /// </summary>
        [DispIdAttribute(433)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        Pages GetPagesInRange(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string rangeString);
    }

    [GuidAttribute("1731C330-651D-11D1-AA58-0060081C43D9")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Item")]
    [ComImportAttribute()]
    public interface IPaperSizes : System.Collections.IEnumerable {
        
        /// <summary>
        /// DispId -4 and the custom marshaler let foreach run over the paper sizes, as with IPages.
        /// </summary>
        [DispIdAttribute(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Item takes its index as a ref VARIANT and returns a 16-bit short rather than an
        /// interface.
        /// </summary>
        [DispIdAttribute(0)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        short Item(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    ref object Index);
        
        /// <summary>
        /// Count returns a short here, while IPages.Count returns an int.
        /// </summary>
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        short Count();
        
        /// <summary>
        /// Name takes the same kind of ref VARIANT index as Item and returns a BSTR.
        /// </summary>
        [DispIdAttribute(391)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        string Name(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    ref object Index);
    }

    /// <summary>
    /// IToc does not implement IEnumerable and has no Count, so foreach cannot be used on it.
    /// Entries are reached only through Item, Navigate and pageNumber.
    /// </summary>
    [GuidAttribute("D02701A1-67B1-11D1-AA5F-0060081C43D9")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMemberAttribute("Item")]
    [ComImportAttribute()]
    public interface IToc {
        
        /// <summary>
        /// Item takes a ref VARIANT index and returns a TocEntry interface pointer.
        /// </summary>
        [DispIdAttribute(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        TocEntry Item(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    ref object Index);
        
        /// <summary>
        /// Add and Remove both identify an entry by its text passed as a BSTR, not by position.
        /// </summary>
        [DispIdAttribute(179)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Add(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string text);
        
        [DispIdAttribute(180)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Remove(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string text);
        
        [DispIdAttribute(181)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void RemoveAll();
        
        /// <summary>
        /// Navigate takes an entry name as a string, while GotoPage takes a page number as an int.
        /// </summary>
        [DispIdAttribute(182)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void Navigate(
                    [MarshalAs(UnmanagedType.BStr)]
                    [In()]
                    string TocEntry);
        
        [DispIdAttribute(183)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        void GotoPage(
                    [In()]
                    int pageNumber);
        
        /// <summary>
        /// pageNumber takes the same ref VARIANT index as Item and returns the page as an int.
        /// </summary>
        [DispIdAttribute(312)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        int pageNumber(
                    [MarshalAs(UnmanagedType.Struct)]
                    [In()]
                    ref object Index);
    }
}
