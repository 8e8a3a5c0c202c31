/*
 * Hosts the model finder ActiveX control in Windows Forms and forwards four members to its
 * interface. Models comes back as an untyped object, while Results is returned as the typed
 * ModelFinderResults interface. Preprocess and Find pass straight through with no arguments. This
 * wrapper enforces no order between them, so any sequence the control needs is up to the caller.
 * Each member throws InvalidActiveXStateException until AttachInterfaces has set ocx.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.ModelFinder
{
    // Windows Forms host for the model finder control; every member forwards to IModelFinderControl.
    [AxHost.ClsidAttribute("{f3e9b36b-4103-43c2-915b-15222cc33980}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMModelFinder : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces stores the control's interface.
        /// </summary>
        private Matrox.ActiveMIL.ModelFinder.IModelFinderControl ocx = null;

        public AxMModelFinder() : base("f3e9b36b-4103-43c2-915b-15222cc33980")
        {
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Object Models
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Models", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Models;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Matrox.ActiveMIL.ModelFinder.ModelFinderResults Results
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Results;
            }
        }

        public virtual void Preprocess()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Preprocess", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Preprocess();
        }

        public virtual void Find()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Find", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Find();
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        override protected void AttachInterfaces()
        {
            try
            {
                // Any exception from GetOcx or the cast is swallowed and ocx stays null. Later
                // calls then fail with InvalidActiveXStateException.
                ocx = (Matrox.ActiveMIL.ModelFinder.IModelFinderControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
