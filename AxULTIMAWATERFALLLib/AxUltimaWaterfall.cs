/*
 * Wraps a hosted COM control for Windows Forms: every property and method forwards to the ocx
 * interface once AttachInterfaces has cast the hosted object to it, and throws
 * InvalidActiveXStateException while that reference is null. Events flow the other way: CreateSink
 * connects an AxUltimaWaterfallEventMulticaster to the control's event interface, and its
 * callbacks wrap their arguments in event objects and call the wrapper's Raise methods, which
 * invoke subscribed handlers. CreateSink passes ocx, so it depends on AttachInterfaces having run,
 * and DetachSink disconnects through the cookie CreateSink stored.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using AxHost = ActiveXStandIns.AxHost;


namespace AxULTIMAWATERFALLLib
{
    /// <summary>
    /// The GUID here is the same one passed to the base constructor below.
    /// </summary>
    [DefaultEvent("CrossHair")]
    [ClsidAttribute("{fd386e4c-430a-438c-9b53-580f0ec30e69}")]
    [DesignTimeVisible(true)]
    public class AxUltimaWaterfall : AxHost
    {
        /// <summary>
        /// Typed interface to the live control, null until AttachInterfaces succeeds; each
        /// forwarding member checks it first.
        /// </summary>
        private ULTIMAWATERFALLLib._DUltimaWaterfall ocx = null;

        /// <summary>
        /// Created in CreateSink and kept alive by this reference for as long as the connection
        /// lasts.
        /// </summary>
        private AxUltimaWaterfallEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Holds the event connection so DetachSink can disconnect it; stays null if CreateSink
        /// failed before assigning it.
        /// </summary>
        private ConnectionPointCookie cookie = null;

        public AxUltimaWaterfall() : base("fd386e4c-430a-438c-9b53-580f0ec30e69") 
        {
            // Routes the about-box request to AboutBox, which itself throws if the control isn't
            // attached yet.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }
	
        /// <summary>
        /// Hidden keeps the designer from writing this value into generated code, which matters
        /// because the getter throws until the control is attached; the same pattern repeats for
        /// every property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual System.String Key {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("Key", ActiveXInvokeKind.PropertyGet);
                return ocx.Key;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("Key", ActiveXInvokeKind.PropertySet);
                ocx.Key = value;
			}
        }
	
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual ULTIMAWATERFALLLib.enumColorScale ScalingMethod {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("ScalingMethod", ActiveXInvokeKind.PropertyGet);
                return ocx.ScalingMethod;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("ScalingMethod", ActiveXInvokeKind.PropertySet);
                ocx.ScalingMethod = value;
			}
        }
	
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual System.Int32 Xmax {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("Xmax", ActiveXInvokeKind.PropertyGet);
                return ocx.Xmax;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("Xmax", ActiveXInvokeKind.PropertySet);
                ocx.Xmax = value;
			}
        }
	
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual ULTIMAWATERFALLLib.enumCharDir ChartDirection {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("ChartDirection", ActiveXInvokeKind.PropertyGet);
                return ocx.ChartDirection;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("ChartDirection", ActiveXInvokeKind.PropertySet);
                ocx.ChartDirection = value;
			}
        }
	
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual ULTIMAWATERFALLLib.enumCharType ChartType {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("ChartType", ActiveXInvokeKind.PropertyGet);
                return ocx.ChartType;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("ChartType", ActiveXInvokeKind.PropertySet);
                ocx.ChartType = value;
			}
        }
	
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual System.Int16 ColorDepth {
			get {
                if (ocx == null) throw new InvalidActiveXStateException("ColorDepth", ActiveXInvokeKind.PropertyGet);
                return ocx.ColorDepth;
			}
			set {
                if (ocx == null) throw new InvalidActiveXStateException("ColorDepth", ActiveXInvokeKind.PropertySet);
                ocx.ColorDepth = value;
			}
        }

        // Event CrossHair 

        public event _DUltimaWaterfallEvents_CrossHairEventHandler CrossHair {
			// Synchronized locks the wrapper instance during add and remove, so concurrent
			// subscriptions cannot lose a handler from the combined delegate.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onCrossHair += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onCrossHair -= value; }
		}
	    /// <summary>
	    /// Backing delegate for CrossHair, null while no handler is attached.
	    /// </summary>
	    private _DUltimaWaterfallEvents_CrossHairEventHandler onCrossHair;

        // Event ControlError 

        public event _DUltimaWaterfallEvents_ControlErrorEventHandler ControlError {
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { onControlError += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { onControlError -= value; }
		}
	    private _DUltimaWaterfallEvents_ControlErrorEventHandler onControlError;

        /// <summary>
        /// The argument is passed to the control as an untyped object, unchanged.
        /// </summary>
        public virtual void Chart(System.Object data) {
            if (ocx == null) throw new InvalidActiveXStateException("Chart", ActiveXInvokeKind.MethodInvoke);
            ocx.Chart(data);
        }

        /// <summary>
        /// The control returns a raw colour value, which GetColorFromOleColor turns into a Color.
        /// </summary>
        public virtual Color get_ColorScale(System.Int16 idx)
        {
            if (ocx == null) throw new InvalidActiveXStateException("get_ColorScale", ActiveXInvokeKind.MethodInvoke);
            return GetColorFromOleColor(ocx.get_ColorScale(idx));
        }

        /// <summary>
        /// Unlike the getter, this takes the raw uint and passes it on without conversion, so
        /// callers supply the control's own encoding rather than a Color.
        /// </summary>
        public virtual void set_ColorScale(System.Int16 idx, uint param0) {
            if (ocx == null) throw new InvalidActiveXStateException("set_ColorScale", ActiveXInvokeKind.MethodInvoke);
            ocx.set_ColorScale(idx, param0);
        }

        public virtual void set_Data(System.Int16 index, System.Int16 param0) {
            if (ocx == null) throw new InvalidActiveXStateException("set_Data", ActiveXInvokeKind.MethodInvoke);
            ocx.set_Data(index, param0);
        }

        public virtual void ChartNow(System.Int16 length) {
            if (ocx == null) throw new InvalidActiveXStateException("ChartNow", ActiveXInvokeKind.MethodInvoke);
            ocx.ChartNow(length);
        }

        public virtual void Copy2Clipboard() {
            if (ocx == null) throw new InvalidActiveXStateException("Copy2Clipboard", ActiveXInvokeKind.MethodInvoke);
            ocx.Copy2Clipboard();
        }

        public virtual void AboutBox() {
            if (ocx == null) throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            ocx.AboutBox();
        }

        /// <summary>
        /// Any exception is caught and dropped, so a failed connection leaves no sink and the
        /// events below are simply never raised.
        /// </summary>
        protected override void CreateSink()
        {
            try 
            {
                eventMulticaster = new AxUltimaWaterfallEventMulticaster(this);
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(ULTIMAWATERFALLLib._DUltimaWaterfallEvents));
            }
            catch(System.Exception ) {}
        }

        /// <summary>
        /// If CreateSink never stored a cookie, the null dereference is caught here, so detaching
        /// without a sink has no effect.
        /// </summary>
        protected override void DetachSink()
        {
            try 
            {
                cookie.Disconnect();
            }
            catch(System.Exception ) {}
        }

        protected override void AttachInterfaces() 
        {
            try
            {
                // A failed cast is swallowed, leaving ocx null, so later member calls throw
                // InvalidActiveXStateException instead of failing here.
                ocx = (ULTIMAWATERFALLLib._DUltimaWaterfall) GetOcx();
            }
            catch(System.Exception ) {}
        }

        /// <summary>
        /// Called by the multicaster; does nothing when no handler is subscribed.
        /// </summary>
        internal void RaiseOnCrossHair(object sender, _DUltimaWaterfallEvents_CrossHairEvent e)
        {
            if (onCrossHair != null) onCrossHair(sender, e);
        }

        internal void RaiseOnControlError(object sender, _DUltimaWaterfallEvents_ControlErrorEvent e)
        {
            if (onControlError != null) onControlError(sender, e);
        }

    }

    /// <summary>
    /// Carries the two coordinates of a CrossHair callback as public mutable fields.
    /// </summary>
    public class _DUltimaWaterfallEvents_CrossHairEvent
    {
        public System.Int16 x;
        public _DUltimaWaterfallEvents_CrossHairEvent(System.Int16 x, System.Int16 y)
        {
            this.x = x;
            this.y = y;
        }

        public System.Int16 y;
    }

    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented event interface, not a generated
    /// class interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
    public class AxUltimaWaterfallEventMulticaster : ULTIMAWATERFALLLib._DUltimaWaterfallEvents
    {
        /// <summary>
        /// The wrapper that owns this sink; events are raised on it and it is passed as sender.
        /// </summary>
        AxUltimaWaterfall parent;

        public AxUltimaWaterfallEventMulticaster(AxUltimaWaterfall parent)
        {
            this.parent = parent;
        }

        public virtual void CrossHair(System.Int16 x, System.Int16 y)
        {
            // Wraps the raw coordinates so handlers get the standard sender-plus-event-object
            // signature.
            _DUltimaWaterfallEvents_CrossHairEvent e = new _DUltimaWaterfallEvents_CrossHairEvent(x, y);
            parent.RaiseOnCrossHair(parent, e);
        }

        public virtual void ControlError(System.Int16 err)
        {
            _DUltimaWaterfallEvents_ControlErrorEvent e = new _DUltimaWaterfallEvents_ControlErrorEvent(err);
            // The sender is the wrapper, not the COM control, so handlers can treat it as a
            // Windows Forms control.
            parent.RaiseOnControlError(parent, e);
        }

    }

    /// <summary>
    /// Carries the error code from a ControlError callback, passed through unchanged.
    /// </summary>
    public class _DUltimaWaterfallEvents_ControlErrorEvent
    {
        public System.Int16 err;

        public _DUltimaWaterfallEvents_ControlErrorEvent(System.Int16 err)
        {
            this.err = err;
        }
    }

}
