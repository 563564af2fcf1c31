/*
 * Declares the dispatch interface that drives the control class. Because it is
 * InterfaceIsIDispatch, every call becomes an IDispatch invoke keyed by the DispId shown, so those
 * numbers, not the member names, must match the control. FHidden keeps it out of type browsers,
 * and the class implements it with the same DispIds.
 */
namespace ULTIMAWATERFALLLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///Dispatch interface for UltimaWaterfall Control
    ///</summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("1817075F-44B7-476D-A7B4-3B504F9027CD")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public interface _DUltimaWaterfall {
        
        [DispId(1)]
        string Key { get; set; }
        
        [DispId(2)]
        enumColorScale ScalingMethod { get; set; }
        
        [DispId(3)]
        int Xmax { get; set; }
        
        [DispId(4)]
        enumCharDir ChartDirection { get; set; }
        
        [DispId(5)]
        enumCharType ChartType { get; set; }
        
        [DispId(6)]
        short ColorDepth { get; set; }
        
        /// <summary>
        /// Colour idx of the scale, as an OLE colour.
        /// </summary>
        [DispId(10)]
        uint get_ColorScale(short idx);
        
        /// <summary>
        /// With get_ColorScale under the same DispId, this forms one indexed property that is read
        /// and written through two methods.
        /// </summary>
        [DispId(10)]
        void set_ColorScale(short idx, uint p1);
        
        /// <summary>
        /// The object argument is marshalled as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        void Chart([MarshalAs(UnmanagedType.Struct)] object Data);
        
        /// <summary>
        ///Property Data
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(11)]
        void set_Data(short Index, short p1);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        void ChartNow(short Length);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        void Copy2Clipboard();
        
        /// <summary>
        /// -552 is the standard OLE about-box DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }
}
