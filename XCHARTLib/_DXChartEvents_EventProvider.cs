/*
 * Turns .NET event subscriptions into COM connection-point advisories for the chart's events. The
 * constructor only stores the control as an IConnectionPointContainer. An add_ call made while no
 * connection point is held runs Init, which finds the connection point and creates the helper
 * list. Each add_ advises a new _DXChartEvents_SinkHelper that holds one delegate and its cookie.
 * Each remove_ unadvises the first matching helper and releases the connection point when the list
 * empties. Every add and remove locks on the provider, so the list and the connection point change
 * together.
 */
namespace XCHARTLib {
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Threading;
    
    
    internal sealed partial class _DXChartEvents_EventProvider : _DXChartEvents_Event, IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One advised sink helper per subscription; the field is null before Init and again after
        /// the last removal.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init() {
            // Built from raw bytes; FindConnectionPoint takes it by ref and fills
            // m_ConnectionPoint.
            System.Guid g = new System.Guid(new byte[] {
                        248,
                        176,
                        56,
                        95,
                        161,
                        49,
                        198,
                        75,
                        156,
                        43,
                        117,
                        111,
                        46,
                        244,
                        96,
                        131});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }
        public void add_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // No connection point is held until someone subscribes, and it is looked up again
                // after a last removal has released it.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DXChartEvents_SinkHelper helper = new _DXChartEvents_SinkHelper();
                int cookie = 0;
                // Advise returns the cookie that Unadvise needs later, and the helper ignores any
                // callback that arrives before its delegate is set.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ChartChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        public void remove_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    // count is read before removal, so count == 1 below means the list has just
                    // been emptied.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DXChartEvents_SinkHelper helper = ((_DXChartEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Delegate Equals compares target and method, so a handler added twice
                        // gets two helpers, and each remove takes out only the first; an unknown
                        // handler removes nothing.
                        if (((helper.m_ChartChangedDelegate != null) 
                                    && helper.m_ChartChangedDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Teardown happens only when no subscription to either event remains,
                            // and the next add_ calls Init again.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Mirror of add_ChartChanged, except that the helper carries only the CrossHair delegate.
        /// </summary>
        public void add_CrossHair(_DXChartEvents_CrossHairEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                _DXChartEvents_SinkHelper helper = new _DXChartEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_CrossHairDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        public void remove_CrossHair(_DXChartEvents_CrossHairEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DXChartEvents_SinkHelper helper = ((_DXChartEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((helper.m_CrossHairDelegate != null) 
                                    && helper.m_CrossHairDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public _DXChartEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Runs the Finalize cleanup at once, then stops the GC from running it a second time.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
