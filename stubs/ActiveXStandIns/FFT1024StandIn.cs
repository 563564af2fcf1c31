// Stand-in for the FFT ActiveX control (FFT1024Lib): it keeps the samples it is given and turns
// them into a power spectrum in dB times PowerScaler, by a plain DFT.
using System;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using FFT1024Lib;

namespace ActiveXStandIns
{
    [Guid("A1A6ED26-9A89-4E65-B60C-A287BDF93C68")]
    public class FFT1024StandIn : Control, _DFFT1024
    {
        private readonly short[] waveform = new short[1024];
        private short[] power = new short[512];

        public short PowerScaler
        {
            get { return 100; }
        }

        public void SetWaveformPt(short idx, short data)
        {
            waveform[idx] = data;
        }

        /// <summary>
        /// Transforms the first size samples; bin k of the size / 2 bins holds 10·log10 of its
        /// squared magnitude, no less than 0, times PowerScaler.
        /// </summary>
        public void FFTNow(short size)
        {
            double[] cos = new double[size], sin = new double[size];
            for (int i = 0; i < size; i++)
            {
                cos[i] = Math.Cos(2 * Math.PI * i / size);
                sin[i] = Math.Sin(2 * Math.PI * i / size);
            }
            short[] result = new short[size / 2];
            for (int k = 0; k < result.Length; k++)
            {
                double re = 0, im = 0;
                for (int i = 0; i < size; i++)
                {
                    re += waveform[i] * cos[k * i % size];
                    im -= waveform[i] * sin[k * i % size];
                }
                result[k] = (short)Math.Round(Math.Max(0, 10 * Math.Log10(re * re + im * im)) * PowerScaler);
            }
            power = result;
        }

        public object Power()
        {
            return power;
        }

        public short GetPowerPt(short idx)
        {
            return power[idx];
        }

        public short GetPeakIdx()
        {
            return (short)Array.IndexOf(power, power.Max());
        }

        public void Waveform(object data) { throw new NotImplementedException(); }
        public short GetRe(short idx) { throw new NotImplementedException(); }
        public short GetIm(short idx) { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
