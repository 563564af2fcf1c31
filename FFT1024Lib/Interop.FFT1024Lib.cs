/*
 * Declares the managed COM interop layer for an ActiveX control: a dispatch-only interface, a
 * creatable coclass exposing the same members, and the plumbing for its outgoing events. Calls on
 * the coclass are extern, so the runtime forwards each one to the underlying COM object. The event
 * provider wraps the object's IConnectionPointContainer and looks up the event connection point in
 * Init. It also keeps a list of sink helpers, each holding its connection's cookie. The DispIds in
 * the interface and the coclass must match each other and the control's type library, because
 * late-bound calls are matched by number, not by name.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

#pragma warning disable 1591

namespace FFT1024Lib
{
    #region Dispatch interface

    /// <summary>
    /// As an IDispatch-only interface, every member is reached through IDispatch::Invoke using its
    /// DispId. Member order is irrelevant here, but changing a DispId silently routes the call to a
    /// different method.
    /// </summary>
    [ComImport]
    [Guid("EEA1982F-42C6-4EFD-8D79-24AB51848BE8")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DFFT1024
    {
        /// <summary>
        /// GetPowerPt divided by PowerScaler reads in dB.
        /// </summary>
        [DispId(0x1)]
        short PowerScaler { get; }

        /// <summary>
        /// The data argument is marshalled as a VARIANT, so the interop layer accepts any
        /// convertible object and leaves it to the control to interpret the contents.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x3)]
        void Waveform([MarshalAs(UnmanagedType.Struct)] Object data);

        /// <summary>
        /// The result comes back as a VARIANT-wrapped object, so callers must cast it to whatever
        /// type the control actually returns.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x4)]
        Object Power();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x5)]
        void SetWaveformPt(short idx, short data);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6)]
        short GetPowerPt(short idx);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x7)]
        void FFTNow(short size);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x8)]
        short GetPeakIdx();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x9)]
        short GetRe(short idx);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0xa)]
        short GetIm(short idx);

        /// <summary>
        /// -552 is the standard ActiveX about-box dispatch ID rather than a number belonging to
        /// this control's own range.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

    }

    #endregion

    #region Event Interface

    internal sealed partial class _DFFT1024Events_EventProvider : _DFFT1024Events_Event, IDisposable
    {
        IConnectionPointContainer m_ConnectionPointContainer;
        System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        ///  Initialize event source
        /// </summary>
        void Init()
        {
            // These bytes are the event interface ID in Guid's byte-array layout;
            // FindConnectionPoint needs exactly this ID to return the matching connection point.
            Guid g = new Guid(new byte[] 
                                  { 
                                    0x71, 0xd8, 0x1c, 0x3b, 
                                    0x1a, 0x7f, 0xe6, 0x4d, 
                                    0x92, 0x0e, 0x9e, 0x16, 
                                    0x39, 0x6b, 0xa2, 0x3f 
                                  });
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// The constructor only stores the container, so the connection point and sink list stay
        /// null until Init runs. The cast throws InvalidCastException if obj does not expose
        /// IConnectionPointContainer.
        /// </summary>
        public _DFFT1024Events_EventProvider(object obj)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer) obj;
        }

        /// <summary>
        /// Dispose runs the finalizer's cleanup directly, then suppresses finalization so that
        /// cleanup does not run a second time on the finalizer thread.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }

        IConnectionPoint m_ConnectionPoint;
    };

    // Event SinkHelper
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DFFT1024Events_SinkHelper : _DFFT1024Events
    {
        /// <summary>
        /// Holds the cookie that identifies this sink's connection, as issued by
        /// IConnectionPoint.Advise and needed again by Unadvise.
        /// </summary>
        public int m_dwCookie;

        internal _DFFT1024Events_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }
    #endregion


    #region FFT1024 CoClass

    /// <summary>
    /// ComSourceInterfaces takes a null-separated list of source interface names ending in a double
    /// null, naming _DFFT1024Events as the event source.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("FFT1024Lib._DFFT1024Events\0\0")]
    [Guid("A1A6ED26-9A89-4E65-B60C-A287BDF93C68")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComImport]
    public class FFT1024Class : _DFFT1024, FFT1024, _DFFT1024Events_Event
    {
        /// <summary>
        /// Each member is a virtual extern with a DispId matching _DFFT1024, so the runtime
        /// supplies the body by calling into the COM object.
        /// </summary>
        [DispId(1)]
        public virtual extern short PowerScaler { get; }

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Waveform([MarshalAs(UnmanagedType.Struct)] Object data);

        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern Object Power();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void SetWaveformPt(short idx, short data);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern short GetPowerPt(short idx);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void FFTNow(short size);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern short GetPeakIdx();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern short GetRe(short idx);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0xa)]
        public virtual extern short GetIm(short idx);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();

    }

    #endregion
}
