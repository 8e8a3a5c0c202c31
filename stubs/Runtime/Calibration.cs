// Stand-in for the imaging runtime's calibration control: a uniform pixel-to-world scale that images
// and models name (CalibrationName).
using System;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.Calibration;

namespace ImagingRuntime
{
    [Guid("b614434f-e755-49e8-ad34-9029ed57df06")]
    public class Calibration : StandInComponent, ICalibrationControl
    {
        /// <summary>Persisted: world units per pixel.</summary>
        public double PixelSize { get; set; } = 1;

        /// <summary>The calibration control of that name.</summary>
        internal static Calibration Named(string name)
            => Activation.Unwrap(name) as Calibration ?? throw new ArgumentException(name + " is not a calibration.");

        /// <summary>World units per pixel of an image: 1 unless it names a calibration.</summary>
        internal static double Scale(ImageBuffer image)
            => string.IsNullOrEmpty(image.CalibrationName) ? 1 : Named(image.CalibrationName).PixelSize;
    }
}
