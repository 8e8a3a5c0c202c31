// Stand-in for the imaging runtime's threading control: thread settings and the wait for asynchronous work.
using System.Collections.Generic;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [Guid("08b1a658-1a24-4f7a-974b-1589d58f0363")]
    public class Threading : StandInComponent, IThreadingControl
    {
        readonly Dictionary<int, IThread> threads = new Dictionary<int, IThread>();

        public IThread Threads(int Index)
        {
            lock (threads)
            {
                IThread thread;
                if (!threads.TryGetValue(Index, out thread))
                    threads[Index] = thread = new ThreadSettings();
                return thread;
            }
        }

        /// <summary>Nothing runs asynchronously in this stand-in's compression, so nothing is outstanding.</summary>
        public void Wait(ThrWaitOptionConstants Option, ThrWaitMaskBufferConstants Mask, int Reserved) { }

        class ThreadSettings : IThread
        {
            public ThrBusMasterCopyModeConstants BusMasterCopyMode { get; set; }
        }
    }
}
