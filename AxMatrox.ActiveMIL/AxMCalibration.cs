/*
 * Hosts the calibration ActiveX control by CLSID and, once it exists, keeps it cast to
 * ICalibrationControl in ocx. It exposes no members of that control and routes SetVisibleCore and
 * ProcessMnemonic through AxHostSupport like the other wrappers.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL.Calibration
{
    // Windows Forms host for the calibration control; the programs only refer to it by name.
    [AxHost.ClsidAttribute("{b614434f-e755-49e8-ad34-9029ed57df06}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMCalibration : AxHost
    {
        private Matrox.ActiveMIL.Calibration.ICalibrationControl ocx = null;

        public AxMCalibration() : base("b614434f-e755-49e8-ad34-9029ed57df06")
        {
        }

        protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

        protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

        override protected void AttachInterfaces()
        {
            try
            {
                // An exception from GetOcx or from the cast is swallowed, and ocx stays null.
                ocx = (Matrox.ActiveMIL.Calibration.ICalibrationControl)GetOcx();
            }
            catch
            {
            }
        }
    }
}
