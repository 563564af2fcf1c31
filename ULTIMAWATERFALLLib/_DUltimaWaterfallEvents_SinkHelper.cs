/*
 * Acts as the COM sink that the event provider advises on the control's connection point. When the
 * control raises CrossHair or ControlError, the helper forwards the arguments to the matching
 * delegate if it holds one. The provider makes one helper per handler, sets a single delegate and
 * the cookie, and later uses that cookie to unadvise it.
 */
namespace ULTIMAWATERFALLLib {
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.InteropServices;



    // Sink helper is a Event implementation class that implements the 
    // event interface and exposes the.NET events...
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DUltimaWaterfallEvents_SinkHelper : _DUltimaWaterfallEvents {
        public _DUltimaWaterfallEvents_CrossHairEventHandler m_CrossHairDelegate;
        
        public _DUltimaWaterfallEvents_ControlErrorEventHandler m_ControlErrorDelegate;
        
        /// <summary>
        /// Holds the cookie from Advise; it stays 0 until the provider sets it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The null check lets a sink made for the other event ignore this call.
        /// </summary>
        public void CrossHair(short x, short y) {
            if ((this.m_CrossHairDelegate != null)) {
                this.m_CrossHairDelegate(x, y);
            }
        }
        
        public void ControlError(short err) {
            if ((this.m_ControlErrorDelegate != null)) {
                this.m_ControlErrorDelegate(err);
            }
        }
        
        /// <summary>
        /// Being internal, helpers can only be created within this assembly, which the provider
        /// does before each Advise.
        /// </summary>
        internal _DUltimaWaterfallEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_CrossHairDelegate = null;
            this.m_ControlErrorDelegate = null;
        }
    }
}
