// Stand-in for the chart ActiveX control (XCHARTLib): it draws the Short array it is given as a
// line across the control, and raises CrossHair with the point under the mouse.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using XCHARTLib;

namespace ActiveXStandIns
{
    /// <summary>
    /// Keeps Ymin and Ymax per channel index in dictionaries, falling back to 0 and 16000 for an
    /// index never set, though Chart reads only index 0. Each Chart call renders into a new bitmap,
    /// disposes the previous one and invalidates, so OnPaint only copies the latest picture. The
    /// mouse handler maps X back to a point as X times Xmax over the width: X 100 on a 200-pixel
    /// control with Xmax 512 gives 256.
    /// </summary>
    [Guid("DE6ABC4D-9748-490F-A2A8-D779C25B8286")]
    public class XChartStandIn : ConnectionPointControl<_DXChartEvents>, _DXChart
    {
        private readonly Dictionary<short, int> ymin = new Dictionary<short, int>();
        private readonly Dictionary<short, int> ymax = new Dictionary<short, int>();
        private Bitmap picture;

        public XChartStandIn()
        {
            BackColor = Color.Black;
        }

        /// <summary>
        /// Xmax is the number of points across; Chart draws Xmax points over the width.
        /// </summary>
        public int Xmax { get; set; } = 512;

        /// <summary>
        /// While Lock is True, Chart leaves the picture as it is.
        /// </summary>
        public bool Lock { get; set; }

        public int get_Ymin(short Idx)
        {
            return ymin.TryGetValue(Idx, out int value) ? value : 0;
        }

        public void set_Ymin(short Idx, int p1)
        {
            ymin[Idx] = p1;
        }

        /// <summary>
        /// The default fits the FFT's power values, dB times 100.
        /// </summary>
        public int get_Ymax(short Idx)
        {
            return ymax.TryGetValue(Idx, out int value) ? value : 16000;
        }

        public void set_Ymax(short Idx, int p1)
        {
            ymax[Idx] = p1;
        }

        /// <summary>
        /// Draws the values as a line, scaled between Ymin and Ymax of channel 0.
        /// </summary>
        public void Chart(object Data)
        {
            if (Lock) return;
            short[] data = (short[])Data;
            int low = get_Ymin(0), high = get_Ymax(0);
            PointF[] points = new PointF[Math.Min(Xmax, data.Length)];
            for (int i = 0; i < points.Length; i++)
                points[i] = new PointF(i * (float)Width / Xmax, (Height - 1) * (1 - (data[i] - low) / (float)(high - low)));
            Bitmap next = new Bitmap(Math.Max(1, Width), Math.Max(1, Height));
            using (Graphics g = Graphics.FromImage(next))
            {
                g.Clear(Color.Black);
                if (points.Length > 1) g.DrawLines(Pens.Lime, points);
            }
            picture?.Dispose();
            picture = next;
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (picture != null) e.Graphics.DrawImageUnscaled(picture, 0, 0);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            foreach (_DXChartEvents sink in Sinks) sink.CrossHair(e.X * Xmax / Math.Max(1, Width));
        }

        public short ActiveChannel { get; set; }
        public bool BaseLineLegend { get; set; }
        public short Channel { get; set; }
        public int ChannelMask { get; set; }
        public string ChartText { get; set; }
        public enumDigitalMask DigitalMask { get; set; }
        public short GridSpacingX { get; set; }
        public short GridSpacingY { get; set; }
        public bool GroupSetting { get; set; }
        public bool MarkWdqEvent { get; set; }
        public uint PEraseBar { get; set; }
        public uint PGrid { get; set; }
        public uint PText { get; set; }
        public short PenSize { get; set; }
        public bool ScrollMode { get; set; }
        public bool ShowEraseBar { get; set; }
        public bool ShowLegend { get; set; }
        public bool SolidBaseLine { get; set; }
        public short Step { get; set; }
        public bool SumWaveforms { get; set; }
        public bool DoubleActiveTrace { get; set; }
        public short Persist { get; set; }
        public string Key { get; set; }
        public uint get_PLine(short Idx) { throw new NotImplementedException(); }
        public void set_PLine(short Idx, uint p1) { throw new NotImplementedException(); }
        public void ChartEx(ref short Buffer, short Channel, short Total) { throw new NotImplementedException(); }
        public void CopyToClipboard() { throw new NotImplementedException(); }
        public void SetTextPos(short X, short Y) { throw new NotImplementedException(); }
        public int get_BaseLine(short Idx) { throw new NotImplementedException(); }
        public void set_BaseLine(short Idx, int p1) { throw new NotImplementedException(); }
        public void AuxCrossHair(short X, short Y) { throw new NotImplementedException(); }
        public void EvenSpacing() { throw new NotImplementedException(); }
    }
}
