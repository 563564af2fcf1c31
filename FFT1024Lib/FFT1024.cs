using System.Runtime.InteropServices;

namespace FFT1024Lib
{
    /// <summary>
    /// The coclass interface: it carries _DFFT1024's GUID and creates FFT1024Class.
    /// </summary>
    [ComImport]
    [Guid("EEA1982F-42C6-4EFD-8D79-24AB51848BE8")]
    [CoClass(typeof(FFT1024Class))]
    public interface FFT1024 : _DFFT1024, _DFFT1024Events_Event
    {
    }

    /// <summary>
    /// The component's event source; it raises no events. Its GUID is the one that
    /// _DFFT1024Events_EventProvider.Init looks up.
    /// </summary>
    [ComImport]
    [Guid("3B1CD871-7F1A-4DE6-920E-9E16396BA23F")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DFFT1024Events
    {
    }

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DFFT1024Events_Event
    {
    }

    internal sealed partial class _DFFT1024Events_EventProvider
    {
        /// <summary>
        /// Unadvises every sink and releases the connection point; the next Init connects again.
        /// </summary>
        void Finalize()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DFFT1024Events_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
