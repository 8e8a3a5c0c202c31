/*
 * Wraps the application ActiveX control for Windows Forms. AxHost creates the control from the
 * CLSID passed to the constructor, and AttachInterfaces then casts it to IApplicationControl and
 * keeps it in ocx. Each COM property and method forwards to ocx. Until that cast has succeeded,
 * ocx is null and the member throws AxHost.InvalidActiveXStateException, naming itself and saying
 * whether it was a get or a call. Visibility changes and mnemonic keys go through AxHostSupport,
 * which picks Control's own implementation on Mono and AxHost's elsewhere.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    // Windows Forms host for the application control (IApplicationControl).
    [AxHost.ClsidAttribute("{75f6a417-888f-4535-a65d-34ce5d3491f3}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMApplication : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; it is the only state the wrapper keeps, and every
        /// forwarding member reads it.
        /// </summary>
        private Matrox.ActiveMIL.IApplicationControl ocx = null;

        public AxMApplication() : base("75f6a417-888f-4535-a65d-34ce5d3491f3")
        {
        }

        /// <summary>
        /// Hidden from the property grid and from designer-generated code, so form code neither
        /// reads nor writes it; reading it needs the attached control.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual String ActiveMILImagesPath
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ActiveMILImagesPath", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.ActiveMILImagesPath;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Matrox.ActiveMIL.IApplicationTimer Timer
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Timer", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Timer;
            }
        }

        public virtual Object CreateObject(String objectName, Boolean automaticAllocation)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CreateObject", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.CreateObject(objectName, automaticAllocation);
        }

        public virtual Object Inquire(Matrox.ActiveMIL.AppInquireAndControlConstants parameter)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Inquire", AxHost.ActiveXInvokeKind.MethodInvoke);
            return ocx.Inquire(parameter);
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (Matrox.ActiveMIL.IApplicationControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
