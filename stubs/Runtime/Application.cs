// Stand-in for the imaging runtime's application and system controls and the application timer.
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [Guid("75f6a417-888f-4535-a65d-34ce5d3491f3")]
    public class Application : StandInComponent, IApplicationControl
    {
        /// <summary>ACTIVEMIL_IMAGES, or the Images folder beside this assembly; ends in a separator.</summary>
        public string ActiveMILImagesPath
        {
            get
            {
                var path = Environment.GetEnvironmentVariable("ACTIVEMIL_IMAGES");
                if (string.IsNullOrEmpty(path))
                    path = Path.Combine(Path.GetDirectoryName(new Uri(typeof(Application).Assembly.CodeBase).LocalPath), "Images");
                return path.EndsWith(Path.DirectorySeparatorChar.ToString()) ? path : path + Path.DirectorySeparatorChar;
            }
        }

        public IApplicationTimer Timer { get; } = new ApplicationTimer();

        public object CreateObject(string ObjectName, bool AutomaticAllocation)
        {
            if (ObjectName != "MIL.Image")
                throw new ArgumentException("Unknown object " + ObjectName + ".");
            return new ImageBuffer();
        }

        /// <summary>No option is licensed on this stand-in.</summary>
        public object Inquire(AppInquireAndControlConstants Parameter)
        {
            if (Parameter == AppInquireAndControlConstants.M_LICENSE_OPTIONS)
                return (int)AppLicenseOptionsConstants.M_LICENSE_NONE;
            return 0;
        }
    }

    public class ApplicationTimer : IApplicationTimer
    {
        readonly Stopwatch watch = Stopwatch.StartNew();

        public AppTimerSynchronizationModeConstants SynchronizationMode { get; set; }
        public void Reset() => watch.Restart();
        public double Read() => watch.Elapsed.TotalSeconds;

        public void Wait(double Seconds)
        {
            if (Seconds > 0)
                Thread.Sleep(TimeSpan.FromSeconds(Seconds));
        }
    }

    /// <summary>A frame grabber system, not the host: no licensed option is enabled for free.</summary>
    [Guid("561038d6-076f-4464-9352-dd033b5dff05")]
    public class SystemComponent : StandInComponent, ISystemControl
    {
        public SystemTypeConstants SystemType => SystemTypeConstants.M_SYSTEM_FRAME_GRABBER;
        public SystemBoardTypeConstants BoardType => SystemBoardTypeConstants.M_BOARD_DEFAULT;
    }
}
