/*
 * Lets a Windows Forms form host the metrology ActiveX control and reach it from managed code.
 * AxHost creates the control from the CLSID passed to the base constructor and then calls
 * AttachInterfaces, which keeps the interface in ocx. Results, Features and Tolerances are
 * read-only here and return the control's objects untyped, so callers cast them to the interop
 * interfaces. Every member throws InvalidActiveXStateException while ocx is null.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.Metrology
{
    // Windows Forms host for the metrology control; every member forwards to IMetrologyControl.
    [AxHost.ClsidAttribute("{73c34dc3-29be-48d0-b4cb-bae5857679bd}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMMetrology : AxHost
    {
        /// <summary>
        /// Set only by AttachInterfaces. Each member checks it before calling through.
        /// </summary>
        private Matrox.ActiveMIL.Metrology.IMetrologyControl ocx = null;

        public AxMMetrology() : base("73c34dc3-29be-48d0-b4cb-bae5857679bd")
        {
        }

        /// <summary>
        /// The getter returns the IDispatch object as a plain object. Using it typed needs a cast,
        /// which queries the COM object and throws InvalidCastException if the interface is
        /// unsupported.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Object Results
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Results", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Results;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Object Features
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Features", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Features;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x3)]
        public virtual Object Tolerances
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Tolerances", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Tolerances;
            }
        }

        public virtual void Calculate()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Calculate", AxHost.ActiveXInvokeKind.MethodInvoke);
            // A failing HRESULT from the control comes back as a managed exception mapped by
            // interop, not as a return value.
            ocx.Calculate();
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        override protected void AttachInterfaces()
        {
            try
            {
                // A failed GetOcx or cast is swallowed, leaving ocx null. Every later call then
                // throws InvalidActiveXStateException instead of reaching the control.
                ocx = (Matrox.ActiveMIL.Metrology.IMetrologyControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
