namespace ULTIMAWATERFALLLib {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The coclass interface: it carries _DUltimaWaterfall's GUID and creates UltimaWaterfallClass.
    /// </summary>
    [ComImport()]
    [Guid("1817075F-44B7-476D-A7B4-3B504F9027CD")]
    [CoClass(typeof(UltimaWaterfallClass))]
    public interface UltimaWaterfall : _DUltimaWaterfall, _DUltimaWaterfallEvents_Event {
    }
    
    /// <summary>
    /// The events of _DUltimaWaterfallEvents as add_ and remove_ methods, which
    /// _DUltimaWaterfallEvents_EventProvider implements.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DUltimaWaterfallEvents_Event {
        void add_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler);
        void remove_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler);
        void add_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler);
        void remove_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler);
    }
}
