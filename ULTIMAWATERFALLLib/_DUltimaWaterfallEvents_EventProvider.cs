/*
 * Manages subscriptions to COM events from the object passed to the constructor, using the
 * connection point protocol. The constructor keeps that object as an IConnectionPointContainer,
 * and the first add calls Init to find the connection point and start a list of sink helpers. Each
 * add advises a new sink holding one delegate and records its cookie. Each remove unadvises the
 * first sink with an equal delegate and, if it was the last, releases the connection point so the
 * next add starts over. All changes run under lock(this).
 */
namespace ULTIMAWATERFALLLib {
    using System;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Runtime.InteropServices;



    // EventProvider is a Event implementation class that managed event helper object
    // It managed event consumption on behalf of its owner object...
    // It implements the _DUltimaWaterfallEvents_Event interface for the native control.
    
    internal sealed class _DUltimaWaterfallEvents_EventProvider : _DUltimaWaterfallEvents_Event, System.IDisposable {
        /// <summary>
        /// Called only while m_ConnectionPoint is null; it starts a fresh helper list each time.
        /// </summary>
        private void Init() {
            // The interface ID is built from a fixed 16-byte table and passed by ref, as
            // FindConnectionPoint requires.
            System.Guid tmpGuid= new System.Guid(new byte[] { 16, 160, 194, 194, 72, 201, 58, 72, 182, 249, 208, 16, 70, 237, 160, 38 });
            // If the container reports an error, it surfaces here as an exception before the list
            // is created.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public  void add_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler) {
            // Every add, remove and Dispose locks the same object, so the connection point and the
            // list always change together.
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Each handler gets its own sink and its own Advise, so adding the same delegate
                // twice makes two connections and calls it twice per event.
                ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper sinkHelper = new ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper();
                int cookie = 0;
                // The cookie returned by Advise identifies this connection and is needed later for
                // Unadvise.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the CrossHair delegate is set, so this sink ignores ControlError calls
                // through its null check.
                sinkHelper.m_CrossHairDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Does nothing if the list is null, meaning nothing was added or everything was removed,
        /// or if no sink holds an equal delegate.
        /// </summary>
        public  void remove_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    // cnt is read once, before any removal, which holds because the loop breaks
                    // right after the first match. Only one sink goes, even when the same delegate
                    // was added twice.
                    for (int index = 0; (index < cnt); index = (index + 1)) {
                        ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper sinkHelper = ((ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Delegate.Equals compares target and method, so a new delegate built from
                        // the same method and instance still matches.
                        if (((sinkHelper.m_CrossHairDelegate != null) && sinkHelper.m_CrossHairDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // cnt counts sinks of both event kinds, so 1 means the list is now
                            // empty. The connection point is then released and both fields are
                            // cleared, and the next add runs Init again.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_CrossHair, but the sink holds only the ControlError delegate; both
        /// kinds share one list and one connection point.
        /// </summary>
        public  void add_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler) {
            lock(this) {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper sinkHelper = new ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ControlErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }
        
        /// <summary>
        /// Mirrors remove_CrossHair, matching on the ControlError delegate instead.
        /// </summary>
        public  void remove_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler) {
            lock(this) {
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < cnt); index = (index + 1)) {
                        ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper sinkHelper = ((ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ControlErrorDelegate != null) && sinkHelper.m_ControlErrorDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast queries the COM object for IConnectionPointContainer and throws
        /// InvalidCastException if it is not supported. No connection is made until the first add.
        /// </summary>
        public _DUltimaWaterfallEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Unadvises every sink and releases the connection point; the next add calls Init again.
        /// </summary>
        public  void Dispose() {
            // With nothing connected, the body is skipped and only SuppressFinalize runs.
            lock(this) {
                if ((this.m_ConnectionPoint != null)) {
                    foreach (ULTIMAWATERFALLLib._DUltimaWaterfallEvents_SinkHelper sinkHelper in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            // Runs outside the lock, and runs even when nothing was connected.
            System.GC.SuppressFinalize(this);
        }
        
        /// <summary>
        /// Kept for the life of this provider and reused by every Init call.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sinks for both events in add order; null before the first add and after the last remove
        /// or Dispose.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means no connection is open; the add methods test it to decide whether to call
        /// Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }
}
