/*
 * Exposes an ActiveX chart control to .NET as a COM class whose members have no managed body. Each
 * property access or method call reaches the control through its dispatch interface by DispId, and
 * handler adds and removes hook the control's two events. The class implements _DXChart, so its
 * DispIds mirror that interface one for one. Plain properties use DispIds 1 to 25 and methods use
 * 26 to 31. The per-channel indexed properties use 32 to 35 and appear here as get_ and set_
 * method pairs that take a short channel index.
 */
namespace XCHARTLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    
    /// <summary>
    /// ComImport makes new XChartClass() ask COM to create the object registered under this class
    /// GUID, so construction throws a COMException when that class is not registered.
    /// ClassInterface None means no class interface is generated. ComSourceInterfaces names
    /// _DXChartEvents as the interface whose calls are raised as events.
    /// </summary>
    [ComImport()]
    [Guid("DE6ABC4D-9748-490F-A2A8-D779C25B8286")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(_DXChartEvents))]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    public class XChartClass : _DXChart, XChart, _DXChartEvents_Event {

    #pragma warning disable 1591

        /// <summary>
        /// Each property get and each set is its own dispatch call to the control, so reading
        /// several properties costs one round trip apiece.
        /// </summary>
        [DispId(1)]
        public virtual extern short ActiveChannel { get; set; }
        
        [DispId(2)]
        public virtual extern bool BaseLineLegend { get; set; }
        
        [DispId(3)]
        public virtual extern short Channel { get; set; }
        
        [DispId(4)]
        public virtual extern int ChannelMask { get; set; }
        
        [DispId(5)]
        public virtual extern string ChartText { get; set; }
        
        /// <summary>
        /// A value may be any bitwise OR of PlotBit values, and such a combination matches no
        /// single named member, so test bits with &amp; rather than comparing with ==.
        /// </summary>
        [DispId(6)]
        public virtual extern enumDigitalMask DigitalMask { get; set; }
        
        [DispId(7)]
        public virtual extern short GridSpacingX { get; set; }
        
        [DispId(8)]
        public virtual extern short GridSpacingY { get; set; }
        
        [DispId(9)]
        public virtual extern bool GroupSetting { get; set; }
        
        [DispId(10)]
        public virtual extern bool Lock { get; set; }
        
        [DispId(11)]
        public virtual extern bool MarkWdqEvent { get; set; }
        
        [DispId(12)]
        public virtual extern uint PEraseBar { get; set; }
        
        [DispId(13)]
        public virtual extern uint PGrid { get; set; }
        
        [DispId(14)]
        public virtual extern uint PText { get; set; }
        
        [DispId(15)]
        public virtual extern short PenSize { get; set; }
        
        [DispId(16)]
        public virtual extern bool ScrollMode { get; set; }
        
        [DispId(17)]
        public virtual extern bool ShowEraseBar { get; set; }
        
        [DispId(18)]
        public virtual extern bool ShowLegend { get; set; }
        
        [DispId(19)]
        public virtual extern bool SolidBaseLine { get; set; }
        
        [DispId(20)]
        public virtual extern short Step { get; set; }
        
        /// <summary>
        /// Xmax is one value for the whole chart, while Ymax, Ymin and BaseLine are kept per
        /// channel through the indexed pairs below.
        /// </summary>
        [DispId(21)]
        public virtual extern int Xmax { get; set; }
        
        [DispId(22)]
        public virtual extern bool SumWaveforms { get; set; }
        
        [DispId(23)]
        public virtual extern bool DoubleActiveTrace { get; set; }
        
        [DispId(24)]
        public virtual extern short Persist { get; set; }
        
        [DispId(25)]
        public virtual extern string Key { get; set; }
        
        /// <summary>
        /// The line colour of channel Idx, as an OLE colour.
        /// </summary>
        [DispId(32)]
        public virtual extern uint get_PLine(short Idx);
        
        /// <summary>
        /// With get_PLine this forms one indexed property under DispId 32, which C# code calls in
        /// method form, for example set_PLine(2, colour) to change channel 2.
        /// </summary>
        [DispId(32)]
        public virtual extern void set_PLine(short Idx, uint p1);
        
        /// <summary>
        /// The event provider in this document implements the same four add and remove methods,
        /// advising one sink helper on the control's connection point for each added handler.
        /// </summary>
        public virtual extern void add_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler);
        public virtual extern void remove_ChartChanged(_DXChartEvents_ChartChangedEventHandler handler);
        /// <summary>
        /// CrossHair handlers take one int, the Offset that the control passes with DispId 2 of
        /// _DXChartEvents.
        /// </summary>
        public virtual extern void add_CrossHair(_DXChartEvents_CrossHairEventHandler handler);
        public virtual extern void remove_CrossHair(_DXChartEvents_CrossHairEventHandler handler);
        
        ///Return type: void
        ///Data: VARIANT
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

        /// <summary>
        /// Ymin uses the same short channel index and int values as Ymax. Nothing here checks that
        /// a channel's Ymin stays below its Ymax, so that ordering is left to the caller and the
        /// control.
        /// </summary>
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
