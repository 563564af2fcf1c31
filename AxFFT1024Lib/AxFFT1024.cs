namespace AxFFT1024Lib {
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using AxHost = ActiveXStandIns.AxHost;
    
    
    /// <summary>
    ///This class contains the ActiveX container implementation of the
    ///FFT1024 ActiveX Control class, with the members that Form1 calls.
    ///</summary>
    [AxHost.ClsidAttribute("{a1a6ed26-9a89-4e65-b60c-a287bdf93c68}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxFFT1024 : AxHost {

        /// <summary>
        /// Null until AttachInterfaces runs; every member checks it first and throws
        /// InvalidActiveXStateException.
        /// </summary>
        private FFT1024Lib._DFFT1024 ocx;

        public AxFFT1024() : 
                base("a1a6ed26-9a89-4e65-b60c-a287bdf93c68") {
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual short PowerScaler {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PowerScaler", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PowerScaler;
            }
        }
        
        public virtual object Power() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Power", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Power();
        }
        
        public virtual void SetWaveformPt(short idx, short data) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetWaveformPt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetWaveformPt(idx, data);
        }
        
        public virtual short GetPowerPt(short idx) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetPowerPt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetPowerPt(idx);
        }
        
        public virtual void FFTNow(short size) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("FFTNow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.FFTNow(size);
        }
        
        public virtual short GetPeakIdx() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetPeakIdx", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetPeakIdx();
        }
        
        /// <summary>
        /// Binds the typed interface every member goes through. If the cast fails the exception is
        /// swallowed and ocx stays null.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((FFT1024Lib._DFFT1024)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }
}
