namespace XCHARTLib {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The coclass interface: it carries _DXChart's GUID and creates XChartClass.
    /// </summary>
    [ComImport()]
    [Guid("E38D8605-9ABC-42DD-B196-BE3D0F570287")]
    [CoClass(typeof(XChartClass))]
    public interface XChart : _DXChart, _DXChartEvents_Event {
    }
    
    /// <summary>
    /// The events of _DXChartEvents as add_ and remove_ methods, which _DXChartEvents_EventProvider
    /// implements.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DXChartEvents_Event {
        void add_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler);
        void remove_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler);
        void add_CrossHair(_DXChartEvents_CrossHairEventHandler handler);
        void remove_CrossHair(_DXChartEvents_CrossHairEventHandler handler);
    }
    
    internal sealed partial class _DXChartEvents_EventProvider {
        /// <summary>
        /// Unadvises every sink and releases the connection point; the next add calls Init again.
        /// </summary>
        void Finalize() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint != null)) {
                    foreach (_DXChartEvents_SinkHelper helper in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
