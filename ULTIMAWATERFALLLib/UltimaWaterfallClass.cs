/*
 * Wraps the native waterfall ActiveX control as a creatable COM class with no managed logic. Every
 * member is extern, so each property get or set and each method call goes straight to the native
 * object under the DispId it carries. Settings go in through the properties and the indexed
 * ColorScale, data goes in through Chart, set_Data and ChartNow, and CrossHair and ControlError
 * events come back through the source interface named in ComSourceInterfaces.
 */
namespace ULTIMAWATERFALLLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///The CoClass UltimaWaterfallClass.
    ///</summary>
    [ComImport()]
    [Guid("FD386E4C-430A-438C-9B53-580F0EC30E69")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("ULTIMAWATERFALLLib._DUltimaWaterfallEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    public class UltimaWaterfallClass : _DUltimaWaterfall, UltimaWaterfall, _DUltimaWaterfallEvents_Event {
        
        [DispId(1)]
        public virtual extern string Key { get; set; }
        
        [DispId(2)]
        public virtual extern enumColorScale ScalingMethod { get; set; }
        
        [DispId(3)]
        public virtual extern int Xmax { get; set; }
        
        [DispId(4)]
        public virtual extern enumCharDir ChartDirection { get; set; }
        
        [DispId(5)]
        public virtual extern enumCharType ChartType { get; set; }
        
        [DispId(6)]
        public virtual extern short ColorDepth { get; set; }
        
        /// <summary>
        /// Colour idx of the scale, as an OLE colour.
        /// </summary>
        [DispId(10)]
        public virtual extern uint get_ColorScale(short idx);
        
        /// <summary>
        /// Shares DispId 10 with get_ColorScale, so the two methods act as one indexed property; p1
        /// is the new colour for entry idx.
        /// </summary>
        [DispId(10)]
        public virtual extern void set_ColorScale(short idx, uint p1);
        
        /// <summary>
        /// Add and remove take the same delegate type; to detach, pass a delegate equal to the one
        /// that was added.
        /// </summary>
        public virtual extern void add_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler);
        public virtual extern void remove_CrossHair(_DUltimaWaterfallEvents_CrossHairEventHandler handler);
        public virtual extern void add_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler);
        public virtual extern void remove_ControlError(_DUltimaWaterfallEvents_ControlErrorEventHandler handler);
        
        /// <summary>
        /// MarshalAs Struct sends Data as a VARIANT, so the object may hold whatever value or array
        /// the control accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Chart([MarshalAs(UnmanagedType.Struct)] object Data);
        
        /// <summary>
        /// SpecialName on a set_ name with no matching get makes Data a write-only indexed
        /// property: Index selects the entry and p1 is the value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(11)]
        public virtual extern void set_Data(short Index, short p1);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void ChartNow(short Length);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Copy2Clipboard();
        
        /// <summary>
        /// DispId -552 is the standard OLE about-box id, so the control shows its own about dialog.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
}
