/*
 * Declares the managed view of an ActiveX chart control that is reached through IDispatch.
 * _DXChart is the interface a client calls to set display options, push sample data and read or
 * write per-index scales. _DXChartEvents is the outgoing interface the control calls back on.
 * Calls are bound by DispId, so each member's number, not its name or position, must match the
 * control. The two delegates mirror the event methods one to one, and enumDigitalMask supplies the
 * bit values for DigitalMask.
 */
namespace XCHARTLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    /// <summary>
    /// ComImport with this Guid makes the runtime bind to an existing COM dispinterface instead of
    /// defining a new type.
    /// </summary>
    [ComImport()]
    [Guid("E38D8605-9ABC-42DD-B196-BE3D0F570287")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DXChart {
        
        /// <summary>
        /// DispIds 1 to 25 are plain properties, each with one number for both get and set, so
        /// renaming a property here is harmless but changing its number breaks the binding.
        /// </summary>
        [DispId(1)]
        short ActiveChannel { get; set; }
        
        [DispId(2)]
        bool BaseLineLegend { get; set; }
        
        [DispId(3)]
        short Channel { get; set; }
        
        [DispId(4)]
        int ChannelMask { get; set; }
        
        [DispId(5)]
        string ChartText { get; set; }
        
        [DispId(6)]
        enumDigitalMask DigitalMask { get; set; }
        
        [DispId(7)]
        short GridSpacingX { get; set; }
        
        [DispId(8)]
        short GridSpacingY { get; set; }
        
        [DispId(9)]
        bool GroupSetting { get; set; }
        
        [DispId(10)]
        bool Lock { get; set; }
        
        [DispId(11)]
        bool MarkWdqEvent { get; set; }
        
        [DispId(12)]
        uint PEraseBar { get; set; }
        
        [DispId(13)]
        uint PGrid { get; set; }
        
        [DispId(14)]
        uint PText { get; set; }
        
        [DispId(15)]
        short PenSize { get; set; }
        
        [DispId(16)]
        bool ScrollMode { get; set; }
        
        [DispId(17)]
        bool ShowEraseBar { get; set; }
        
        [DispId(18)]
        bool ShowLegend { get; set; }
        
        [DispId(19)]
        bool SolidBaseLine { get; set; }
        
        [DispId(20)]
        short Step { get; set; }
        
        [DispId(21)]
        int Xmax { get; set; }
        
        [DispId(22)]
        bool SumWaveforms { get; set; }
        
        [DispId(23)]
        bool DoubleActiveTrace { get; set; }
        
        [DispId(24)]
        short Persist { get; set; }
        
        [DispId(25)]
        string Key { get; set; }
        
        /// <summary>
        /// The line colour of channel Idx, as an OLE colour.
        /// </summary>
        [DispId(32)]
        uint get_PLine(short Idx);
        
        /// <summary>
        /// Shares DispId 32 with get_PLine, because under IDispatch the read and the write of one
        /// indexed property go through the same number.
        /// </summary>
        [DispId(32)]
        void set_PLine(short Idx, uint p1);
        
        ///Return type: void
        ///Data: VARIANT
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(26)]
        void Chart([MarshalAs(UnmanagedType.Struct)] object Data);
        
        ///Return type: void
        ///Buffer: short*
        ///Channel: short
        ///Total: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(27)]
        void ChartEx(ref short Buffer, short Channel, short Total);
        
        ///Return type: void
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(28)]
        void CopyToClipboard();
        
        ///Return type: void
        ///X: short
        ///Y: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(29)]
        void SetTextPos(short X, short Y);

        /// <summary>
        /// Ymax (33), Ymin (34) and BaseLine (35) follow the PLine pattern: Idx selects the entry,
        /// and each get_/set_ pair shares one DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        int get_Ymax(short Idx);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        void set_Ymax(short Idx, int p1);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        int get_Ymin(short Idx);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        void set_Ymin(short Idx, int p1);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        int get_BaseLine(short Idx);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        void set_BaseLine(short Idx, int p1);
        
        ///Return type: void
        ///X: short
        ///Y: short
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(30)]
        void AuxCrossHair(short X, short Y);
        
        ///Return type: void
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(31)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void EvenSpacing();
    }
    /// <summary>
    /// Outgoing interface that the control calls through; the client implements it in a sink
    /// registered at the control's connection point, as _DXChartEvents_SinkHelper does.
    /// </summary>
    [ComImport()]
    [Guid("5F38B0F8-31A1-4BC6-9C2B-756F2EF46083")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DXChartEvents {
        
        ///Return type: void
        ///Min: int
        ///Max: int
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void ChartChanged(int Min, int Max);
        
        ///Return type: void
        ///Offset: int
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void CrossHair(int Offset);
    }

#pragma warning disable 1591

    /// <summary>
    /// Same parameters as _DXChartEvents.ChartChanged, so a sink can pass Min and Max straight
    /// through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DXChartEvents_ChartChangedEventHandler(int Min, int Max);

    /// <summary>
    /// Counterpart for CrossHair, which receives Offset unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DXChartEvents_CrossHairEventHandler(int Offset);

    /// <summary>
    /// Disabled is zero and each PlotBitN is the single bit 1 &lt;&lt; N, so PlotBit10 = 1 &lt;&lt;
    /// 10 = 0x0400 = 1024, and the named bits fill the low 16 bits. Without a Flags attribute, a
    /// combination such as PlotBit0 | PlotBit3 (0x0009) is still a valid value but prints as 9.
    /// </summary>
    public enum enumDigitalMask
    {
        Disabled = 0,
        PlotBit0 = 0x0001,
        PlotBit1 = 0x0002,
        PlotBit2 = 0x0004,
        PlotBit3 = 0x0008,
        PlotBit4 = 0x0010,
        PlotBit5 = 0x0020,
        PlotBit6 = 0x0040,
        PlotBit7 = 0x0080,
        PlotBit8 = 0x0100,
        PlotBit9 = 0x0200,
        PlotBit10 = 0x0400,
        PlotBit11 = 0x0800,
        PlotBit12 = 0x1000,
        PlotBit13 = 0x2000,
        PlotBit14 = 0x4000,
        PlotBit15 = 0x8000,
    }

#pragma warning restore 1591

}
