/*
 * Declares the .NET side of the viewer's COM types so that the interop code can compile against
 * them and call the component. Coclass interfaces pair a default interface with a class, so C#
 * code can write new ARViewer2() and get back an ARViewer2Class instance typed as the interface.
 * Event subscription flows from IARViewerEvents_Event through its ComEventInterface attribute to
 * IARViewerEvents_EventProvider. That provider's explicit event accessors forward each handler to
 * an add_ or remove_ method of the same name. Property access goes through IARViewer or
 * ARViewer2Class, whose runtime-supplied accessors reach the component by DispId, so both lists
 * must give each property the same DispId and type.
 */
namespace DDActiveReportsViewer2
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    // Declarations the interop files use but do not hold. Coclass interfaces take the GUID of the
    // default interface they extend and name their class where the files hold one; types whose
    // GUID, members or values the files do not show are declared without them.

    [ComImport, Guid("00C7C2A1-8B82-11D1-8B57-00A0C98CD92B"), CoClass(typeof(ARViewer2Class))]
    public interface ARViewer2 : IARViewer, IARViewerEvents_Event
    {
    }

    /// <summary>
    /// Because of the CoClass attribute, new Canvas() in C# creates a CanvasClass and returns it as
    /// Canvas. The empty body means every callable member comes from ICanvas.
    /// </summary>
    [ComImport, Guid("92182371-0531-11D1-A92F-0060081C43D9"), CoClass(typeof(CanvasClass))]
    public interface Canvas : ICanvas
    {
    }

    /// <summary>
    /// As with Canvas, new DDToolBar() yields a DDToolBarClass. IARViewer.ToolBar also returns this
    /// type, so a toolbar taken from the viewer and one created directly share one interface.
    /// </summary>
    [ComImport, Guid("3CB5B0C3-8CF9-11D1-8B5E-9AD7CD000000"), CoClass(typeof(DDToolBarClass))]
    public interface DDToolBar : IDDToolBar
    {
    }

    /// <summary>
    /// new DDTool() creates a DDToolClass. Since this interface adds nothing, changing what a tool
    /// exposes means changing IDDTool, not this declaration.
    /// </summary>
    [ComImport, Guid("FA0BFF23-8D3D-11D1-8B5E-9AD7CD000000"), CoClass(typeof(DDToolClass))]
    public interface DDTool : IDDTool
    {
    }

    /// <summary>
    /// new DDTools() creates a DDToolsClass, and its members are those of IDDTools.
    /// </summary>
    [ComImport, Guid("FA0BFF20-8D3D-11D1-8B5E-9AD7CD000000"), CoClass(typeof(DDToolsClass))]
    public interface DDTools : IDDTools
    {
    }

    /// <summary>
    /// new History() creates a HistoryClass. As with the others, a cast on the COM object queries
    /// for the GUID on this attribute, not for the interface's name.
    /// </summary>
    [ComImport, Guid("057F8DD0-67B3-11D1-AA5F-0060081C43D9"), CoClass(typeof(HistoryClass))]
    public interface History : IHistory
    {
    }

    /// <summary>
    /// No class of its own is declared, so no CoClass attribute.
    /// </summary>
    [ComImport, Guid("4AB670E3-96C7-11D1-8B77-3C346B000000")]
    public interface Pages : IPages
    {
    }

    /// <summary>
    /// IToc.Item returns it; its own interface and GUID are not in these declarations, so it is
    /// an ordinary .NET interface.
    /// </summary>
    public interface TocEntry
    {
    }

    /// <summary>
    /// Passed to the Error event, where the handler answers through it; its GUID and members are
    /// not in these declarations.
    /// </summary>
    public interface ReturnBool
    {
    }

    /// <summary>
    /// The values are fixed by the component and are not in these declarations.
    /// </summary>
    public enum SplitViewTypes
    {
    }

    /// <summary>
    /// The values are fixed by the component and are not in these declarations.
    /// </summary>
    public enum SearchDirectionTypes
    {
    }

    /// <summary>
    /// The .NET event side of IARViewerEvents: IARViewerEvents_EventProvider connects the
    /// handlers to the viewer's connection point.
    /// </summary>
    [ComEventInterface(typeof(IARViewerEvents), typeof(IARViewerEvents_EventProvider)), ComVisible(false)]
    public interface IARViewerEvents_Event
    {
        /// <summary>
        /// Each event name here has to match an explicit implementation in
        /// IARViewerEvents_EventProvider, because that class implements this interface member by
        /// member. Renaming or dropping one here breaks that class's build.
        /// </summary>
        event IARViewerEvents_MouseDownEventHandler MouseDown;
        event IARViewerEvents_MouseMoveEventHandler MouseMove;
        event IARViewerEvents_MouseUpEventHandler MouseUp;
        event IARViewerEvents_DblClickEventHandler DblClick;
        event IARViewerEvents_KeyDownEventHandler KeyDown;
        event IARViewerEvents_KeyPressEventHandler KeyPress;
        event IARViewerEvents_KeyUpEventHandler KeyUp;
        event IARViewerEvents_ToolbarClickEventHandler ToolbarClick;
        /// <summary>
        /// _HyperLinkOld and hyperLink are distinct events with their own add_ and remove_ pairs,
        /// so a handler attached to one is not attached to the other.
        /// </summary>
        event IARViewerEvents__HyperLinkOldEventHandler _HyperLinkOld;
        event IARViewerEvents_LoadCompletedEventHandler LoadCompleted;
        event IARViewerEvents_TOCClickEventHandler TOCClick;
        event IARViewerEvents_TOCSelChangeEventHandler TOCSelChange;
        /// <summary>
        /// Likewise, _ErrorOld and Error are separate events: subscribing to Error alone routes
        /// nothing through the _ErrorOld accessors.
        /// </summary>
        event IARViewerEvents__ErrorOldEventHandler _ErrorOld;
        event IARViewerEvents_PrintAbortedEventHandler PrintAborted;
        event IARViewerEvents_FindProgressEventHandler FindProgress;
        event IARViewerEvents_MouseOverEventHandler MouseOver;
        event IARViewerEvents_hyperLinkEventHandler hyperLink;
        event IARViewerEvents_ZoomChangedEventHandler ZoomChanged;
        event IARViewerEvents_PageModeChangedEventHandler PageModeChanged;
        event IARViewerEvents_ControlLoadedEventHandler ControlLoaded;
        event IARViewerEvents_ErrorEventHandler Error;
    }

    /// <summary>
    /// Each event of IARViewerEvents_Event reaches the provider's add_/remove_ pair of its name.
    /// </summary>
    internal sealed partial class IARViewerEvents_EventProvider
    {
        /// <summary>
        /// Explicit implementation makes these accessors reachable only through an
        /// IARViewerEvents_Event reference, which is how the runtime calls the provider. Code
        /// holding the provider as its own class type sees only the add_ and remove_ methods. Each
        /// accessor does nothing but forward value, so any bookkeeping of handlers happens in those
        /// methods.
        /// </summary>
        event IARViewerEvents_MouseDownEventHandler IARViewerEvents_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event IARViewerEvents_MouseMoveEventHandler IARViewerEvents_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event IARViewerEvents_MouseUpEventHandler IARViewerEvents_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
        event IARViewerEvents_DblClickEventHandler IARViewerEvents_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event IARViewerEvents_KeyDownEventHandler IARViewerEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event IARViewerEvents_KeyPressEventHandler IARViewerEvents_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
        event IARViewerEvents_KeyUpEventHandler IARViewerEvents_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event IARViewerEvents_ToolbarClickEventHandler IARViewerEvents_Event.ToolbarClick { add { add_ToolbarClick(value); } remove { remove_ToolbarClick(value); } }
        /// <summary>
        /// The leading underscore of _HyperLinkOld carries into the method names as a double
        /// underscore, add__HyperLinkOld, because the prefix add_ is joined to the event name as it
        /// stands.
        /// </summary>
        event IARViewerEvents__HyperLinkOldEventHandler IARViewerEvents_Event._HyperLinkOld { add { add__HyperLinkOld(value); } remove { remove__HyperLinkOld(value); } }
        event IARViewerEvents_LoadCompletedEventHandler IARViewerEvents_Event.LoadCompleted { add { add_LoadCompleted(value); } remove { remove_LoadCompleted(value); } }
        event IARViewerEvents_TOCClickEventHandler IARViewerEvents_Event.TOCClick { add { add_TOCClick(value); } remove { remove_TOCClick(value); } }
        event IARViewerEvents_TOCSelChangeEventHandler IARViewerEvents_Event.TOCSelChange { add { add_TOCSelChange(value); } remove { remove_TOCSelChange(value); } }
        /// <summary>
        /// The same double underscore appears for _ErrorOld, giving add__ErrorOld and
        /// remove__ErrorOld.
        /// </summary>
        event IARViewerEvents__ErrorOldEventHandler IARViewerEvents_Event._ErrorOld { add { add__ErrorOld(value); } remove { remove__ErrorOld(value); } }
        event IARViewerEvents_PrintAbortedEventHandler IARViewerEvents_Event.PrintAborted { add { add_PrintAborted(value); } remove { remove_PrintAborted(value); } }
        event IARViewerEvents_FindProgressEventHandler IARViewerEvents_Event.FindProgress { add { add_FindProgress(value); } remove { remove_FindProgress(value); } }
        event IARViewerEvents_MouseOverEventHandler IARViewerEvents_Event.MouseOver { add { add_MouseOver(value); } remove { remove_MouseOver(value); } }
        /// <summary>
        /// hyperLink keeps its lower-case first letter in add_hyperLink and remove_hyperLink, and
        /// the method names must match that spelling exactly.
        /// </summary>
        event IARViewerEvents_hyperLinkEventHandler IARViewerEvents_Event.hyperLink { add { add_hyperLink(value); } remove { remove_hyperLink(value); } }
        event IARViewerEvents_ZoomChangedEventHandler IARViewerEvents_Event.ZoomChanged { add { add_ZoomChanged(value); } remove { remove_ZoomChanged(value); } }
        event IARViewerEvents_PageModeChangedEventHandler IARViewerEvents_Event.PageModeChanged { add { add_PageModeChanged(value); } remove { remove_PageModeChanged(value); } }
        event IARViewerEvents_ControlLoadedEventHandler IARViewerEvents_Event.ControlLoaded { add { add_ControlLoaded(value); } remove { remove_ControlLoaded(value); } }
        /// <summary>
        /// The provider forwards all twenty-one events of IARViewerEvents_Event, one line each, so
        /// any event added to that interface needs a matching line here.
        /// </summary>
        event IARViewerEvents_ErrorEventHandler IARViewerEvents_Event.Error { add { add_Error(value); } remove { remove_Error(value); } }
    }

    /// <summary>
    /// The coclass's events, which the runtime connects through IARViewerEvents_EventProvider.
    /// </summary>
    public partial class ARViewer2Class
    {
        /// <summary>
        /// The method target puts MethodImpl on the add and remove accessors rather than on the
        /// event itself, so the runtime supplies both accessors. That is what lets an extern event
        /// have no body here, and virtual keeps them overridable.
        /// </summary>
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_MouseDownEventHandler MouseDown;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_MouseMoveEventHandler MouseMove;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_MouseUpEventHandler MouseUp;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_DblClickEventHandler DblClick;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_KeyDownEventHandler KeyDown;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_KeyPressEventHandler KeyPress;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_KeyUpEventHandler KeyUp;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_ToolbarClickEventHandler ToolbarClick;
        /// <summary>
        /// _HyperLinkOld sits alongside hyperLink, and _ErrorOld alongside Error, matching the
        /// interface's event list one for one.
        /// </summary>
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents__HyperLinkOldEventHandler _HyperLinkOld;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_LoadCompletedEventHandler LoadCompleted;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_TOCClickEventHandler TOCClick;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_TOCSelChangeEventHandler TOCSelChange;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents__ErrorOldEventHandler _ErrorOld;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_PrintAbortedEventHandler PrintAborted;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_FindProgressEventHandler FindProgress;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_MouseOverEventHandler MouseOver;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_hyperLinkEventHandler hyperLink;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_ZoomChangedEventHandler ZoomChanged;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_PageModeChangedEventHandler PageModeChanged;
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_ControlLoadedEventHandler ControlLoaded;
        /// <summary>
        /// The class lists the same twenty-one event names and delegate types as
        /// IARViewerEvents_Event, in the same order.
        /// </summary>
        [method: MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern event IARViewerEvents_ErrorEventHandler Error;
    }

    /// <summary>
    /// The wire form of a GDI handle (wtypes.idl): fContext tells which member of the union
    /// that follows it holds the handle.
    /// </summary>
    [StructLayout(LayoutKind.Explicit, Pack = 4)]
    public struct RemotableHandle
    {
        /// <summary>
        /// With explicit layout the struct takes 8 bytes: fContext fills the first four, and
        /// hInproc and hRemote share the four after it.
        /// </summary>
        [FieldOffset(0)]
        public int fContext;
        /// <summary>
        /// hInproc and hRemote both sit at offset 4, so writing either one overwrites the other.
        /// </summary>
        [FieldOffset(4)]
        public int hInproc;
        [FieldOffset(4)]
        public int hRemote;
    }

    /// <summary>
    /// The Unicode font metrics of wingdi.h, filled by IDDFont.QueryTextMetrics.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct TEXTMETRICW
    {
        /// <summary>
        /// Sequential layout places fields in declaration order, so order and types must mirror the
        /// native struct exactly. Eleven 4-byte ints fill offsets 0 to 43, four 2-byte characters
        /// fill 44 to 51 and five bytes fill 52 to 56, and Pack = 4 pads the total to 60 bytes.
        /// Reordering or retyping any field shifts every later one.
        /// </summary>
        public int tmHeight;
        /// <summary>
        /// Under GDI's rule tmHeight equals tmAscent plus tmDescent, so a font with ascent 13 and
        /// descent 3 reports a height of 16.
        /// </summary>
        public int tmAscent;
        public int tmDescent;
        public int tmInternalLeading;
        public int tmExternalLeading;
        public int tmAveCharWidth;
        public int tmMaxCharWidth;
        public int tmWeight;
        public int tmOverhang;
        public int tmDigitizedAspectX;
        public int tmDigitizedAspectY;
        /// <summary>
        /// The WCHAR values are held as ushort, so (char)tmFirstChar gives the first character the
        /// font defines.
        /// </summary>
        public ushort tmFirstChar;
        public ushort tmLastChar;
        public ushort tmDefaultChar;
        public ushort tmBreakChar;
        /// <summary>
        /// Each of these flags is one byte where zero means off and any nonzero value means on, so
        /// test them against zero rather than against 1.
        /// </summary>
        public byte tmItalic;
        public byte tmUnderlined;
        public byte tmStruckOut;
        public byte tmPitchAndFamily;
        public byte tmCharSet;
    }

    /// <summary>
    /// The viewer's properties, which AxARViewer2 reads and sets through IARViewer; each DispId is
    /// the one AxARViewer2 gives the property. Their vtable places among the methods of
    /// Interop.DDActiveReportsViewer2.Classes.cs are not in these declarations: here they follow them.
    /// </summary>
    public partial interface IARViewer
    {
        /// <summary>
        /// -504 and -501 are the standard OLE stock-property DispIds for BorderStyle and BackColor,
        /// which is why they are negative while the viewer's own properties use small positive
        /// numbers. The get and set share one DispId because IDispatch tells a read from a write by
        /// invoke kind, not by number.
        /// </summary>
        [DispId(-504)]
        short BorderStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)]
            [param: In]
            set;
        }

        /// <summary>
        /// Zoom is a 16-bit value passed straight through, and nothing on this side checks its
        /// range before the component receives it.
        /// </summary>
        [DispId(1)]
        short Zoom
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            [param: In]
            set;
        }

        /// <summary>
        /// In COM interop a bool property travels as VARIANT_BOOL, so true reaches the component as
        /// -1 and false as 0.
        /// </summary>
        [DispId(2)]
        bool ToolbarVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            [param: In]
            set;
        }

        /// <summary>
        /// As the stock BackColor, this uint is an OLE_COLOR. The low three bytes hold red, green
        /// and blue from the lowest byte up, so pure red is 0x000000FF and pure blue 0x00FF0000,
        /// while a high byte of 0x80 marks a system color index instead.
        /// </summary>
        [DispId(-501)]
        uint BackColor
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)]
            [param: In]
            set;
        }

        /// <summary>
        /// PaperColor uses the same uint type as BackColor but has its own DispId 3, so each color
        /// is addressed separately.
        /// </summary>
        [DispId(3)]
        uint PaperColor
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            [param: In]
            set;
        }

        /// <summary>
        /// Read-only: with no setter, assigning ToolBar fails at compile time. The getter wraps the
        /// returned interface pointer in a runtime-callable wrapper typed as DDToolBar.
        /// </summary>
        [DispId(6)]
        DDToolBar ToolBar
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(20)]
        bool TOCVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            [param: In]
            set;
        }

        /// <summary>
        /// Pages has no CoClass, so code cannot create one with new and gets an instance from this
        /// getter.
        /// </summary>
        [DispId(190)]
        Pages Pages
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(190)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// The BStr marshaling applies both ways: the getter turns the returned BSTR into a .NET
        /// string, and the setter passes a null string as a null BSTR.
        /// </summary>
        [DispId(191)]
        string DataPath
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(191)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(191)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Printer, like Pages, carries no CoClass, so this getter is how a caller obtains one.
        /// </summary>
        [DispId(192)]
        Printer Printer
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(192)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(193)]
        int TOCWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(193)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(193)]
            [param: In]
            set;
        }

        [DispId(194)]
        bool TOCEnabled
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(194)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(194)]
            [param: In]
            set;
        }

        /// <summary>
        /// TOC names both the property and its type. In a type position inside IARViewer the bare
        /// name TOC still means the interface, which is why the declaration compiles.
        /// </summary>
        [DispId(195)]
        TOC TOC
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(195)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// ViewerStatus has no named members, so a status read prints as a bare number; compare it
        /// by casting to int.
        /// </summary>
        [DispId(196)]
        ViewerStatus Status
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(196)]
            get;
        }

        [DispId(198)]
        bool UseSourcePrinter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(198)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(198)]
            [param: In]
            set;
        }

        [DispId(206)]
        bool RulerVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(206)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(206)]
            [param: In]
            set;
        }

        /// <summary>
        /// The DispIds skip numbers (196, 198, 206, 219). IDispatch finds each member by its
        /// DispId, so the gaps cause no trouble as long as each number matches the one the
        /// component uses.
        /// </summary>
        [DispId(219)]
        bool AllowSplitter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(219)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(219)]
            [param: In]
            set;
        }
    }

    public partial class ARViewer2Class
    {
        /// <summary>
        /// Each property in ARViewer2Class repeats the IARViewer property of the same name with the
        /// same DispId and type. If the two ever differed, a call through the class and a call
        /// through the interface would reach different members of the component. virtual extern
        /// with InternalCall leaves the accessor bodies to the runtime.
        /// </summary>
        [DispId(-504)]
        public virtual extern short BorderStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-504)]
            [param: In]
            set;
        }

        [DispId(1)]
        public virtual extern short Zoom
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
            [param: In]
            set;
        }

        [DispId(2)]
        public virtual extern bool ToolbarVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
            [param: In]
            set;
        }

        [DispId(-501)]
        public virtual extern uint BackColor
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(-501)]
            [param: In]
            set;
        }

        [DispId(3)]
        public virtual extern uint PaperColor
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
            [param: In]
            set;
        }

        /// <summary>
        /// This has the same read-only shape as IARViewer.ToolBar: no setter, and the returned
        /// pointer is wrapped as DDToolBar.
        /// </summary>
        [DispId(6)]
        public virtual extern DDToolBar ToolBar
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(20)]
        public virtual extern bool TOCVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
            [param: In]
            set;
        }

        [DispId(190)]
        public virtual extern Pages Pages
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(190)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Both accessors carry BStr marshaling, matching the interface so that the class and the
        /// interface agree on how the string crosses.
        /// </summary>
        [DispId(191)]
        public virtual extern string DataPath
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(191)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(191)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(192)]
        public virtual extern Printer Printer
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(192)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(193)]
        public virtual extern int TOCWidth
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(193)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(193)]
            [param: In]
            set;
        }

        [DispId(194)]
        public virtual extern bool TOCEnabled
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(194)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(194)]
            [param: In]
            set;
        }

        [DispId(195)]
        public virtual extern TOC TOC
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(195)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Get-only, as on IARViewer, so Status cannot be set from .NET code.
        /// </summary>
        [DispId(196)]
        public virtual extern ViewerStatus Status
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(196)]
            get;
        }

        [DispId(198)]
        public virtual extern bool UseSourcePrinter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(198)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(198)]
            [param: In]
            set;
        }

        [DispId(206)]
        public virtual extern bool RulerVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(206)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(206)]
            [param: In]
            set;
        }

        [DispId(219)]
        public virtual extern bool AllowSplitter
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(219)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(219)]
            [param: In]
            set;
        }
    }

    /// <summary>
    /// With no CoClass, new Printer() does not compile; an instance arrives through
    /// IARViewer.Printer, and its members come from IPrinter.
    /// </summary>
    [ComImport, Guid("5C210E00-F309-11D0-A8E9-00A0C90F29FC")]
    public interface Printer : IPrinter
    {
    }

    /// <summary>
    /// TOC likewise has no CoClass, so the way in is IARViewer.TOC, and its members come from IToc.
    /// </summary>
    [ComImport, Guid("D02701A1-67B1-11D1-AA5F-0060081C43D9")]
    public interface TOC : IToc
    {
    }

    /// <summary>
    /// What IARViewer.Status returns. The values are fixed by the component and are not in these
    /// declarations.
    /// </summary>
    public enum ViewerStatus
    {
    }
}
