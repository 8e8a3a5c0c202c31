// Stand-in for the imaging runtime's digitizer: grabs from the simulated camera (Camera.cs) into its
// image, once, continuously, or into an array of images with multiple buffering.
using System;
using System.Linq;
using System.Runtime.InteropServices;
using System.Threading;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [Guid("b9475b93-8f25-11d0-914b-00a024d24992")]
    public class Digitizer : StandInComponent, IDigitizerControl
    {
        readonly Buffering buffering;
        volatile Camera camera;
        volatile ImageBuffer image;
        Thread continuous;
        volatile bool halting;

        public Digitizer()
        {
            buffering = new Buffering(this);
        }

        /// <summary>Persisted: the digitizer allocates itself when first used.</summary>
        public bool AutomaticAllocation { get; set; }

        public bool IsAllocated => camera != null;

        public void Allocate()
        {
            lock (this)
                if (camera == null)
                    camera = Camera.Connect();
        }

        public void Free()
        {
            Halt();
            buffering.Halt(true);
            camera = null;
        }

        /// <summary>The camera, allocated now if AutomaticAllocation is set.</summary>
        Camera CameraInUse()
        {
            if (camera == null && AutomaticAllocation)
                Allocate();
            return camera ?? throw new InvalidOperationException("The digitizer is not allocated.");
        }

        /// <summary>The camera if there is one (sizes read before allocation give the defaults).</summary>
        Camera Connected()
        {
            try
            {
                return camera ?? (AutomaticAllocation ? CameraInUse() : null);
            }
            catch (InvalidOperationException)
            {
                return null;
            }
        }

        public int SizeX => Connected()?.SizeX ?? 640;
        public int SizeY => Connected()?.SizeY ?? 480;
        public int NumberOfBands => Connected()?.NumberOfBands ?? 1;
        /// <summary>
        /// ScaleX and ScaleY are only stored, so grabs keep the camera's full size rather than
        /// being scaled as the library's digitizer scales them.
        /// </summary>
        public double ScaleX { get; set; } = 1;
        public double ScaleY { get; set; } = 1;
        public DigGrabModeConstants GrabMode { get; set; } = DigGrabModeConstants.M_SYNCHRONOUS;

        public object Image
        {
            get { return image; }
            set { image = (ImageBuffer)Activation.Unwrap(value); }
        }

        public string ImageName
        {
            get { return image?.Host?.Name ?? ""; }
            set { Image = value; }
        }

        ImageBuffer Target() => image ?? throw new InvalidOperationException("The digitizer has no image to grab into.");

        /// <summary>Waits for the next frame and copies it into the image (the same in both grab modes,
        /// so an asynchronous grab is complete when it returns).</summary>
        public void Grab() => CameraInUse().Grab(Target());

        public void GrabContinuous()
        {
            var source = CameraInUse();
            var target = Target();
            lock (this)
            {
                if (continuous != null)
                    return;
                halting = false;
                continuous = new Thread(() =>
                {
                    while (!halting)
                        source.Grab(target);
                }) { IsBackground = true, Name = "Digitizer continuous grab" };
                continuous.Start();
            }
        }

        public bool GrabInProgress => continuous != null;

        /// <summary>Stops the continuous grab after the frame in progress.</summary>
        public void Halt()
        {
            var running = continuous;
            if (running == null)
                return;
            halting = true;
            if (running != Thread.CurrentThread)
                running.Join();
            continuous = null;
        }

        public MultipleBuffering MultipleBuffering => buffering;

        /// <summary>Grabs into an array of images on a worker thread, raising ProcessModifiedImage with
        /// the index of each filled image.</summary>
        class Buffering : MultipleBuffering
        {
            readonly Digitizer digitizer;
            Thread worker;
            volatile bool halting;
            volatile int processed, missed;
            long first, last;
            Exception failure;

            public Buffering(Digitizer digitizer)
            {
                this.digitizer = digitizer;
            }

            public DigSynchronizationModeConstants SynchronizationMode { get; set; } = DigSynchronizationModeConstants.M_CALLBACK;
            public int SequenceCount { get; set; } = 1;
            public int NumberOfFrameProcessed => processed;
            public int NumberOfFrameMissed => missed;

            /// <summary>Measured: the frames processed over the camera frames that passed meanwhile.</summary>
            public double FrameRate => processed == 0 ? 0 : processed * Camera.FrameRate / (last - first + 1);

            /// <summary>M_GRAB grabs SequenceCount frames and returns; M_GRAB_TO_AVI_FILE grabs round
            /// robin until Halt.</summary>
            public void Process(DigOperationConstants Operation, object Images)
            {
                Halt(true);
                var camera = digitizer.CameraInUse();
                var images = Activation.UnwrapImages(Images);
                var slots = Enumerable.Range(0, images.Length).Where(i => images[i] != null).ToArray();
                if (slots.Length == 0)
                    throw new ArgumentException("No image to grab into.");
                int count = Operation == DigOperationConstants.M_GRAB ? SequenceCount : int.MaxValue;
                processed = missed = 0;
                halting = false;
                worker = new Thread(() => Run(camera, images, slots, count)) { IsBackground = true, Name = "Digitizer multiple buffering" };
                worker.Start();
                if (Operation == DigOperationConstants.M_GRAB)
                {
                    worker.Join();
                    Halt(true);
                }
            }

            void Run(Camera camera, ImageBuffer[] images, int[] slots, int count)
            {
                try
                {
                    for (int i = 0; i < count && !halting; i++)
                    {
                        int slot = slots[i % slots.Length];
                        long frame = camera.Grab(images[slot]);
                        if (i == 0)
                            first = frame;
                        else
                            missed += (int)(frame - last - 1);
                        last = frame;
                        processed++;
                        (digitizer.Sink as IDigitizerEvents)?.ProcessModifiedImage(slot);
                    }
                }
                catch (Exception e)
                {
                    failure = e;
                }
            }

            /// <summary>Stops after the frame in progress and waits for its handler (run from the UI
            /// thread, this only works because handlers redraw displays without blocking Invoke).</summary>
            public void Halt(bool Wait)
            {
                var running = worker;
                if (running == null)
                    return;
                halting = true;
                if (running != Thread.CurrentThread)
                    running.Join();
                worker = null;
                var error = failure;
                failure = null;
                if (error != null)
                    throw new InvalidOperationException("The grab failed: " + error.Message, error);
            }
        }

        public int DeviceNumber { get; set; }
        public Matrox.ActiveMIL.DigInitializationFlagConstants InitializationFlag { get; set; }
        /// <summary>
        /// These event flags are only stored; enabling them raises no event here, where the library
        /// raises the matching grab or field event. The only event this stub raises is
        /// ProcessModifiedImage, from multiple buffering.
        /// </summary>
        public bool GrabFrameStartEvent { get; set; }
        public bool GrabEndEvent { get; set; }
        public bool GrabStartEvent { get; set; }
        public bool GrabFrameEndEvent { get; set; }
        public bool GrabFieldEndEvent { get; set; }
        public bool GrabFieldEndOddEvent { get; set; }
        public bool GrabFieldEndEvenEvent { get; set; }
        public bool FrameStartEvent { get; set; }
        public bool FieldStartEvent { get; set; }
        public bool FieldStartOddEvent { get; set; }
        public bool FieldStartEvenEvent { get; set; }
        public int GrabFieldNumber { get; set; }
        public bool GrabHaltOnNextField { get; set; }
        public Matrox.ActiveMIL.DigSignalSourceConstants TriggerSource { get; set; }
        public bool UserBit0 { get; set; }
        public bool UserBit2 { get; set; }
        public bool UserBit3 { get; set; }
        public bool UserBit4 { get; set; }
        public bool UserBit5 { get; set; }
        public bool TriggerEnabled { get; set; }
        public Matrox.ActiveMIL.DigGrabStartModeConstants GrabStartMode { get; set; }
        public bool UserBit1 { get; set; }
        public Matrox.ActiveMIL.DigSignalModeConstants TriggerMode { get; set; }
        public Matrox.ActiveMIL.DigInputGainConstants InputGain { get; set; }
        public bool Exposure1Enabled { get; set; }
        public Matrox.ActiveMIL.DigSignalSourceConstants Exposure1Source { get; set; }
        public bool ExposureBypass { get; set; }
        public Matrox.ActiveMIL.DigUserFormatConstants UserInFormat { get; set; }
        public Matrox.ActiveMIL.DigUserFormatConstants UserOutFormat { get; set; }
        public Matrox.ActiveMIL.DigLUTPaletteConstants LUTPalette { get; set; }
        public bool InputTypeVCR { get; set; }
        public bool ExternalChrominance { get; set; }
        public Matrox.ActiveMIL.DigSignalModeConstants Exposure1Mode { get; set; }
        public double BlackReference { get; set; }
        public double WhiteReference { get; set; }
        public int Brightness { get; set; }
        public int Contrast { get; set; }
        public int Hue { get; set; }
        public int Saturation { get; set; }
        public int SoundVolume { get; set; }
        public int SoundBass { get; set; }
        public int SoundTreble { get; set; }
        public Matrox.ActiveMIL.DigSoundTypeConstants SoundType { get; set; }
        public bool Exposure2Enabled { get; set; }
        public Matrox.ActiveMIL.DigSignalModeConstants Exposure2Mode { get; set; }
        public Matrox.ActiveMIL.DigSignalSourceConstants Exposure2Source { get; set; }
        public double Exposure1Time { get; set; }
        public double Exposure2Time { get; set; }
        public double Exposure2TimeDelay { get; set; }
        public double Exposure1TimeDelay { get; set; }
        public int DataDepth { get; set; }
        public Matrox.ActiveMIL.DigDataTypeConstants DataType { get; set; }
        public Matrox.ActiveMIL.DigColorModeConstants ColorMode { get; set; }
        public Matrox.ActiveMIL.DigScanModeConstants ScanMode { get; set; }
        public Matrox.ActiveMIL.DigInputModeConstants InputMode { get; set; }
        public Matrox.ActiveMIL.DigSignalSourceConstants InputSignalSource { get; set; }
        public bool InputSignalPresent { get; set; }
        public Matrox.ActiveMIL.DigChannelConstants SignalChannel { get; set; }
        public Matrox.ActiveMIL.DigChannelConstants SyncChannel { get; set; }
        public int TunerChannel { get; set; }
        public int TunerBand { get; set; }
        public bool GrabReservedColors { get; set; }
        public int GrabTimeout { get; set; }
        public Matrox.ActiveMIL.DigGrabFailCheckConstants GrabFailCheck { get; set; }
        public int GrabFailRetryNumber { get; set; }
        public int MilID { get; set; }
        public Matrox.ActiveMIL.DigChannelConstants Channel { get; set; }
        public bool PropertyValidation { get; set; }
        public string Format { get; set; }
        public Matrox.ActiveMIL.DigChannelConstants ReferenceChannel { get; set; }
        public int GrabFrameNumber { get; set; }
        public object OwnerSystem { get; set; }
        public Matrox.ActiveMIL.LUT LUT { get; set; }
        public object Buffer { get; set; }
        public Matrox.ActiveMIL.RegionOfInterest InputRegion { get; set; }
        public Matrox.ActiveMIL.FocusParameters FocusParameters { get; set; }
        public Matrox.ActiveMIL.DigGrabDirectionConstants GrabDirectionX { get; set; }
        public Matrox.ActiveMIL.DigGrabDirectionConstants GrabDirectionY { get; set; }
        public bool LUTEnabled { get; set; }
        public bool AutomaticInputGain { get; set; }
        public Matrox.ActiveMIL.SerialPort SerialPort { get; set; }
        public bool SerialPortDataEvent { get; set; }
        public bool UserBit6 { get; set; }
        public bool UserBit7 { get; set; }
        public bool UserBit8 { get; set; }
        public object Calibration { get; set; }
        public string ScriptText { get; set; }
        public object Script { get; set; }
        public bool GrabFieldStartEvent { get; set; }
        public bool GrabFieldStartOddEvent { get; set; }
        public bool GrabFieldStartEvenEvent { get; set; }
        public string OwnerSystemName { get; set; }
        public string CalibrationName { get; set; }
        public bool UserBit9 { get; set; }
        public bool UserBit10 { get; set; }
        public Matrox.ActiveMIL.DigScaleQualityConstants ScaleQuality { get; set; }
        public Matrox.ActiveMIL.DigExposureClockSourceConstants Exposure1ClockSource { get; set; }
        public Matrox.ActiveMIL.DigExposureClockSourceConstants Exposure2ClockSource { get; set; }
        public bool CameraLockEnabled { get; set; }
        public bool CameraColorLockEnabled { get; set; }
        public int CameraLockSensitivity { get; set; }
        public int CameraUnlockSensitivity { get; set; }
        public bool IsCameraLocked { get; set; }
        public bool IsCameraPresent { get; set; }
        public bool CameraLockEvent { get; set; }
        public bool CameraPresentEvent { get; set; }
        public double Exposure1ClockFrequency { get; set; }
        public double Exposure2ClockFrequency { get; set; }
        public Matrox.ActiveMIL.DigInterpolationModeConstants InterpolationMode { get; set; }
        public bool LastGrabInTrueImage { get; set; }
        public bool GrabContinuousEndTrigger { get; set; }
        public object SynchronizeOnGrabStart { get; set; }
        public object SynchronizeOnGrabEnd { get; set; }
        public Matrox.ActiveMIL.DigInputFilterConstants InputFilter { get; set; }
        public double GrabPeriod { get; set; }
        public bool UseVoltageReference { get; set; }
        public Matrox.ActiveMIL.Bayer Bayer { get; set; }
        public Matrox.ActiveMIL.DigitizerUserBits UserBits { get; set; }
        public bool UserBitChangedEvent { get; set; }
        public bool LiveGrab { get; set; }
        public Matrox.ActiveMIL.DigUserFormatConstants Exposure1Format { get; set; }
        public Matrox.ActiveMIL.DigUserFormatConstants Exposure2Format { get; set; }
        public int AutoExposure { get; set; }
        public void Name_Deprecated(string retval) { }
        public string Name_Deprecated() { return default(string); }
        /// <summary>
        /// Control ignores both arguments in this stub, whereas the ActiveMIL digitizer applies the
        /// given control setting.
        /// </summary>
        public void Control(Matrox.ActiveMIL.DigInquireAndControlConstants ControlType, object Value) { }
        /// <summary>
        /// GrabWait returns at once in this stub, where the library waits for a grab to finish;
        /// each Grab here has already finished when it returns.
        /// </summary>
        public void GrabWait(Matrox.ActiveMIL.DigGrabWaitConstants Flag) { }
        /// <summary>
        /// Inquire always returns null here, unlike the library, which returns the inquired value.
        /// </summary>
        public object Inquire(Matrox.ActiveMIL.DigInquireAndControlConstants ParamToInquire) { return default(object); }
        public void Modified(int ModificationType) { }
        /// <summary>
        /// SendTrigger does nothing here, where the library issues a software trigger;
        /// TriggerEnabled and the other trigger settings are only stored, so grabs never wait for a
        /// trigger.
        /// </summary>
        public void SendTrigger(Matrox.ActiveMIL.DigSoftwareTriggerTypeConstants SoftwareTriggerType) { }
        /// <summary>
        /// Focus returns 0 without grabbing or moving anything, whereas the library runs a focus
        /// search.
        /// </summary>
        public int Focus(Matrox.ActiveMIL.DigFocusModeConstants ProcessingMode, bool AutoGrab, bool Subsample, bool Filter) { return default(int); }
        /// <summary>
        /// ShowPropertyPages and AboutBox show no window in this stub, unlike the library's
        /// control.
        /// </summary>
        public void ShowPropertyPages(Matrox.ActiveMIL.DigPropertyPagesConstants Pages, string Caption, int hWndParent, bool Reserved) { }
        public int EnumeratePropertyValues(string PropertyName, ref object ValueNames, ref object Values) { return default(int); }
        /// <summary>
        /// CanChangePropertyNow always returns false in this stub, even though every setter above
        /// accepts a change at any time.
        /// </summary>
        public bool CanChangePropertyNow(string PropertyName) { return default(bool); }
        /// <summary>
        /// GrabAbort does nothing in this stub, unlike the library, which stops a grab in progress;
        /// only Halt, or MultipleBuffering.Halt, ends a grab here.
        /// </summary>
        public void GrabAbort() { }
        public void GrabLineEvent(int LineNumber, bool retval) { }
        public bool GrabLineEvent(int LineNumber) { return default(bool); }
        public void GrabLineEndEvent(int LineNumber, bool retval) { }
        public bool GrabLineEndEvent(int LineNumber) { return default(bool); }
        public void TriggerFormat(Matrox.ActiveMIL.DigSignalSourceConstants HardwarePort, Matrox.ActiveMIL.DigUserFormatConstants retval) { }
        public Matrox.ActiveMIL.DigUserFormatConstants TriggerFormat(Matrox.ActiveMIL.DigSignalSourceConstants HardwarePort) { return default(Matrox.ActiveMIL.DigUserFormatConstants); }
        public void AboutBox() { }
    }
}
