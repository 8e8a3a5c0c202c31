// Stand-in for the imaging runtime's image processing control: deinterlacing of one image, and
// motion-detecting deinterlacing over a few frames.
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.ImageProcessing;

namespace ImagingRuntime
{
    [Guid("d45cd4af-79f3-423d-8f45-dcda7c47db8f")]
    public class ImageProcessing : StandInComponent, IImageProcessingControl
    {
        readonly Parameters parameters = new Parameters();
        volatile ImageBuffer source1, destination;

        public object Source1
        {
            get { return source1; }
            set { source1 = (ImageBuffer)Activation.Unwrap(value); }
        }

        public object Destination
        {
            get { return destination; }
            set { destination = (ImageBuffer)Activation.Unwrap(value); }
        }

        public DeinterlaceParameters DeinterlaceParameters => parameters;

        /// <summary>Deinterlaces Source1 (no argument) or the given frames, oldest to newest, into
        /// Destination; average and discard work on the newest frame alone.</summary>
        public void Deinterlace(object SourceImages)
        {
            var frames = SourceImages == null || SourceImages is Missing
                ? new[] { source1 }
                : Activation.UnwrapImages(SourceImages);
            var target = destination;
            if (frames.Length == 0 || frames.Any(f => f == null) || target == null)
                throw new InvalidOperationException("Deinterlace needs source and destination images.");
            var current = frames[frames.Length - 1];
            int width = current.SizeX, height = current.SizeY;
            var pixels = current.Pixels();
            switch (parameters.DeinterlaceType)
            {
                case ImpDeinterlaceTypeConstants.impDeinterlaceAverage:
                    Rebuild(pixels, width, height, i => true, true);
                    break;
                case ImpDeinterlaceTypeConstants.impDeinterlaceDiscard:
                    Rebuild(pixels, width, height, i => true, false);
                    break;
                default:
                    var motion = parameters.MotionDetection;
                    int count = motion.NumberOfFrames > 0 ? Math.Min(motion.NumberOfFrames, frames.Length) : frames.Length;
                    var moved = Motion(frames.Skip(frames.Length - count).ToArray(), width, height, motion.Threshold);
                    if (motion.Output == ImpMotionDetectionOutputConstants.impMotionDetectionOutputBinary)
                        foreach (var plane in pixels)
                            for (int i = 0; i < plane.Length; i++)
                                plane[i] = moved[i] ? (byte)255 : (byte)0;
                    else
                        Rebuild(pixels, width, height, i => moved[i] || moved[i - width], true);
                    break;
            }
            var result = new ImageBuffer { SizeX = width, SizeY = height, NumberOfBands = pixels.Length };
            result.Allocate();
            result.SetPixels(pixels);
            target.Copy(result);
        }

        /// <summary>Rebuilds the odd rows from the even field where chosen (by pixel index): the mean of
        /// the even rows above and below, or a copy of the even row above (line doubling). The last row,
        /// if odd, copies the row above.</summary>
        static void Rebuild(byte[][] pixels, int width, int height, Func<int, bool> chosen, bool average)
        {
            foreach (var plane in pixels)
                for (int y = 1; y < height; y += 2)
                    for (int x = 0; x < width; x++)
                    {
                        int i = y * width + x;
                        if (!chosen(i))
                            continue;
                        int above = plane[i - width];
                        plane[i] = average && y + 1 < height ? (byte)((above + plane[i + width] + 1) / 2) : (byte)above;
                    }
        }

        /// <summary>Pixels whose level changes by more than the threshold between consecutive frames.
        /// The same row is compared across frames, so fields are only compared with fields of the same
        /// parity and interlacing alone is not motion.</summary>
        static bool[] Motion(ImageBuffer[] frames, int width, int height, int threshold)
        {
            var moved = new bool[width * height];
            var previous = frames[0].Pixels();
            for (int k = 1; k < frames.Length; k++)
            {
                var next = frames[k].Pixels();
                for (int b = 0; b < Math.Min(previous.Length, next.Length); b++)
                {
                    int count = Math.Min(moved.Length, Math.Min(previous[b].Length, next[b].Length));
                    for (int i = 0; i < count; i++)
                        if (Math.Abs(next[b][i] - previous[b][i]) > threshold)
                            moved[i] = true;
                }
                previous = next;
            }
            return moved;
        }

        class Parameters : DeinterlaceParameters
        {
            public ImpDeinterlaceTypeConstants DeinterlaceType { get; set; } = ImpDeinterlaceTypeConstants.impDeinterlaceAverage;
            public MotionDetection MotionDetection { get; } = new MotionSettings();
        }

        class MotionSettings : MotionDetection
        {
            public int NumberOfFrames { get; set; } = 3;
            public int Threshold { get; set; } = 20;
            public ImpMotionDetectionOutputConstants Output { get; set; } = ImpMotionDetectionOutputConstants.impMotionDetectionOutputBinary;
        }
    }
}
