/*
 * Hosts the system ActiveX control in Windows Forms and exposes two read-only values from its
 * interface. SystemType and BoardType are each an enum from the interop assembly. Neither property
 * has a setter, so this wrapper only reads what the control reports. Both getters throw
 * InvalidActiveXStateException until AttachInterfaces has stored the interface in ocx.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    // Windows Forms host for the system control (ISystemControl).
    [AxHost.ClsidAttribute("{561038d6-076f-4464-9352-dd033b5dff05}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMSystem : AxHost
    {
        private Matrox.ActiveMIL.ISystemControl ocx = null;

        public AxMSystem() : base("561038d6-076f-4464-9352-dd033b5dff05")
        {
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x1)]
        public virtual Matrox.ActiveMIL.SystemTypeConstants SystemType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("SystemType", AxHost.ActiveXInvokeKind.PropertyGet);
                // The enum value is returned as the control gives it. Nothing here checks that it
                // is a named member.
                return ocx.SystemType;
            }
        }

        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(0x2)]
        public virtual Matrox.ActiveMIL.SystemBoardTypeConstants BoardType
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException("BoardType", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.BoardType;
            }
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        protected override void AttachInterfaces()
        {
            try
            {
                // If this throws, the exception is swallowed and ocx stays null. Both getters then
                // throw InvalidActiveXStateException.
                ocx = (Matrox.ActiveMIL.ISystemControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
