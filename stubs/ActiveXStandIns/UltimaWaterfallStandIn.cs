// Stand-in for the waterfall ActiveX control (ULTIMAWATERFALLLib), a renderer: it draws each row
// it is given where the chosen direction puts it, one pixel per bin and the value as a colour, and
// raises CrossHair with the pixel under the mouse.
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ULTIMAWATERFALLLib;

namespace ActiveXStandIns
{
    [Guid("FD386E4C-430A-438C-9B53-580F0EC30E69")]
    public class UltimaWaterfallStandIn : ConnectionPointControl<_DUltimaWaterfallEvents>, _DUltimaWaterfall
    {
        private Bitmap picture;

        public UltimaWaterfallStandIn()
        {
            BackColor = Color.Black;
        }

        public string Key { get; set; }
        public enumColorScale ScalingMethod { get; set; }
        public int Xmax { get; set; }
        public enumCharDir ChartDirection { get; set; }
        public enumCharType ChartType { get; set; }

        /// <summary>
        /// In 3D, the band of pixels that a row's values rise into above its base line.
        /// </summary>
        public short ColorDepth { get; set; } = 32;

        /// <summary>
        /// Moves the older rows one pixel the way the direction runs, then draws the newest row:
        /// uwT2B at the top, uwB2T at the bottom, uwR2L and uwR2Lx as the right column (0 Hz at the
        /// top and at the bottom), uwSlope at the bottom and uwNSlope at the top, older rows
        /// moving one pixel to the right too. In 3D each value rises as a line from the row, and
        /// uwNSlope's newest row lies ColorDepth pixels down.
        /// </summary>
        public void Chart(object Data)
        {
            short[] row = (short[])Data;
            int width = Math.Max(1, Width), height = Math.Max(1, Height);
            int dx = 0, dy = 0, x = 0, y = 0;
            switch (ChartDirection)
            {
                case enumCharDir.uwT2B: dy = 1; break;
                case enumCharDir.uwB2T: dy = -1; y = height - 1; break;
                case enumCharDir.uwR2L: case enumCharDir.uwR2Lx: dx = -1; x = width - 1; break;
                case enumCharDir.uwSlope: dx = 1; dy = -1; y = height - 1; break;
                case enumCharDir.uwNSlope: dx = 1; dy = 1; y = ChartType == enumCharType.uw3D ? ColorDepth : 0; break;
            }
            bool column = dy == 0;
            int depth = ChartType == enumCharType.uw3D && !column ? ColorDepth : 0;
            int low = row.Min(), range = Math.Max(1, row.Max() - low);
            Bitmap next = new Bitmap(width, height);
            using (Graphics g = Graphics.FromImage(next))
            {
                g.Clear(Color.Black);
                if (picture != null) g.DrawImageUnscaled(picture, dx, dy);
                for (int i = 0; i < row.Length; i++)
                {
                    int level = (row[i] - low) * 510 / range, rise = (row[i] - low) * depth / range;
                    using (Brush brush = new SolidBrush(Color.FromArgb(Math.Min(255, level), Math.Max(0, level - 255), 0)))
                    {
                        if (!column) g.FillRectangle(brush, i, y - rise, 1, rise + 1);
                        else g.FillRectangle(brush, x, ChartDirection == enumCharDir.uwR2L ? i : height - 1 - i, 1, 1);
                    }
                }
            }
            picture?.Dispose();
            picture = next;
            Invalidate();
        }

        public void Copy2Clipboard()
        {
            Clipboard.SetImage(picture != null ? new Bitmap(picture) : new Bitmap(Math.Max(1, Width), Math.Max(1, Height)));
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (picture != null) e.Graphics.DrawImageUnscaled(picture, 0, 0);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            foreach (_DUltimaWaterfallEvents sink in Sinks) sink.CrossHair((short)e.X, (short)e.Y);
        }

        public uint get_ColorScale(short idx) { throw new NotImplementedException(); }
        public void set_ColorScale(short idx, uint p1) { throw new NotImplementedException(); }
        public void set_Data(short Index, short p1) { throw new NotImplementedException(); }
        public void ChartNow(short Length) { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
