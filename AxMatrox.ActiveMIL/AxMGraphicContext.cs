/*
 * Wraps the graphic context ActiveX control. AttachInterfaces keeps the control cast to
 * IGraphicContextControl in ocx. Each property and method checks that ocx is set, throws
 * AxHost.InvalidActiveXStateException if it is not, and otherwise forwards to ocx. ForegroundColor
 * converts between System.Drawing.Color and the control's OLE color, held as uint. Visibility and
 * mnemonics route through AxHostSupport.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    // Windows Forms host for the graphic context control (IGraphicContextControl); Text is CtlText.
    [AxHost.ClsidAttribute("{27223fa3-5130-4933-a593-4217d7b73030}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMGraphicContext : AxHost
    {
        private Matrox.ActiveMIL.IGraphicContextControl ocx = null;

        public AxMGraphicContext() : base("27223fa3-5130-4933-a593-4217d7b73030")
        {
        }

        /// <summary>
        /// Typed Object; the wrapper passes whatever it is given to the control without checking
        /// its type.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Object Image
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.Image;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.Image = value;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Color ForegroundColor
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ForegroundColor", AxHost.ActiveXInvokeKind.PropertyGet);
                // ColorTranslator.FromOle reads the value as 0x00BBGGRR, so a stored 0x0000FF00
                // comes back as green; the int cast is needed because FromOle takes an int.
                return ColorTranslator.FromOle((int)ocx.ForegroundColor);
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("ForegroundColor", AxHost.ActiveXInvokeKind.PropertySet);
                // ToOle gives the BGR int; for example, Color.Red becomes 0x000000FF, which is
                // stored as the uint 255.
                ocx.ForegroundColor = (uint)ColorTranslator.ToOle(value);
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x3)]
        public virtual Matrox.ActiveMIL.RegionOfInterest DrawingRegion
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("DrawingRegion", AxHost.ActiveXInvokeKind.PropertyGet);
                // There is only a getter; the wrapper gives no way to replace the region.
                return ocx.DrawingRegion;
            }
        }

        public virtual void Cross()
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("Cross", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Cross();
        }

        /// <summary>
        /// Control already has a Text property, so the control's Text is reached through this
        /// method, which passes its argument on as an Object.
        /// </summary>
        public virtual void CtlText(Object value)
        {
            if (ocx == null)
                throw new AxHost.InvalidActiveXStateException("CtlText", AxHost.ActiveXInvokeKind.MethodInvoke);
            ocx.Text(value);
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (Matrox.ActiveMIL.IGraphicContextControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
