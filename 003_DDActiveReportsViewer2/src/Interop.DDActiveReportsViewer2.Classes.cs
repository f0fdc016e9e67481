/*
 * Declares .NET bindings that let managed code drive a COM report viewer control and its helper
 * objects. The enums mirror type-library constants. IARViewer describes the viewer's dual
 * interface. Each ComImport class is a runtime-callable wrapper whose extern methods have no
 * managed body and are forwarded by the runtime to the registered COM object named by the class
 * Guid. Late-bound callers reach each member by its DispId, so those IDs and the enum values must
 * stay as declared.
 */
namespace DDActiveReportsViewer2
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// Values follow declaration order from zero, so ddBKTransparent is 0 and ddBKNormal is 1. The
    /// COM side sees only the integers, so reordering members changes what is sent.
    /// </summary>
    [Guid("58D3BF51-EF09-11D0-A8DF-00A0C90F29FC")]
    public enum BackStyle
    {
        ddBKTransparent,
        ddBKNormal
    }

    /// <summary>
    /// Numbered implicitly from ddBLNone = 0 up to ddBLExtraThickSolid = 13. Inserting a member in
    /// the middle would shift every later value away from the constant it mirrors.
    /// </summary>
    [Guid("986D9321-4951-11D1-AA0C-0060081C43D9")]
    public enum BorderLineStyle
    {
        ddBLNone,
        ddBLSolid,
        ddBLDash,
        ddBLDot,
        ddBLDashDot,
        ddBLDashDotDot,
        ddBLDouble,
        ddBLThickSolid,
        ddBLThickDash,
        ddBLThickDot,
        ddBLThickDashDot,
        ddBLThickDashDotDot,
        ddBLThickDouble,
        ddBLExtraThickSolid
    }

    /// <summary>
    /// ddBSNone is 0 and ddBSFixedSingle is 1 by implicit numbering.
    /// </summary>
    [Guid("3CB5B0C0-8CF9-11D1-8B5E-9AD7CD000000")]
    public enum BorderStyle
    {
        ddBSNone,
        ddBSFixedSingle
    }

    /// <summary>
    /// Starts at 1, so a result of zero matches no named member. By implicit increment,
    /// ddFREndOfPages is 2 and ddFRBeginningOfPages is 3.
    /// </summary>
    [Guid("2FA673AD-A4A2-4855-B5FA-D212C027B392")]
    public enum FindResults
    {
        ddFRFound = 1,
        ddFREndOfPages,
        ddFRBeginningOfPages
    }

    [ComImport, Guid("00C7C2A1-8B82-11D1-8B57-00A0C98CD92B"), DefaultMember("ReportSource"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public partial interface IARViewer
    {
        /// <summary>
        /// In a ComImport interface, declaration order fixes the vtable slot each early-bound call
        /// uses, so these members must stay in this order. ReportSource is the default member
        /// because its accessors use DispId 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_ReportSource();
        /// <summary>
        /// set_ passes the IDispatch by reference (property put-by-reference) and let_ passes it by
        /// value (plain property put). Both share DispId 0 and are told apart by the kind of
        /// invocation, not by the ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        void set_ReportSource([In][MarshalAs(UnmanagedType.IDispatch)] ref object retval);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        void let_ReportSource([In][MarshalAs(UnmanagedType.IDispatch)] object retval);
        /// <summary>
        /// This interface writes DispIds in decimal while ARViewer2Class writes the same IDs in
        /// hex; 197 here is 0xc5 there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(197)]
        void PrintReport([In] bool bDisplayDialog);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(200)]
        void Localize([In] LocalizeTypes Type, [In][MarshalAs(UnmanagedType.BStr)] string text);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(205)]
        void Refresh();
        /// <summary>
        /// Page is marshaled as a VARIANT and carries OptionalAttribute, so C# callers may leave it
        /// out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(211)]
        void CopyPageToClipboard([In][Optional][MarshalAs(UnmanagedType.Struct)] object Page);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(218)]
        void Find([In] SplitViewTypes View, [In][MarshalAs(UnmanagedType.BStr)] string SearchText, [In] SearchDirectionTypes Direction, [In] bool MatchCase, [In] bool MatchWord);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(214)]
        void SinglePage([In] SplitViewTypes View);
        /// <summary>
        /// rows and cols are declared short to match 16-bit COM integers, so an int argument needs
        /// an explicit cast and must fit in -32768..32767.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(215)]
        void MultiplePage([In] SplitViewTypes View, [In] short rows, [In] short cols);
    }

    [ComImport, Guid("8569D715-FF88-44BA-8D1D-AD3E59543DDE"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("DDActiveReportsViewer2.IARViewerEvents\0\0"), DefaultMember("ReportSource")]
    public partial class ARViewer2Class : IARViewer, ARViewer2, IARViewerEvents_Event
    {
        /// <summary>
        /// Constructing this wrapper with new makes the runtime create the COM object registered
        /// under the class Guid. ComSourceInterfaces names the outgoing event interface, whose
        /// string ends in a double null that terminates the list; handlers added through
        /// IARViewerEvents_Event are hooked up via COM connection points.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_ReportSource();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        public virtual extern void set_ReportSource([In][MarshalAs(UnmanagedType.IDispatch)] ref object retval);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0)]
        public virtual extern void let_ReportSource([In][MarshalAs(UnmanagedType.IDispatch)] object retval);
        /// <summary>
        /// The hex IDs equal the interface's decimal ones: 0xc5 = 197, 0xcd = 205, 0xd3 = 211, 0xda
        /// = 218, 0xd6 = 214 and 0xd7 = 215. If they differ, late-bound calls reach a different
        /// member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc5)]
        public virtual extern void PrintReport([In] bool bDisplayDialog);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(200)]
        public virtual extern void Localize([In] LocalizeTypes Type, [In][MarshalAs(UnmanagedType.BStr)] string text);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xcd)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd3)]
        public virtual extern void CopyPageToClipboard([In][Optional][MarshalAs(UnmanagedType.Struct)] object Page);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xda)]
        public virtual extern void Find([In] SplitViewTypes View, [In][MarshalAs(UnmanagedType.BStr)] string SearchText, [In] SearchDirectionTypes Direction, [In] bool MatchCase, [In] bool MatchWord);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd6)]
        public virtual extern void SinglePage([In] SplitViewTypes View);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd7)]
        public virtual extern void MultiplePage([In] SplitViewTypes View, [In] short rows, [In] short cols);
    }

    /// <summary>
    /// Coordinates and sizes in the drawing calls are plain ints passed straight through with no
    /// managed unit conversion.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("0014F800-74B1-46A7-9060-DDD9653306F9")]
    public class CanvasClass : ICanvas, Canvas
    {
        /// <summary>
        /// DispId -512 is the standard OLE stock ID for a Font property. Its get, let and set
        /// accessors follow the same by-value and by-reference split as ReportSource.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern StdFont get_Font();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        public virtual extern void let_Font([In][MarshalAs(UnmanagedType.Interface)] StdFont retval);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        public virtual extern void set_Font([In][MarshalAs(UnmanagedType.Interface)] ref StdFont retval);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x44)]
        public virtual extern void DrawLine([In] int x1, [In] int y1, [In] int x2, [In] int y2);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x45)]
        public virtual extern void DrawRect([In] int left, [In] int top, [In] int width, [In] int height);
        /// <summary>
        /// FHidden only hides the member from type-library browsers; it can still be called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xbd), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void XRST();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4a)]
        public virtual extern void TextOut([In][MarshalAs(UnmanagedType.BStr)] string text, [In] int x, [In] int y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4b)]
        public virtual extern void DrawText([In][MarshalAs(UnmanagedType.BStr)] string text, [In] int x, [In] int y, [In] int width, [In] int height);
        /// <summary>
        /// ComAliasName records the int as an OLE_HANDLE, so the native handle must be supplied as
        /// a 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4d), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void DrawEnhMeta([In][ComAliasName("stdole.OLE_HANDLE")] int handle, [In] int left, [In] int top, [In] int width, [In] int height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x92)]
        public virtual extern void DrawEllipse([In] int left, [In] int top, [In] int width, [In] int height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x93)]
        public virtual extern void DrawRoundRect([In] int left, [In] int top, [In] int width, [In] int height, [In] int w, [In] int h);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x94)]
        public virtual extern void FillRect([In] int left, [In] int top, [In] int width, [In] int height);
        /// <summary>
        /// Returns width and height as ints through out parameters. MeasureText further down
        /// returns the same pair as VARIANT-marshaled objects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(190)]
        public virtual extern void _MeasureText([In][MarshalAs(UnmanagedType.BStr)] string text, out int width, out int height);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd4)]
        public virtual extern void IntersectClipRect([In] int x, [In] int y, [In] int w, [In] int h);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd5)]
        public virtual extern void PushClipRect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd6)]
        public virtual extern void PopClipRect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe0)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe1)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Canvas crosses as a COM interface pointer, so any object implementing it, including
        /// another CanvasClass, can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe2)]
        public virtual extern void Overlay([In][MarshalAs(UnmanagedType.Interface)] Canvas Canvas);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-554)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(310)]
        public virtual extern void DrawPicture([In][MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In] int left, [In] int top, [In] int width, [In] int height);
        /// <summary>
        /// Here the height comes back as the return value, unlike the out-parameter style of
        /// _MeasureText and MeasureText.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x173)]
        public virtual extern int MeasureParagraphHeight([In][MarshalAs(UnmanagedType.BStr)] string text, [In] int width);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a9)]
        public virtual extern void DrawTextLink([In][MarshalAs(UnmanagedType.BStr)] string text, [In] int x, [In] int y, [In] int width, [In] int height, [In][MarshalAs(UnmanagedType.BStr)] string hyperLink);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1aa)]
        public virtual extern void DrawPictureLink([In][MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In] int left, [In] int top, [In] int width, [In] int height, [In][MarshalAs(UnmanagedType.BStr)] string hyperLink);
        /// <summary>
        /// r1 and r2 are raw IntPtr values passed without marshaling. The caller owns whatever
        /// memory they point to and must keep it valid for the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(460), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void _ExtRender([In][ComAliasName("stdole.OLE_HANDLE")] int hDC, IntPtr r1, IntPtr r2, [In] double lx, [In] double ly, [In] int pMode);
        /// <summary>
        /// Each out value arrives as a VARIANT converted to a boxed .NET object whose runtime type
        /// is set by the COM object, so callers must check or convert it before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1eb)]
        public virtual extern void MeasureText([In][MarshalAs(UnmanagedType.BStr)] string text, [MarshalAs(UnmanagedType.Struct)] out object width, [MarshalAs(UnmanagedType.Struct)] out object height);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("3CB5B0C2-8CF9-11D1-8B5E-9AD7CD000000"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DDToolBarClass : IDDToolBar, DDToolBar
    {
        /// <summary>
        /// DispIds are scoped to each dispatch interface. DispId 4 here and DispId 4 on
        /// DDToolsClass.AddEx name unrelated members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Refresh();
    }

    /// <summary>
    /// DefaultMember Caption makes Caption the member a late-bound caller reaches when using a tool
    /// object without naming one.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Caption"), Guid("FA0BFF22-8D3D-11D1-8B5E-9AD7CD000000"), ClassInterface(ClassInterfaceType.None)]
    public class DDToolClass : IDDTool, DDTool
    {
        /// <summary>
        /// AddIcon takes one picture while AddBitmap takes a second one as well. All pictures cross
        /// as COM interface pointers to stdole pictures.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern void AddIcon([In][MarshalAs(UnmanagedType.Interface)] StdPicture Picture);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern void AddBitmap([In][MarshalAs(UnmanagedType.Interface)] StdPicture Picture, [In][MarshalAs(UnmanagedType.Interface)] StdPicture PictureDisabled);
    }

    [ComImport, DefaultMember("Item"), Guid("3CB5B0C4-8CF9-11D1-8B5E-9AD7CD000000"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class DDToolsClass : IDDTools, DDTools, System.Collections.IEnumerable
    {
        /// <summary>
        /// Index is a 16-bit short, and Item is the default member at DispId 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DDTool Item([In] short Index);
        /// <summary>
        /// Count is a method rather than a property, so each read is a separate call into COM.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern int Count();
        /// <summary>
        /// Add returns nothing, while AddEx returns a DDTool that the caller can keep using, for
        /// example with AddIcon.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern void Add([In][MarshalAs(UnmanagedType.BStr)] string Caption);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern void Insert([In] short Index, [In][MarshalAs(UnmanagedType.BStr)] string Caption);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern DDTool AddEx([In][MarshalAs(UnmanagedType.BStr)] string Caption);
        /// <summary>
        /// DispId -4 is the standard _NewEnum ID. The custom marshaler wraps the returned
        /// IEnumVARIANT in a .NET IEnumerator, so foreach works and each item arrives as an object
        /// that must be cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [ComImport, Guid("C1D9E21A-EA25-40C7-BD9D-1D7425220B27"), ClassInterface(ClassInterfaceType.None), DefaultMember("Item")]
    public class HistoryClass : IHistory, History
    {
        /// <summary>
        /// Index is passed by reference as a VARIANT, and the page number comes back through the
        /// out parameter rather than as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        public virtual extern void Item([In][MarshalAs(UnmanagedType.Struct)] ref object Index, out int pageNumber);
        /// <summary>
        /// Back and Forward return no value. Since PreserveSig is not set, a failing HRESULT from
        /// either call surfaces as a .NET exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb9)]
        public virtual extern void Back();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xba)]
        public virtual extern void Forward();
    }
}
