/*
 * Lets a Windows Forms form host the image processing ActiveX control and call it from managed
 * code. AxHost creates the COM control from the CLSID given to the base constructor and then calls
 * AttachInterfaces, which stores the control's interface in ocx. Each property accessor and method
 * checks ocx first and throws InvalidActiveXStateException while it is null. Values pass straight
 * through without conversion.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.ImageProcessing
{
    // Windows Forms host for the image processing control (IImageProcessingControl).
    [AxHost.ClsidAttribute("{d45cd4af-79f3-423d-8f45-dcda7c47db8f}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMImageProcessing : AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. The null check in each member is the only
        /// guard against calling a control that is not attached yet.
        /// </summary>
        private Matrox.ActiveMIL.ImageProcessing.IImageProcessingControl ocx = null;

        public AxMImageProcessing() : base("d45cd4af-79f3-423d-8f45-dcda7c47db8f")
        {
        }

        /// <summary>
        /// Browsable(false) hides the property from the property grid. Hidden stops the designer
        /// from writing code for it, so form initialization never sets it before the control is
        /// attached.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Object Source1
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Source1", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Source1;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Source1", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Source1 = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Object Destination
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Destination", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Destination;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Destination", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Destination = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x3)]
        public virtual Matrox.ActiveMIL.ImageProcessing.DeinterlaceParameters DeinterlaceParameters
        {
            // Only a getter is exposed, so this wrapper offers no way to replace the parameters
            // object.
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DeinterlaceParameters", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.DeinterlaceParameters;
            }
        }

        public virtual void Deinterlace()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Deinterlace", AxHost.ActiveXInvokeKind.MethodInvoke);
            // Missing.Value tells COM interop that the optional argument is omitted. The control
            // sees the parameter as not supplied, which differs from passing null.
            ocx.Deinterlace(System.Reflection.Missing.Value);
        }

        public virtual void Deinterlace(Object sourceImages)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Deinterlace", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Deinterlace(sourceImages);
        }

        /// <summary>
        /// Both overrides delegate to the shared AxHostSupport helper and hand it the base method
        /// as a delegate.
        /// </summary>
        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        protected override void AttachInterfaces()
        {
            try
            {
                // If GetOcx or the cast throws, the exception is swallowed and ocx stays null. The
                // failure then shows up as InvalidActiveXStateException from the first member
                // used.
                ocx = (Matrox.ActiveMIL.ImageProcessing.IImageProcessingControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
