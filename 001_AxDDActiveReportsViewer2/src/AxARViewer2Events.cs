/*
 * Each handler method of the multicaster packs the viewer's parameters into a new argument object,
 * or a new EventArgs when the event has none. It hands that object to the matching RaiseOn method
 * of the owning AxARViewer2, with that control as sender. For parameters the viewer declared ref
 * or out, it then copies the field back into the parameter. Only KeyDown, KeyPress, KeyUp,
 * hyperLink and _ErrorOld copy anything back, so in the other events assigning a field changes
 * nothing the viewer sees. Argument objects are created per call and never reused, so one kept by
 * a handler keeps its own values.
 */
namespace AxDDActiveReportsViewer2 {
    // The event side of AxARViewer2: a handler type and an argument class for each viewer event
    // with arguments (fields named after the event's parameters), and the multicaster that
    // receives the viewer's events and raises them on the control.

    public delegate void IARViewerEvents_MouseDownEventHandler(object sender, IARViewerEvents_MouseDownEvent e);

    /// <summary>
    /// x and y are copied unchanged from the viewer's call and no unit conversion happens here;
    /// button and shift are the viewer's 16-bit codes.
    /// </summary>
    public class IARViewerEvents_MouseDownEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public IARViewerEvents_MouseDownEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void IARViewerEvents_MouseMoveEventHandler(object sender, IARViewerEvents_MouseMoveEvent e);

    /// <summary>
    /// Same field layout as MouseDown, and a fresh instance is built for every move the viewer
    /// reports, so allocation follows mouse traffic.
    /// </summary>
    public class IARViewerEvents_MouseMoveEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public IARViewerEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void IARViewerEvents_MouseUpEventHandler(object sender, IARViewerEvents_MouseUpEvent e);

    /// <summary>
    /// None of the mouse fields are read back, so changing them in a handler has no effect on the
    /// viewer.
    /// </summary>
    public class IARViewerEvents_MouseUpEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public IARViewerEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void IARViewerEvents_KeyDownEventHandler(object sender, IARViewerEvents_KeyDownEvent e);

    /// <summary>
    /// keyCode is read back after the handlers run, so setting it changes what the viewer receives.
    /// shift is copied in only.
    /// </summary>
    public class IARViewerEvents_KeyDownEvent {
        public short keyCode;
        public short shift;

        /// <summary>
        /// Captures the incoming ref value; the multicaster later reads the field, not this
        /// constructor argument, when it writes back.
        /// </summary>
        public IARViewerEvents_KeyDownEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public delegate void IARViewerEvents_KeyPressEventHandler(object sender, IARViewerEvents_KeyPressEvent e);

    /// <summary>
    /// keyAscii is the one field of this event copied back, so a handler can replace the character
    /// the viewer goes on to use.
    /// </summary>
    public class IARViewerEvents_KeyPressEvent {
        public short keyAscii;

        public IARViewerEvents_KeyPressEvent(short keyAscii) {
            this.keyAscii = keyAscii;
        }
    }

    public delegate void IARViewerEvents_KeyUpEventHandler(object sender, IARViewerEvents_KeyUpEvent e);

    /// <summary>
    /// Same write-back rule as KeyDown: keyCode returns to the viewer and shift does not.
    /// </summary>
    public class IARViewerEvents_KeyUpEvent {
        public short keyCode;
        public short shift;

        public IARViewerEvents_KeyUpEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public delegate void IARViewerEvents_ToolbarClickEventHandler(object sender, IARViewerEvents_ToolbarClickEvent e);

    /// <summary>
    /// tool holds the interop DDTool the viewer passed, which is shared with the viewer and not
    /// copied.
    /// </summary>
    public class IARViewerEvents_ToolbarClickEvent {
        public DDActiveReportsViewer2.DDTool tool;

        public IARViewerEvents_ToolbarClickEvent(DDActiveReportsViewer2.DDTool tool) {
            this.tool = tool;
        }
    }

    public delegate void IARViewerEvents__HyperLinkOldEventHandler(object sender, IARViewerEvents__HyperLinkOldEvent e);

    /// <summary>
    /// linkText is one-way: unlike hyperLink's link field, it is never copied back to the viewer.
    /// </summary>
    public class IARViewerEvents__HyperLinkOldEvent {
        public short button;
        public string linkText;

        public IARViewerEvents__HyperLinkOldEvent(short button, string linkText) {
            this.button = button;
            this.linkText = linkText;
        }
    }

    public delegate void IARViewerEvents_TOCClickEventHandler(object sender, IARViewerEvents_TOCClickEvent e);

    /// <summary>
    /// button, itemIndex and flags are copied in only.
    /// </summary>
    public class IARViewerEvents_TOCClickEvent {
        public short button;
        public int itemIndex;
        public int flags;

        public IARViewerEvents_TOCClickEvent(short button, int itemIndex, int flags) {
            this.button = button;
            this.itemIndex = itemIndex;
            this.flags = flags;
        }
    }

    public delegate void IARViewerEvents_TOCSelChangeEventHandler(object sender, IARViewerEvents_TOCSelChangeEvent e);

    public class IARViewerEvents_TOCSelChangeEvent {
        public int itemIndex;

        public IARViewerEvents_TOCSelChangeEvent(int itemIndex) {
            this.itemIndex = itemIndex;
        }
    }

    public delegate void IARViewerEvents__ErrorOldEventHandler(object sender, IARViewerEvents__ErrorOldEvent e);

    /// <summary>
    /// The fields mirror the viewer's error parameters. Only cancelDisplay flows back, through the
    /// out parameter of _ErrorOld.
    /// </summary>
    public class IARViewerEvents__ErrorOldEvent {
        public short number;
        public string description;
        public int scode;
        public string source;
        public string helpFile;
        public int helpContext;
        /// <summary>
        /// Starts false because the viewer's out parameter brings no value in. Whatever value it
        /// holds after all handlers return becomes the result.
        /// </summary>
        public bool cancelDisplay;

        public IARViewerEvents__ErrorOldEvent(short number, string description, int scode, string source, string helpFile, int helpContext, bool cancelDisplay) {
            this.number = number;
            this.description = description;
            this.scode = scode;
            this.source = source;
            this.helpFile = helpFile;
            this.helpContext = helpContext;
            this.cancelDisplay = cancelDisplay;
        }
    }

    public delegate void IARViewerEvents_FindProgressEventHandler(object sender, IARViewerEvents_FindProgressEvent e);

    public class IARViewerEvents_FindProgressEvent {
        public DDActiveReportsViewer2.FindResults result;

        public IARViewerEvents_FindProgressEvent(DDActiveReportsViewer2.FindResults result) {
            this.result = result;
        }
    }

    public delegate void IARViewerEvents_MouseOverEventHandler(object sender, IARViewerEvents_MouseOverEvent e);

    /// <summary>
    /// pageX, pageY and hyperLink are copied in only, like the other mouse arguments.
    /// </summary>
    public class IARViewerEvents_MouseOverEvent {
        public int pageX;
        public int pageY;
        public string hyperLink;

        public IARViewerEvents_MouseOverEvent(int pageX, int pageY, string hyperLink) {
            this.pageX = pageX;
            this.pageY = pageY;
            this.hyperLink = hyperLink;
        }
    }

    public delegate void IARViewerEvents_hyperLinkEventHandler(object sender, IARViewerEvents_hyperLinkEvent e);

    /// <summary>
    /// link is read back after the handlers, so a handler can redirect the navigation target. The
    /// test changes informe.rdf to otro.rdf and the caller's string ends up as otro.rdf.
    /// </summary>
    public class IARViewerEvents_hyperLinkEvent {
        public short button;
        public string link;

        public IARViewerEvents_hyperLinkEvent(short button, string link) {
            this.button = button;
            this.link = link;
        }
    }

    public delegate void IARViewerEvents_PageModeChangedEventHandler(object sender, IARViewerEvents_PageModeChangedEvent e);

    public class IARViewerEvents_PageModeChangedEvent {
        public bool multiplePage;

        public IARViewerEvents_PageModeChangedEvent(bool multiplePage) {
            this.multiplePage = multiplePage;
        }
    }

    public delegate void IARViewerEvents_ErrorEventHandler(object sender, IARViewerEvents_ErrorEvent e);

    /// <summary>
    /// cancelDisplay here is the viewer's ReturnBool object itself, not a copied bool. Assigning a
    /// different object to the field reaches nothing, because Error copies nothing back.
    /// </summary>
    public class IARViewerEvents_ErrorEvent {
        public short number;
        public string description;
        public int scode;
        public string source;
        public string helpFile;
        public int helpContext;
        public DDActiveReportsViewer2.ReturnBool cancelDisplay;

        public IARViewerEvents_ErrorEvent(short number, string description, int scode, string source, string helpFile, int helpContext, DDActiveReportsViewer2.ReturnBool cancelDisplay) {
            this.number = number;
            this.description = description;
            this.scode = scode;
            this.source = source;
            this.helpFile = helpFile;
            this.helpContext = helpContext;
            this.cancelDisplay = cancelDisplay;
        }
    }

    /// <summary>
    /// Receives the viewer's events through the connection point AxARViewer2.CreateSink opens and
    /// raises each one on the control. Arguments the viewer passes by reference go back with the
    /// value the handlers left in the event's fields.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxARViewer2EventMulticaster : DDActiveReportsViewer2.IARViewerEvents {
        
        /// <summary>
        /// The control every event is raised on and passed as sender. It is set once by the
        /// constructor.
        /// </summary>
        private AxARViewer2 parent;
        
        /// <summary>
        /// Needs no running ActiveX control, which is why the test can build one over a fresh
        /// AxARViewer2 and call its methods through IARViewerEvents directly.
        /// </summary>
        public AxARViewer2EventMulticaster(AxARViewer2 parent) {
            this.parent = parent;
        }

        public virtual void MouseDown(short button, short shift, int x, int y) {
            IARViewerEvents_MouseDownEvent e = new IARViewerEvents_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(this.parent, e);
        }

        public virtual void MouseMove(short button, short shift, int x, int y) {
            IARViewerEvents_MouseMoveEvent e = new IARViewerEvents_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(this.parent, e);
        }

        public virtual void MouseUp(short button, short shift, int x, int y) {
            IARViewerEvents_MouseUpEvent e = new IARViewerEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(this.parent, e);
        }

        /// <summary>
        /// Parameterless events get a new EventArgs each time rather than a shared empty instance.
        /// </summary>
        public virtual void DblClick() {
            global::System.EventArgs e = new global::System.EventArgs();
            this.parent.RaiseOnDblClick(this.parent, e);
        }

        /// <summary>
        /// The order is needed: keyCode is overwritten only after RaiseOnKeyDownEvent returns, so
        /// every handler's change is in place. Trace: 65 comes in, a handler sets e.keyCode to 0,
        /// and the viewer's keyCode becomes 0.
        /// </summary>
        public virtual void KeyDown(ref short keyCode, short shift) {
            IARViewerEvents_KeyDownEvent e = new IARViewerEvents_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(this.parent, e);
            keyCode = e.keyCode;
        }

        public virtual void KeyPress(ref short keyAscii) {
            IARViewerEvents_KeyPressEvent e = new IARViewerEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(this.parent, e);
            keyAscii = e.keyAscii;
        }

        /// <summary>
        /// Same sequence as KeyDown, so a change made on key-down is not carried into this key-up's
        /// argument.
        /// </summary>
        public virtual void KeyUp(ref short keyCode, short shift) {
            IARViewerEvents_KeyUpEvent e = new IARViewerEvents_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(this.parent, e);
            keyCode = e.keyCode;
        }

        public virtual void ToolbarClick(DDActiveReportsViewer2.DDTool tool) {
            IARViewerEvents_ToolbarClickEvent e = new IARViewerEvents_ToolbarClickEvent(tool);
            this.parent.RaiseOnToolbarClick(this.parent, e);
        }

        public virtual void _HyperLinkOld(short button, string linkText) {
            IARViewerEvents__HyperLinkOldEvent e = new IARViewerEvents__HyperLinkOldEvent(button, linkText);
            this.parent.RaiseOn_HyperLinkOld(this.parent, e);
        }

        public virtual void LoadCompleted() {
            global::System.EventArgs e = new global::System.EventArgs();
            this.parent.RaiseOnLoadCompleted(this.parent, e);
        }

        public virtual void TOCClick(short button, int itemIndex, int flags) {
            IARViewerEvents_TOCClickEvent e = new IARViewerEvents_TOCClickEvent(button, itemIndex, flags);
            this.parent.RaiseOnTOCClick(this.parent, e);
        }

        public virtual void TOCSelChange(int itemIndex) {
            IARViewerEvents_TOCSelChangeEvent e = new IARViewerEvents_TOCSelChangeEvent(itemIndex);
            this.parent.RaiseOnTOCSelChange(this.parent, e);
        }

        /// <summary>
        /// The argument is seeded with false because an out parameter has no input. If no handler
        /// sets cancelDisplay, the viewer receives false; the test's handler sets true and cancelar
        /// comes back true.
        /// </summary>
        public virtual void _ErrorOld(short number, string description, int scode, string source, string helpFile, int helpContext, out bool cancelDisplay) {
            IARViewerEvents__ErrorOldEvent e = new IARViewerEvents__ErrorOldEvent(number, description, scode, source, helpFile, helpContext, false);
            this.parent.RaiseOn_ErrorOld(this.parent, e);
            cancelDisplay = e.cancelDisplay;
        }

        public virtual void PrintAborted() {
            global::System.EventArgs e = new global::System.EventArgs();
            this.parent.RaiseOnPrintAborted(this.parent, e);
        }

        public virtual void FindProgress(DDActiveReportsViewer2.FindResults result) {
            IARViewerEvents_FindProgressEvent e = new IARViewerEvents_FindProgressEvent(result);
            this.parent.RaiseOnFindProgress(this.parent, e);
        }

        public virtual void MouseOver(int pageX, int pageY, string hyperLink) {
            IARViewerEvents_MouseOverEvent e = new IARViewerEvents_MouseOverEvent(pageX, pageY, hyperLink);
            this.parent.RaiseOnMouseOver(this.parent, e);
        }

        /// <summary>
        /// Trace: link is informe.rdf, a handler assigns otro.rdf, and the ref string the viewer
        /// passed now holds otro.rdf.
        /// </summary>
        public virtual void hyperLink(short button, ref string link) {
            IARViewerEvents_hyperLinkEvent e = new IARViewerEvents_hyperLinkEvent(button, link);
            this.parent.RaiseOnhyperLink(this.parent, e);
            link = e.link;
        }

        /// <summary>
        /// The example form does not use this path: it subscribes to ZoomChanged on the interop
        /// event interface it gets from GetOcx.
        /// </summary>
        public virtual void ZoomChanged() {
            global::System.EventArgs e = new global::System.EventArgs();
            this.parent.RaiseOnZoomChanged(this.parent, e);
        }

        public virtual void PageModeChanged(bool multiplePage) {
            IARViewerEvents_PageModeChangedEvent e = new IARViewerEvents_PageModeChangedEvent(multiplePage);
            this.parent.RaiseOnPageModeChanged(this.parent, e);
        }

        /// <summary>
        /// Parameterless like DblClick and LoadCompleted, so only the fact that the event happened
        /// is forwarded.
        /// </summary>
        public virtual void ControlLoaded() {
            global::System.EventArgs e = new global::System.EventArgs();
            this.parent.RaiseOnControlLoaded(this.parent, e);
        }

        /// <summary>
        /// Unlike _ErrorOld, nothing is written back: cancelDisplay travels as the ReturnBool
        /// object and the method returns right after raising.
        /// </summary>
        public virtual void Error(short number, string description, int scode, string source, string helpFile, int helpContext, DDActiveReportsViewer2.ReturnBool cancelDisplay) {
            IARViewerEvents_ErrorEvent e = new IARViewerEvents_ErrorEvent(number, description, scode, source, helpFile, helpContext, cancelDisplay);
            this.parent.RaiseOnError(this.parent, e);
        }
    }
}
