/*
 * Hosts an ActiveX report viewer inside a Windows Forms AxHost so that .NET code can put it on a
 * form, set and read its properties, call its methods and handle its events. The base constructor
 * passes the class id, and AxHost creates the COM object from it. AxHost then calls
 * AttachInterfaces, which casts that object to IARViewer and stores it in ocx. It also calls
 * CreateSink, which connects a multicaster holding a reference to this wrapper to the control's
 * IARViewerEvents connection point. Nearly every property and method checks ocx, throws
 * InvalidActiveXStateException while it is null, and otherwise forwards the call unchanged. The
 * internal RaiseOn methods fire the matching .NET events, and DetachSink removes the event
 * connection.
 */
namespace AxDDActiveReportsViewer2 {
    /// <summary>
    /// DefaultProperty makes ReportSource the entry the property grid selects first. ClsidAttribute
    /// carries the same class id that the constructor hands to AxHost.
    /// </summary>
    [global::System.ComponentModel.DefaultProperty("ReportSource")]
    [global::System.ComponentModel.DesignTimeVisible(true)]
    [global::System.Windows.Forms.AxHost.ClsidAttribute("{8569d715-ff88-44ba-8d1d-ad3e59543dde}")]
    public class AxARViewer2 : global::System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed COM interface of the hosted control. It is null until AttachInterfaces succeeds,
        /// and every guarded member below tests it before doing anything.
        /// </summary>
        private DDActiveReportsViewer2.IARViewer ocx;
        
        /// <summary>
        /// Sink object passed to the connection point in CreateSink; it is built with a reference
        /// to this wrapper.
        /// </summary>
        private AxARViewer2EventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle to the event connection made in CreateSink, used by DetachSink to disconnect. It
        /// stays null if CreateSink failed before the cookie was assigned.
        /// </summary>
        private global::System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The id is given without braces; AxHost creates the COM control from it.
        /// </summary>
        public AxARViewer2() : 
                base("8569d715-ff88-44ba-8d1d-ad3e59543dde") {
        }
        
        /// <summary>
        /// Hidden keeps the designer from writing this property into form code, so no assignment to
        /// it is emitted at design time.
        /// </summary>
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual object ReportSource {
            // Returns whatever object the control holds as its source; the wrapper neither checks
            // nor converts its type.
            get {
                if ((this.ocx == null)) {
                    // Thrown while ocx is null, that is, before AttachInterfaces has run or after
                    // its cast failed. The same guard opens every forwarding property and method
                    // in the class except BackColor.
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("ReportSource", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The interface exposes this property as the accessor methods get_ReportSource and
                // let_ReportSource, not as a C# property, so the wrapper calls those methods
                // directly.
                return this.ocx.get_ReportSource();
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("ReportSource", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // let_ is the by-value put accessor, so the object is handed to the control as
                // given, with no type check on the .NET side.
                this.ocx.let_ReportSource(value);
            }
        }
        
        [global::System.ComponentModel.Bindable(global::System.ComponentModel.BindableSupport.Yes)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-504)]
        public virtual short BorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BorderStyle = value;
            }
        }

        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.ComponentModel.Bindable(global::System.ComponentModel.BindableSupport.Yes)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual short Zoom {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Zoom", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Zoom;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Zoom", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Zoom = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual bool ToolbarVisible {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolbarVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ToolbarVisible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolbarVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ToolbarVisible = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-501)]
        [global::System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [global::System.ComponentModel.Bindable(global::System.ComponentModel.BindableSupport.Yes)]
        [global::System.ComponentModel.Browsable(true)]
        public override global::System.Drawing.Color BackColor {
            get {
                // The value is read from the control only when ocx exists and AxHost's PropsValid
                // reports true. Otherwise the base value is returned, so a read before creation
                // gives the last value set instead of an exception.
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    // Converts the control's OLE_COLOR into a Color. For example, an OLE value of
                    // 0x000000FF has red in its low byte and becomes Color.Red.
                    return GetColorFromOleColor(this.ocx.BackColor);
                }
                return base.BackColor;
            }
            set {
                // The value is stored in the base first, so it is kept even when the control does
                // not yet exist. It is forwarded only if ocx is present.
                base.BackColor = value;
                if ((this.ocx != null)) {
                    // Converts in the opposite direction; for example, Color.Red is sent to the
                    // control as 0x000000FF.
                    this.ocx.BackColor = GetOleColorFromColor(value);
                }
            }
        }
        
        [global::System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.ComponentModel.Bindable(global::System.ComponentModel.BindableSupport.Yes)]
        public virtual global::System.Drawing.Color PaperColor {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperColor", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.PaperColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperColor", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PaperColor = GetOleColorFromColor(value);
            }
        }

        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.ComponentModel.Browsable(false)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual DDActiveReportsViewer2.DDToolBar ToolBar {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("ToolBar", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ToolBar;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual bool TOCVisible {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TOCVisible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TOCVisible = value;
            }
        }
        
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(190)]
        public virtual DDActiveReportsViewer2.Pages Pages {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Pages", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Pages;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(191)]
        public virtual string DataPath {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("DataPath", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataPath;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("DataPath", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataPath = value;
            }
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(192)]
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DDActiveReportsViewer2.Printer Printer {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Printer", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Printer;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(193)]
        public virtual int TOCWidth {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCWidth", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TOCWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCWidth", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TOCWidth = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(194)]
        public virtual bool TOCEnabled {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCEnabled", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TOCEnabled;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOCEnabled", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TOCEnabled = value;
            }
        }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(195)]
        [global::System.ComponentModel.Browsable(false)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DDActiveReportsViewer2.TOC TOC {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("TOC", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TOC;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(196)]
        public virtual DDActiveReportsViewer2.ViewerStatus Status {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Status", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Status;
            }
        }
        
        [global::System.ComponentModel.Bindable(global::System.ComponentModel.BindableSupport.Yes)]
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(198)]
        public virtual bool UseSourcePrinter {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("UseSourcePrinter", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseSourcePrinter;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("UseSourcePrinter", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UseSourcePrinter = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(206)]
        public virtual bool RulerVisible {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("RulerVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RulerVisible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("RulerVisible", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RulerVisible = value;
            }
        }
        
        [global::System.ComponentModel.DesignerSerializationVisibility(global::System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [global::System.Runtime.InteropServices.DispIdAttribute(219)]
        public virtual bool AllowSplitter {
            get {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("AllowSplitter", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AllowSplitter;
            }
            set {
                if ((this.ocx == null)) {
                    throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("AllowSplitter", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AllowSplitter = value;
            }
        }
        
        /// <summary>
        /// The Event suffix keeps MouseDownEvent, MouseMoveEvent, MouseUpEvent and the three Key
        /// events apart from the MouseDown, MouseMove, MouseUp, KeyDown, KeyPress and KeyUp events
        /// that Control already declares.
        /// </summary>
        public event IARViewerEvents_MouseDownEventHandler MouseDownEvent;
        
        public event IARViewerEvents_MouseMoveEventHandler MouseMoveEvent;
        
        public event IARViewerEvents_MouseUpEventHandler MouseUpEvent;
        
        /// <summary>
        /// DblClick carries only EventArgs; the control supplies no extra data for it.
        /// </summary>
        public event global::System.EventHandler DblClick;
        
        public event IARViewerEvents_KeyDownEventHandler KeyDownEvent;
        
        public event IARViewerEvents_KeyPressEventHandler KeyPressEvent;
        
        public event IARViewerEvents_KeyUpEventHandler KeyUpEvent;
        
        public event IARViewerEvents_ToolbarClickEventHandler ToolbarClick;
        
        /// <summary>
        /// _HyperLinkOld and hyperLink are separate events with separate argument types. A handler
        /// on one does not see what is raised on the other.
        /// </summary>
        public event IARViewerEvents__HyperLinkOldEventHandler _HyperLinkOld;
        
        /// <summary>
        /// LoadCompleted, PrintAborted, ZoomChanged and ControlLoaded use a plain EventHandler
        /// because they carry no payload.
        /// </summary>
        public event global::System.EventHandler LoadCompleted;
        
        public event IARViewerEvents_TOCClickEventHandler TOCClick;
        
        public event IARViewerEvents_TOCSelChangeEventHandler TOCSelChange;
        
        /// <summary>
        /// _ErrorOld and Error are likewise two independent events, each with its own argument type
        /// and its own raise method.
        /// </summary>
        public event IARViewerEvents__ErrorOldEventHandler _ErrorOld;
        
        public event global::System.EventHandler PrintAborted;
        
        public event IARViewerEvents_FindProgressEventHandler FindProgress;
        
        public event IARViewerEvents_MouseOverEventHandler MouseOver;
        
        public event IARViewerEvents_hyperLinkEventHandler hyperLink;
        
        public event global::System.EventHandler ZoomChanged;
        
        public event IARViewerEvents_PageModeChangedEventHandler PageModeChanged;
        
        public event global::System.EventHandler ControlLoaded;
        
        public event IARViewerEvents_ErrorEventHandler Error;
        
        /// <summary>
        /// The flag is passed straight to the control, which alone decides whether a print dialog
        /// is shown.
        /// </summary>
        public virtual void PrintReport(bool bDisplayDialog) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintReport", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.PrintReport(bDisplayDialog);
        }

        /// <summary>
        /// Both arguments are forwarded unchanged; the wrapper does not check the text against the
        /// chosen type.
        /// </summary>
        public virtual void Localize(DDActiveReportsViewer2.LocalizeTypes type, string text) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Localize", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Localize(type, text);
        }
        
        /// <summary>
        /// Declared virtual without override, so it hides Control.Refresh. A call through a
        /// Control-typed reference runs the base method and never reaches the viewer.
        /// </summary>
        public virtual void Refresh() {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Refresh", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Refresh();
        }
        
        /// <summary>
        /// Overload with no page argument. It calls the interface method through reflection so that
        /// the page parameter can be left out.
        /// </summary>
        public virtual void CopyPageToClipboard() {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyPageToClipboard", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Missing.Value marks the optional COM argument as omitted, so the control falls back
            // to its own default page.
            object[] args = new object[] {
                    global::System.Reflection.Missing.Value};
            global::System.Type targetType = typeof(DDActiveReportsViewer2.IARViewer);
            // The method is looked up by name on IARViewer and invoked on ocx. Any exception the
            // control throws comes back wrapped in a TargetInvocationException, unlike the direct
            // calls elsewhere in this class.
            global::System.Reflection.MethodInfo methodInfo = targetType.GetMethod("CopyPageToClipboard");
            methodInfo.Invoke(this.ocx, args);
        }
        
        /// <summary>
        /// The page is typed object, so any value the control accepts passes through without
        /// conversion.
        /// </summary>
        public virtual void CopyPageToClipboard(object page) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyPageToClipboard", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CopyPageToClipboard(page);
        }
        
        /// <summary>
        /// All five arguments go to the control unchanged; view selects which split view is
        /// searched.
        /// </summary>
        public virtual void Find(DDActiveReportsViewer2.SplitViewTypes view, string searchText, DDActiveReportsViewer2.SearchDirectionTypes direction, bool matchCase, bool matchWord) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("Find", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Find(view, searchText, direction, matchCase, matchWord);
        }
        
        /// <summary>
        /// Forwards the view selector to the control unchanged; like MultiplePage, it throws while
        /// ocx is null.
        /// </summary>
        public virtual void SinglePage(DDActiveReportsViewer2.SplitViewTypes view) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("SinglePage", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SinglePage(view);
        }
        
        /// <summary>
        /// Rows and columns are shorts passed through unchanged. The wrapper does not check whether
        /// zero or negative counts are allowed.
        /// </summary>
        public virtual void MultiplePage(DDActiveReportsViewer2.SplitViewTypes view, short rows, short cols) {
            if ((this.ocx == null)) {
                throw new global::System.Windows.Forms.AxHost.InvalidActiveXStateException("MultiplePage", global::System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MultiplePage(view, rows, cols);
        }
        
        /// <summary>
        /// AxHost calls this to attach the event sink after the control exists. Without it, none of
        /// the events above would ever be raised.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster gets a reference to this wrapper, so it can reach the internal
                // RaiseOn methods.
                this.eventMulticaster = new AxARViewer2EventMulticaster(this);
                // Finds the IARViewerEvents connection point on ocx and connects the multicaster
                // to it. If ocx is null or the control lacks that point, the exception is
                // swallowed and the events stay silent with no error reported.
                this.cookie = new global::System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DDActiveReportsViewer2.IARViewerEvents));
            }
            catch (global::System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this when the control is torn down, to break the connection made in
        /// CreateSink.
        /// </summary>
        protected override void DetachSink() {
            try {
                // If CreateSink failed and cookie is still null, the resulting exception is
                // discarded, just like any failure from the disconnect itself.
                this.cookie.Disconnect();
            }
            catch (global::System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM object exists, to obtain the typed interface.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // If GetOcx does not return an IARViewer, the cast's exception is swallowed and
                // ocx stays null. The problem then appears later, as InvalidActiveXStateException
                // from the first property or method used.
                this.ocx = ((DDActiveReportsViewer2.IARViewer)(this.GetOcx()));
            }
            catch (global::System.Exception ) {
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can fire it. With no subscribers the call does
        /// nothing, and the sender is passed on as given rather than replaced by this.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, IARViewerEvents_MouseDownEvent e) {
            if ((this.MouseDownEvent != null)) {
                this.MouseDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnMouseMoveEvent(object sender, IARViewerEvents_MouseMoveEvent e) {
            if ((this.MouseMoveEvent != null)) {
                this.MouseMoveEvent(sender, e);
            }
        }
        
        internal void RaiseOnMouseUpEvent(object sender, IARViewerEvents_MouseUpEvent e) {
            if ((this.MouseUpEvent != null)) {
                this.MouseUpEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern, but with plain EventArgs. The null test means an event that nobody has
        /// subscribed to costs only that check.
        /// </summary>
        internal void RaiseOnDblClick(object sender, global::System.EventArgs e) {
            if ((this.DblClick != null)) {
                this.DblClick(sender, e);
            }
        }
        
        internal void RaiseOnKeyDownEvent(object sender, IARViewerEvents_KeyDownEvent e) {
            if ((this.KeyDownEvent != null)) {
                this.KeyDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnKeyPressEvent(object sender, IARViewerEvents_KeyPressEvent e) {
            if ((this.KeyPressEvent != null)) {
                this.KeyPressEvent(sender, e);
            }
        }
        
        internal void RaiseOnKeyUpEvent(object sender, IARViewerEvents_KeyUpEvent e) {
            if ((this.KeyUpEvent != null)) {
                this.KeyUpEvent(sender, e);
            }
        }
        
        internal void RaiseOnToolbarClick(object sender, IARViewerEvents_ToolbarClickEvent e) {
            if ((this.ToolbarClick != null)) {
                this.ToolbarClick(sender, e);
            }
        }
        
        /// <summary>
        /// Raises only _HyperLinkOld; subscribers of hyperLink are not notified by this call.
        /// </summary>
        internal void RaiseOn_HyperLinkOld(object sender, IARViewerEvents__HyperLinkOldEvent e) {
            if ((this._HyperLinkOld != null)) {
                this._HyperLinkOld(sender, e);
            }
        }
        
        internal void RaiseOnLoadCompleted(object sender, global::System.EventArgs e) {
            if ((this.LoadCompleted != null)) {
                this.LoadCompleted(sender, e);
            }
        }
        
        internal void RaiseOnTOCClick(object sender, IARViewerEvents_TOCClickEvent e) {
            if ((this.TOCClick != null)) {
                this.TOCClick(sender, e);
            }
        }
        
        internal void RaiseOnTOCSelChange(object sender, IARViewerEvents_TOCSelChangeEvent e) {
            if ((this.TOCSelChange != null)) {
                this.TOCSelChange(sender, e);
            }
        }
        
        /// <summary>
        /// Raises only _ErrorOld. RaiseOnError below raises the separate Error event.
        /// </summary>
        internal void RaiseOn_ErrorOld(object sender, IARViewerEvents__ErrorOldEvent e) {
            if ((this._ErrorOld != null)) {
                this._ErrorOld(sender, e);
            }
        }
        
        internal void RaiseOnPrintAborted(object sender, global::System.EventArgs e) {
            if ((this.PrintAborted != null)) {
                this.PrintAborted(sender, e);
            }
        }
        
        /// <summary>
        /// Passes the FindProgress arguments through untouched; the wrapper adds no state of its
        /// own between calls.
        /// </summary>
        internal void RaiseOnFindProgress(object sender, IARViewerEvents_FindProgressEvent e) {
            if ((this.FindProgress != null)) {
                this.FindProgress(sender, e);
            }
        }
        
        internal void RaiseOnMouseOver(object sender, IARViewerEvents_MouseOverEvent e) {
            if ((this.MouseOver != null)) {
                this.MouseOver(sender, e);
            }
        }
        
        internal void RaiseOnhyperLink(object sender, IARViewerEvents_hyperLinkEvent e) {
            if ((this.hyperLink != null)) {
                this.hyperLink(sender, e);
            }
        }
        
        internal void RaiseOnZoomChanged(object sender, global::System.EventArgs e) {
            if ((this.ZoomChanged != null)) {
                this.ZoomChanged(sender, e);
            }
        }
        
        /// <summary>
        /// The argument object is handed to the subscribers unchanged, so any fields they set on it
        /// are visible to the caller afterwards.
        /// </summary>
        internal void RaiseOnPageModeChanged(object sender, IARViewerEvents_PageModeChangedEvent e) {
            if ((this.PageModeChanged != null)) {
                this.PageModeChanged(sender, e);
            }
        }
        
        internal void RaiseOnControlLoaded(object sender, global::System.EventArgs e) {
            if ((this.ControlLoaded != null)) {
                this.ControlLoaded(sender, e);
            }
        }
        
        /// <summary>
        /// Last of the raise methods. Like the others, it does nothing when Error has no handlers
        /// attached.
        /// </summary>
        internal void RaiseOnError(object sender, IARViewerEvents_ErrorEvent e) {
            if ((this.Error != null)) {
                this.Error(sender, e);
            }
        }
    }
}
