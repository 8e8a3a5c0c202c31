using System;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Calibration
{
	// The calibration control. The program only names it (Image.CalibrationName), so no member is declared.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("510509E0-73CF-4B76-BA5F-9F54057EE39A")]
	public interface ICalibrationControl
	{
	}
}
