/*
 * Declares the managed side of a COM report viewer control. IARViewerEvents is an IDispatch-only
 * interface whose methods are invoked by DispId for mouse, key, toolbar, table-of-contents,
 * hyperlink, find, zoom, load, print and error events. Each event has a matching delegate with the
 * same parameters, so managed handlers can be written against it. ICanvas is a dual drawing
 * interface for lines, shapes, text, pictures, clipping and canvas files. Nothing here has a
 * managed body: every member is a runtime COM call stub, so correctness depends on DispIds,
 * marshaling attributes and, for ICanvas, declaration order matching the control's type library.
 */
namespace DDActiveReportsViewer2
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Because this interface is IDispatch-only, calls arrive through Invoke and are matched by
    /// DispId alone. Member order here therefore does not matter, but each DispId must equal the
    /// one the control raises, or that event no longer reaches the matching method.
    /// </summary>
    [ComImport()]
    [Guid("00C7C2A2-8B82-11D1-8B57-00A0C98CD92B")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface IARViewerEvents
    {
        
        /// <summary>
        /// Negative DispIds fall in the range OLE Automation reserves for standard members. The
        /// three mouse events share one shape: button and shift state as shorts, and x and y whose
        /// type-library alias marks them as pixels but which marshal as plain ints.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void MouseDown([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void MouseMove([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void MouseUp([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// Unlike the mouse events, the double-click carries no button, shift or position, only the
        /// notice itself.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void DblClick();
        
        /// <summary>
        /// KeyCode is by-ref with In and Out, so a handler may overwrite it and the new value is
        /// marshaled back to the caller. Shift is input only.
        /// </summary>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void KeyDown([In()] [Out()] ref short KeyCode, [In()] short Shift);
        
        /// <summary>
        /// KeyAscii is likewise in/out, so a handler can replace the character code before
        /// returning.
        /// </summary>
        [DispId(-603)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void KeyPress([In()] [Out()] ref short KeyAscii);
        
        [DispId(-604)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void KeyUp([In()] [Out()] ref short KeyCode, [In()] short Shift);
        
        /// <summary>
        /// The tool arrives as a COM interface object, so the handler receives a runtime wrapper
        /// around the control's own tool object rather than a copy of its data.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void ToolbarClick([In()] [MarshalAs(UnmanagedType.Interface)] DDTool Tool);
        
        /// <summary>
        /// FHidden keeps this member out of type-library browsers. Its link text is input only,
        /// unlike the by-ref Link in hyperLink below.
        /// </summary>
        [DispId(210)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void _HyperLinkOld([In()] short Button, [In()] [MarshalAs(UnmanagedType.BStr)] string linkText);
        
        [DispId(199)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void LoadCompleted();
        
        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void TOCClick([In()] short Button, [In()] int ItemIndex, [In()] int Flags);
        
        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void TOCSelChange([In()] int ItemIndex);
        
        /// <summary>
        /// CancelDisplay is a pure out parameter, so whatever boolean the handler leaves in it is
        /// marshaled back to the caller.
        /// </summary>
        [DispId(222)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void _ErrorOld([In()] short Number, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] int Scode, [In()] [MarshalAs(UnmanagedType.BStr)] string Source, [In()] [MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [Out()] out bool CancelDisplay);
        
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void PrintAborted();
        
        [DispId(458)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void FindProgress([In()] FindResults Result);
        
        /// <summary>
        /// PageX and PageY carry no pixel alias, unlike the x and y of the mouse events, so they
        /// should not be assumed to share those units.
        /// </summary>
        [DispId(208)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void MouseOver([In()] int PageX, [In()] int PageY, [In()] [MarshalAs(UnmanagedType.BStr)] string hyperLink);
        
        /// <summary>
        /// Link is a by-ref BSTR, so a handler can replace the link string and the replacement is
        /// marshaled back to the caller.
        /// </summary>
        [DispId(209)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void hyperLink([In()] short Button, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Link);
        
        [DispId(216)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void ZoomChanged();
        
        /// <summary>
        /// MultiplePage comes through Invoke as an Automation boolean and is converted to a managed
        /// bool.
        /// </summary>
        [DispId(217)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void PageModeChanged([In()] bool MultiplePage);
        
        [DispId(220)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void ControlLoaded();
        
        /// <summary>
        /// Here CancelDisplay is passed as an interface object rather than an out bool, so a
        /// handler signals through that object's members instead of assigning a parameter.
        /// </summary>
        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig()]
        void Error([In()] short Number, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] int Scode, [In()] [MarshalAs(UnmanagedType.BStr)] string Source, [In()] [MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In()] [MarshalAs(UnmanagedType.Interface)] ReturnBool CancelDisplay);
    }
    
    /// <summary>
    /// Each event method above has a delegate here with the identical parameter list and marshaling
    /// attributes, so a handler can be forwarded an event's arguments unchanged. ComVisible(false)
    /// keeps these delegate types from being exposed to COM.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_MouseDownEventHandler([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_MouseMoveEventHandler([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_MouseUpEventHandler([In()] short Button, [In()] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_DblClickEventHandler();
    
    /// <summary>
    /// The by-ref KeyCode is kept in the delegate so that a value the handler assigns can flow back
    /// through the event method's own ref parameter.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_KeyDownEventHandler([In()] [Out()] ref short KeyCode, [In()] short Shift);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_KeyPressEventHandler([In()] [Out()] ref short KeyAscii);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_KeyUpEventHandler([In()] [Out()] ref short KeyCode, [In()] short Shift);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_ToolbarClickEventHandler([In()] [MarshalAs(UnmanagedType.Interface)] DDTool Tool);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents__HyperLinkOldEventHandler([In()] short Button, [In()] [MarshalAs(UnmanagedType.BStr)] string linkText);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_LoadCompletedEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_TOCClickEventHandler([In()] short Button, [In()] int ItemIndex, [In()] int Flags);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_TOCSelChangeEventHandler([In()] int ItemIndex);
    
    /// <summary>
    /// Because CancelDisplay is an out parameter, C# definite assignment forces every handler to
    /// assign it before returning.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents__ErrorOldEventHandler([In()] short Number, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] int Scode, [In()] [MarshalAs(UnmanagedType.BStr)] string Source, [In()] [MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [Out()] out bool CancelDisplay);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_PrintAbortedEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_FindProgressEventHandler([In()] FindResults Result);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_MouseOverEventHandler([In()] int PageX, [In()] int PageY, [In()] [MarshalAs(UnmanagedType.BStr)] string hyperLink);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_hyperLinkEventHandler([In()] short Button, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Link);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_ZoomChangedEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_PageModeChangedEventHandler([In()] bool MultiplePage);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_ControlLoadedEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IARViewerEvents_ErrorEventHandler([In()] short Number, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] int Scode, [In()] [MarshalAs(UnmanagedType.BStr)] string Source, [In()] [MarshalAs(UnmanagedType.BStr)] string HelpFile, [In()] int HelpContext, [In()] [MarshalAs(UnmanagedType.Interface)] ReturnBool CancelDisplay);
    
    /// <summary>
    /// With no InterfaceType attribute, .NET treats this ComImport interface as dual and calls it
    /// through the vtable by slot position. The declaration order must therefore match the type
    /// library exactly: inserting, removing or reordering a member shifts every later call onto the
    /// wrong slot. None of its members uses PreserveSig, so a failing HRESULT is thrown as an
    /// exception.
    /// </summary>
    [ComImport()]
    [Guid("92182371-0531-11D1-A92F-0060081C43D9")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ICanvas
    {
        
        /// <summary>
        /// The three Font accessors share DispId -512 as get, by-value put (let) and by-reference
        /// put (set). SpecialName marks them as accessors, but C# callers still call them as
        /// ordinary methods.
        /// </summary>
        [DispId(-512)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        stdole.StdFont get_Font();
        
        [DispId(-512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        void let_Font([In()] [MarshalAs(UnmanagedType.Interface)] stdole.StdFont retval);
        
        /// <summary>
        /// set_Font takes the font by ref to match a put-by-reference accessor, while let_Font
        /// passes it by value.
        /// </summary>
        [DispId(-512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        void set_Font([In()] [MarshalAs(UnmanagedType.Interface)] ref stdole.StdFont retval);
        
        /// <summary>
        /// DrawLine takes two endpoints, whereas the shape methods below take a left, top, width
        /// and height box.
        /// </summary>
        [DispId(68)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawLine([In()] int x1, [In()] int y1, [In()] int x2, [In()] int y2);
        
        /// <summary>
        /// DrawRect(10, 20, 30, 40), for example, describes a box whose right edge is at 40 and
        /// bottom edge at 60 in whatever units the canvas uses.
        /// </summary>
        [DispId(69)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawRect([In()] int left, [In()] int top, [In()] int width, [In()] int height);
        
        [DispId(189)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void XRST();
        
        [DispId(74)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TextOut([In()] [MarshalAs(UnmanagedType.BStr)] string text, [In()] int x, [In()] int y);
        
        [DispId(75)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawText([In()] [MarshalAs(UnmanagedType.BStr)] string text, [In()] int x, [In()] int y, [In()] int width, [In()] int height);
        
        /// <summary>
        /// The metafile handle is typed as a 32-bit int through the OLE_HANDLE alias, and it is
        /// passed as a raw value without any lifetime management.
        /// </summary>
        [DispId(77)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void DrawEnhMeta([In()] [ComAliasName("stdole.OLE_HANDLE")] int handle, [In()] int left, [In()] int top, [In()] int width, [In()] int height);
        
        [DispId(146)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawEllipse([In()] int left, [In()] int top, [In()] int width, [In()] int height);
        
        [DispId(147)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawRoundRect([In()] int left, [In()] int top, [In()] int width, [In()] int height, [In()] int w, [In()] int h);
        
        [DispId(148)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void FillRect([In()] int left, [In()] int top, [In()] int width, [In()] int height);
        
        /// <summary>
        /// This variant returns width and height as ints, while MeasureText below returns them as
        /// VARIANTs.
        /// </summary>
        [DispId(190)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void _MeasureText([In()] [MarshalAs(UnmanagedType.BStr)] string text, [Out()] out int width, [Out()] out int height);
        
        [DispId(212)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IntersectClipRect([In()] int x, [In()] int y, [In()] int w, [In()] int h);
        
        /// <summary>
        /// PushClipRect and PopClipRect take no arguments and act only on the canvas's own clip
        /// state.
        /// </summary>
        [DispId(213)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PushClipRect();
        
        [DispId(214)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PopClipRect();
        
        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Save([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        [DispId(225)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Load([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// The other canvas is passed as a COM interface, so the call hands over a reference to
        /// that object rather than copying its contents.
        /// </summary>
        [DispId(226)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Overlay([In()] [MarshalAs(UnmanagedType.Interface)] Canvas Canvas);
        
        [DispId(-554)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        
        [DispId(310)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawPicture([In()] [MarshalAs(UnmanagedType.Interface)] stdole.StdPicture Picture, [In()] int left, [In()] int top, [In()] int width, [In()] int height);
        
        /// <summary>
        /// The height comes back as the method's int return value, computed for the given text at
        /// the given width.
        /// </summary>
        [DispId(371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int MeasureParagraphHeight([In()] [MarshalAs(UnmanagedType.BStr)] string text, [In()] int width);
        
        /// <summary>
        /// DrawTextLink takes the same text box as DrawText plus a hyperlink string attached to the
        /// drawn area.
        /// </summary>
        [DispId(425)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawTextLink([In()] [MarshalAs(UnmanagedType.BStr)] string text, [In()] int x, [In()] int y, [In()] int width, [In()] int height, [In()] [MarshalAs(UnmanagedType.BStr)] string hyperLink);
        
        [DispId(426)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DrawPictureLink([In()] [MarshalAs(UnmanagedType.Interface)] stdole.StdPicture Picture, [In()] int left, [In()] int top, [In()] int width, [In()] int height, [In()] [MarshalAs(UnmanagedType.BStr)] string hyperLink);
        
        /// <summary>
        /// r1 and r2 are passed as raw pointers with no marshaling, so the caller must keep the
        /// memory they point to valid for the whole call. The device context is passed as a 32-bit
        /// int via the OLE_HANDLE alias.
        /// </summary>
        [DispId(460)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void _ExtRender([In()] [ComAliasName("stdole.OLE_HANDLE")] int hDC, IntPtr r1, IntPtr r2, [In()] double lx, [In()] double ly, [In()] int pMode);
        
        /// <summary>
        /// UnmanagedType.Struct makes each out value a VARIANT, which arrives as a boxed object.
        /// The declaration does not fix the boxed type, so callers should convert the value rather
        /// than assume a particular cast.
        /// </summary>
        [DispId(491)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MeasureText([In()] [MarshalAs(UnmanagedType.BStr)] string text, [MarshalAs(UnmanagedType.Struct)] out object width, [MarshalAs(UnmanagedType.Struct)] out object height);
    }
}
