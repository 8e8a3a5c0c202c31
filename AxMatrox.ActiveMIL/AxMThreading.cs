/*
 * Hosts the threading ActiveX control in Windows Forms and forwards two calls to its interface.
 * Threads is a method taking an index, not an indexer, and it returns an IThread. Both members
 * throw InvalidActiveXStateException until AttachInterfaces sets ocx.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    // Windows Forms host for the threading control (IThreadingControl).
    [AxHost.ClsidAttribute("{08b1a658-1a24-4f7a-974b-1589d58f0363}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMThreading : AxHost
    {
        private Matrox.ActiveMIL.IThreadingControl ocx = null;

        public AxMThreading() : base("08b1a658-1a24-4f7a-974b-1589d58f0363")
        {
        }

        public virtual Matrox.ActiveMIL.IThread Threads(Int32 index)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Threads", AxHost.ActiveXInvokeKind.MethodInvoke);
            // The index is not range-checked here. An out-of-range value goes to the control, and
            // any failure returns as an exception mapped from its HRESULT.
            return ocx.Threads(index);
        }

        public virtual void Wait(Matrox.ActiveMIL.ThrWaitOptionConstants option, Matrox.ActiveMIL.ThrWaitMaskBufferConstants mask, Int32 reserved)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Wait", AxHost.ActiveXInvokeKind.MethodInvoke);
            // All three arguments, including reserved, are forwarded unchanged without checks.
            ocx.Wait(option, mask, reserved);
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (Matrox.ActiveMIL.IThreadingControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
