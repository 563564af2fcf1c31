/*
 * Declares the control's outgoing event interface, which the native control calls by DispId 1 and
 * 2 on each advised sink. It also declares the two delegate types that managed subscribers use to
 * receive the same short arguments.
 */
namespace ULTIMAWATERFALLLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM; they are used only on the managed side.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DUltimaWaterfallEvents_ControlErrorEventHandler(short err);
    
    [ComVisible(false)]
    public delegate void _DUltimaWaterfallEvents_CrossHairEventHandler(short x, short y);
    
    /// <summary>
    ///Event interface for UltimaWaterfall Control
    ///</summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("C2C2A010-C948-483A-B6F9-D01046EDA026")]
    public interface _DUltimaWaterfallEvents {
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void CrossHair(short x, short y);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void ControlError(short err);
    }
}
