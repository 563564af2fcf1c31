/*
 * Hosts a COM chart control in Windows Forms. AxXChart holds a typed reference to the control's
 * _DXChart interface and forwards every property, indexed accessor and method to it, throwing
 * InvalidActiveXStateException while that reference is unset. AttachInterfaces fills the reference
 * from GetOcx. CreateSink then connects an AxXChartEventMulticaster to the control's
 * _DXChartEvents connection point through a ConnectionPointCookie, which DetachSink later
 * disconnects. When the control raises ChartChanged or CrossHair, the multicaster wraps the
 * arguments in a small event object and calls back into AxXChart, which invokes the handlers
 * attached to the matching .NET event.
 */
namespace AxXCHARTLib {
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Drawing;
    using AxHost = ActiveXStandIns.AxHost;
    
    
    /// <summary>
    ///This class contains the ActiveX container implementation of the
    ///DXChart ActiveX Control class.
    ///</summary>
    [DefaultEvent("ChartChanged")]
    [AxHost.ClsidAttribute("{de6abc4d-9748-490f-a2a8-d779c25b8286}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxXChart : AxHost {

        /// <summary>
        /// Typed reference to the hosted control, and the only route to it for every forwarding
        /// member below. It stays null until AttachInterfaces assigns it, and it stays null if that
        /// cast throws, because the exception is discarded.
        /// </summary>
        private XCHARTLib._DXChart ocx;

        /// <summary>
        /// Sink object registered with the control's event connection point. It is created in
        /// CreateSink and holds a back reference to this wrapper so it can raise the .NET events.
        /// </summary>
        private AxXChartEventMulticaster eventMulticaster;

        /// <summary>
        /// Connection to the control's _DXChartEvents connection point. It is assigned in
        /// CreateSink and disconnected in DetachSink, and it stays null if CreateSink fails before
        /// the assignment.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Backing delegate for the ChartChanged event. It is null while no handler is attached,
        /// which is why RaiseOnChartChanged tests it before invoking.
        /// </summary>
        private _DXChartEvents_ChartChangedEventHandler ChartChangedEvent;

        /// <summary>
        /// Backing delegate for the CrossHair event. It follows the same null-when-empty rule as
        /// ChartChangedEvent.
        /// </summary>
        private _DXChartEvents_CrossHairEventHandler CrossHairEvent;
        /// <summary>
        /// Passes the class id to the base host. The string is the same GUID as the ClsidAttribute
        /// on the class, so the two must be changed together.
        /// </summary>
        public AxXChart() : 
                base("de6abc4d-9748-490f-a2a8-d779c25b8286") {
        }

        /// <summary>
        /// Every property follows one pattern. The getter and setter first check ocx and throw
        /// InvalidActiveXStateException, naming the property and whether it was a get or a set.
        /// Otherwise they read or write the control's property of the same name. Hidden
        /// serialization keeps the designer from writing these values into generated form code, so
        /// they must be set at run time after the control exists.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual short ActiveChannel {
            // Reading before AttachInterfaces has set ocx raises the exception instead of
            // returning a default, so callers cannot probe the value early.
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ActiveChannel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ActiveChannel;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ActiveChannel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ActiveChannel = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual bool BaseLineLegend {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BaseLineLegend", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BaseLineLegend;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BaseLineLegend", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BaseLineLegend = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual short Channel {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Channel;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Channel = value;
            }
        }
        
        /// <summary>
        /// The int value is passed through unchanged. The wrapper applies no range or bit checks,
        /// so any validation is left to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual int ChannelMask {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ChannelMask", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelMask;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ChannelMask", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelMask = value;
            }
        }
        
        /// <summary>
        /// Strings pass straight through, so a null or empty value reaches the control as given.
        /// Its handling depends on the control alone.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual string ChartText {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ChartText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChartText;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ChartText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChartText = value;
            }
        }
        
        /// <summary>
        /// The value crosses as the XCHARTLib enumeration type itself, with no conversion in either
        /// direction.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual XCHARTLib.enumDigitalMask DigitalMask {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DigitalMask", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DigitalMask;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DigitalMask", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DigitalMask = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual short GridSpacingX {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridSpacingX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridSpacingX;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridSpacingX", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridSpacingX = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        public virtual short GridSpacingY {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridSpacingY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridSpacingY;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridSpacingY", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridSpacingY = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(9)]
        public virtual bool GroupSetting {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GroupSetting", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GroupSetting;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GroupSetting", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GroupSetting = value;
            }
        }
        
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Lock {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Lock", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Lock;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Lock", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Lock = value;
            }
        }
        
        [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool MarkWdqEvent {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MarkWdqEvent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MarkWdqEvent;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MarkWdqEvent", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MarkWdqEvent = value;
            }
        }
        
        /// <summary>
        /// ComAliasName marks the underlying COM value as an unsigned 32-bit color. The property
        /// exposes it as a System.Drawing.Color and converts on every get and set. PGrid and PText
        /// follow the same scheme.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color PEraseBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PEraseBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The control returns its raw OLE color value, and GetColorFromOleColor turns it
                // into a Color before it reaches the caller.
                return GetColorFromOleColor(this.ocx.PEraseBar);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PEraseBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The reverse conversion: the Color is turned into the control's OLE color format
                // before assignment, so callers never handle the raw integer.
                this.ocx.PEraseBar = GetOleColorFromColor(value);
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(13)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color PGrid {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PGrid", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.PGrid);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PGrid", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PGrid = GetOleColorFromColor(value);
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color PText {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.PText);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PText = GetOleColorFromColor(value);
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        public virtual short PenSize {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PenSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PenSize;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PenSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PenSize = value;
            }
        }
        
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ScrollMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScrollMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScrollMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollMode = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(17)]
        public virtual bool ShowEraseBar {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowEraseBar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowEraseBar;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowEraseBar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowEraseBar = value;
            }
        }
        
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowLegend {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowLegend", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowLegend;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowLegend", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowLegend = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(19)]
        public virtual bool SolidBaseLine {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SolidBaseLine", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SolidBaseLine;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SolidBaseLine", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SolidBaseLine = value;
            }
        }
        
        [DispId(20)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short Step {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Step", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Step;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Step", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Step = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(21)]
        public virtual int Xmax {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Xmax", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Xmax;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Xmax", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Xmax = value;
            }
        }
        
        [DispId(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SumWaveforms {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SumWaveforms", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SumWaveforms;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SumWaveforms", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SumWaveforms = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(23)]
        public virtual bool DoubleActiveTrace {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DoubleActiveTrace", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleActiveTrace;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DoubleActiveTrace", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleActiveTrace = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(24)]
        public virtual short Persist {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Persist", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Persist;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Persist", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Persist = value;
            }
        }
        
        /// <summary>
        /// Forwarded like the other properties. The wrapper keeps no copy of the string, so each
        /// read asks the control again.
        /// </summary>
        [DispId(25)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Key {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Key", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Key;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Key", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Key = value;
            }
        }
        
        /// <summary>
        /// Handlers are combined into a single delegate field rather than stored in a list. Adding
        /// the same handler twice makes it run twice per event.
        /// </summary>
        public event _DXChartEvents_ChartChangedEventHandler ChartChanged {
            // Synchronized makes the accessor lock on this instance, so concurrent subscribe and
            // unsubscribe calls cannot lose an update to the delegate field.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Delegate.Combine treats a null field as empty, so the first handler added simply
                // becomes the field's value.
                this.ChartChangedEvent = ((_DXChartEvents_ChartChangedEventHandler)(System.Delegate.Combine(this.ChartChangedEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // Delegate.Remove returns null once the last handler is removed. This restores the
                // state RaiseOnChartChanged treats as having no subscribers.
                this.ChartChangedEvent = ((_DXChartEvents_ChartChangedEventHandler)(System.Delegate.Remove(this.ChartChangedEvent, value)));
            }
        }

        /// <summary>
        /// Same subscription scheme as ChartChanged, backed by CrossHairEvent.
        /// </summary>
        public event _DXChartEvents_CrossHairEventHandler CrossHair {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.CrossHairEvent = ((_DXChartEvents_CrossHairEventHandler)(System.Delegate.Combine(this.CrossHairEvent, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.CrossHairEvent = ((_DXChartEvents_CrossHairEventHandler)(System.Delegate.Remove(this.CrossHairEvent, value)));
            }
        }
        
        /// <summary>
        /// The object is handed to the control as is. What shapes of data it accepts is decided
        /// inside the control, not here.
        /// </summary>
        public virtual void Chart(object data) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Chart", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Chart(data);
        }
        
        /// <summary>
        /// Buffer is passed by reference, so the control receives the location of the caller's
        /// short and any write it makes there is visible to the caller after the call returns.
        /// </summary>
        public virtual void ChartEx(ref short buffer, short channel, short total) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ChartEx", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ChartEx(ref buffer, channel, total);
        }
        
        /// <summary>
        /// The copy is done entirely inside the control. The wrapper only adds the ocx check.
        /// </summary>
        public virtual void CopyToClipboard() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CopyToClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CopyToClipboard();
        }
        
        /// <summary>
        /// Indexed color read. The raw value for idx is converted to a Color, matching the
        /// PEraseBar, PGrid and PText getters.
        /// </summary>
        public virtual System.Drawing.Color get_PLine(short idx) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_PLine", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return GetColorFromOleColor(this.ocx.get_PLine(idx));
        }
        
        /// <summary>
        /// Unlike get_PLine, this takes a raw uint and passes it through unconverted. Callers must
        /// supply the value already in the control's OLE color format rather than a Color.
        /// </summary>
        public virtual void set_PLine(short idx, uint param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_PLine", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_PLine(idx, param0);
        }
        
        public virtual void SetTextPos(short x, short y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetTextPos", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetTextPos(x, y);
        }
        
        /// <summary>
        /// get_/set_ pairs for Ymax, Ymin and BaseLine are indexed accessors keyed by idx, exposed
        /// as methods. The wrapper does no bounds check on idx, so out-of-range handling is up to
        /// the control.
        /// </summary>
        public virtual int get_Ymax(short idx) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_Ymax", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_Ymax(idx);
        }
        
        public virtual void set_Ymax(short idx, int param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_Ymax", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_Ymax(idx, param0);
        }
        
        public virtual int get_Ymin(short idx) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_Ymin", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_Ymin(idx);
        }
        
        public virtual void set_Ymin(short idx, int param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_Ymin", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_Ymin(idx, param0);
        }
        
        public virtual int get_BaseLine(short idx) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_BaseLine", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_BaseLine(idx);
        }
        
        public virtual void set_BaseLine(short idx, int param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_BaseLine", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_BaseLine(idx, param0);
        }
        
        /// <summary>
        /// Forwards the two coordinates unchanged. Any resulting CrossHair notification arrives
        /// later through the event sink, not as a return value.
        /// </summary>
        public virtual void AuxCrossHair(short x, short y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AuxCrossHair", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AuxCrossHair(x, y);
        }
        
        public virtual void EvenSpacing() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("EvenSpacing", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EvenSpacing();
        }
        
        /// <summary>
        /// Overrides the base sink hook. It passes ocx to the cookie, so it relies on
        /// AttachInterfaces having set ocx first. Any failure is discarded, leaving cookie unset
        /// and no events delivered.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster is created before the cookie because the cookie registers this
                // object as the receiver of the control's event calls.
                this.eventMulticaster = new AxXChartEventMulticaster(this);
                // Connects the multicaster to the control's connection point for the
                // _DXChartEvents interface. From then on, control events arrive as calls to the
                // multicaster's methods.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(XCHARTLib._DXChartEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Overrides the base detach hook. If CreateSink never assigned cookie, the call throws
        /// NullReferenceException, which the catch below discards along with any disconnect
        /// failure.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Overrides the base hook that binds the interface. Every forwarding member depends on the
        /// ocx assignment made here.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // The cast to _DXChart throws if the object from GetOcx does not implement that
                // interface. The exception is swallowed, so ocx stays null and later member calls
                // report InvalidActiveXStateException.
                this.ocx = ((XCHARTLib._DXChart)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Called by AxXChartEventMulticaster when the control raises ChartChanged. It is internal
        /// so only code in this assembly can trigger the public event.
        /// </summary>
        internal void RaiseOnChartChanged(object sender, _DXChartEvents_ChartChangedEvent e) {
            // Skipping the call when no handler is attached avoids invoking a null delegate.
            if ((this.ChartChangedEvent != null)) {
                this.ChartChangedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Counterpart of RaiseOnChartChanged for the CrossHair event, with the same null check
        /// before invoking.
        /// </summary>
        internal void RaiseOnCrossHair(object sender, _DXChartEvents_CrossHairEvent e) {
            if ((this.CrossHairEvent != null)) {
                this.CrossHairEvent(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Argument object for ChartChanged. It carries the min and max integers exactly as the control
    /// reported them, in public mutable fields.
    /// </summary>
    public class _DXChartEvents_ChartChangedEvent {
        
        public int min;
        
        public int max;
        
        /// <summary>
        /// Stores both values unchecked, so min greater than max is passed on as received.
        /// </summary>
        public _DXChartEvents_ChartChangedEvent(int min, int max) {
            this.min = min;
            this.max = max;
        }
    }
    
    /// <summary>
    /// Argument object for CrossHair. It holds the single offset the control reported.
    /// </summary>
    public class _DXChartEvents_CrossHairEvent {
        
        public int offset;
        
        public _DXChartEvents_CrossHairEvent(int offset) {
            this.offset = offset;
        }
    }

    /// <summary>
    /// Handler signature for ChartChanged. Sender is the AxXChart wrapper, as set in
    /// AxXChartEventMulticaster.ChartChanged.
    /// </summary>
    public delegate void _DXChartEvents_ChartChangedEventHandler(object sender, _DXChartEvents_ChartChangedEvent e);

    /// <summary>
    /// Handler signature for CrossHair. It uses the same sender convention as ChartChanged.
    /// </summary>
    public delegate void _DXChartEvents_CrossHairEventHandler(object sender, _DXChartEvents_CrossHairEvent e);

    /// <summary>
    ///This class exposes the events from the XCHARTLib._DXChartEvents interface as
    ///_DXChartEvents_Event classes.
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxXChartEventMulticaster : XCHARTLib._DXChartEvents {
        /// <summary>
        /// Back reference used to raise the wrapper's .NET events. It is set once in the
        /// constructor and never changed.
        /// </summary>
        private AxXChart parent;

        /// <summary>
        /// No null check is made. A null parent would only surface as a NullReferenceException when
        /// the control first fires an event.
        /// </summary>
        public AxXChartEventMulticaster(AxXChart parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Called by the control through the _DXChartEvents interface. It wraps the two integers
        /// and hands them to the parent. ClassInterfaceType.None means COM sees only the
        /// implemented event interface on this class.
        /// </summary>
        public virtual void ChartChanged(int min, int max) {
            _DXChartEvents_ChartChangedEvent e = new _DXChartEvents_ChartChangedEvent(min, max);
            // The parent, not this multicaster, is passed as sender, so handlers see the control
            // wrapper they subscribed to.
            this.parent.RaiseOnChartChanged(this.parent, e);
        }
        
        /// <summary>
        /// CrossHair counterpart: it wraps the offset and raises it on the parent, again with the
        /// parent as sender.
        /// </summary>
        public virtual void CrossHair(int offset) {
            _DXChartEvents_CrossHairEvent e = new _DXChartEvents_CrossHairEvent(offset);
            this.parent.RaiseOnCrossHair(this.parent, e);
        }
    }
}
