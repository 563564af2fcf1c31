namespace XCHARTLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    
    [ComImport()]
    [Guid("DE6ABC4D-9748-490F-A2A8-D779C25B8286")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(_DXChartEvents))]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    public class XChartClass : _DXChart, XChart, _DXChartEvents_Event {

        ///Return type: void
        ///Data: VARIANT
        
    #pragma warning disable 1591

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern void Chart(
                    [MarshalAs(UnmanagedType.Struct)] object Data);
        
        ///Return type: void
        ///Buffer: short*
        ///Channel: short
        ///Total: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern void ChartEx(ref short Buffer, short Channel, short Total);
        
        ///Return type: void
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern void CopyToClipboard();
        
        ///Return type: void
        ///X: short
        ///Y: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern void SetTextPos(short X, short Y);

        /// <summary>
        /// The getter and setter share DISPID 33, making Ymax an indexed property read and written
        /// per channel Idx.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern int get_Ymax(short Idx);
        
        /// <summary>
        /// The new value for channel Idx is passed last, after the index.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern void set_Ymax(short Idx, int p1);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern int get_Ymin(short Idx);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern void set_Ymin(short Idx, int p1);

        /// <summary>
        /// Like Ymax and Ymin, BaseLine is indexed per channel and uses one DISPID for both get and
        /// put.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern int get_BaseLine(short Idx);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern void set_BaseLine(short Idx, int p1);
        
        ///Return type: void
        ///X: short
        ///Y: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern void AuxCrossHair(short X, short Y);
        
        ///Return type: void
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(31)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void EvenSpacing();
    }
    
    #pragma warning restore 1591
}
