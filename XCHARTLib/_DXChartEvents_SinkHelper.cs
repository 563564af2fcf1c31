/*
 * Receives callbacks from the chart's event connection point and forwards each one to its stored
 * delegate, doing nothing when that delegate is null. The event provider creates one helper per
 * subscription, sets one delegate on it and keeps m_dwCookie for Unadvise.
 */
namespace XCHARTLib {
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DXChartEvents_SinkHelper : _DXChartEvents {
        public _DXChartEvents_ChartChangedEventHandler m_ChartChangedDelegate;
        public _DXChartEvents_CrossHairEventHandler m_CrossHairDelegate;
        public int m_dwCookie;
        public void ChartChanged(int Min, int Max) {
            if ((this.m_ChartChangedDelegate != null)) {
                this.m_ChartChangedDelegate(Min, Max);
            }
        }
        public void CrossHair(int Offset) {
            if ((this.m_CrossHairDelegate != null)) {
                this.m_CrossHairDelegate(Offset);
            }
        }
        internal _DXChartEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ChartChangedDelegate = null;
            this.m_CrossHairDelegate = null;
        }
    }
}
