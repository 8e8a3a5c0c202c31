// Stand-in for the imaging runtime's camera: an interlaced camera that films an image file while
// panning slowly across it, the odd field taken half a frame after the even field.
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;

namespace ImagingRuntime
{
    public class Camera
    {
        public const double FrameRate = 30;
        const int PixelsPerFrame = 4;
        const int PanRange = 80;

        readonly ImageBuffer scene = new ImageBuffer();
        readonly byte[][] scenePixels;
        readonly Stopwatch clock = Stopwatch.StartNew();

        /// <summary>The camera on ACTIVEMIL_CAMERA; fails as on a machine without a camera.</summary>
        public static Camera Connect()
        {
            var file = Environment.GetEnvironmentVariable("ACTIVEMIL_CAMERA");
            if (string.IsNullOrEmpty(file))
                throw new InvalidOperationException("No camera is connected (ACTIVEMIL_CAMERA is not set).");
            if (!File.Exists(file))
                throw new InvalidOperationException("No camera is connected (" + file + " is missing).");
            return new Camera(file);
        }

        Camera(string file)
        {
            scene.Load(file, true);
            scenePixels = scene.Pixels();
        }

        public int SizeX => scene.SizeX;
        public int SizeY => scene.SizeY;
        public int NumberOfBands => scene.NumberOfBands;

        /// <summary>Waits for the start of the next frame and returns its number.</summary>
        public long WaitNextFrame()
        {
            long frame = (long)Math.Floor(clock.Elapsed.TotalSeconds * FrameRate) + 1;
            var wait = TimeSpan.FromSeconds(frame / FrameRate) - clock.Elapsed;
            if (wait > TimeSpan.Zero)
                Thread.Sleep(wait);
            return frame;
        }

        /// <summary>Grabs the next frame into the image (what fits of it).</summary>
        public long Grab(ImageBuffer target)
        {
            long frame = WaitNextFrame();
            Grab(frame, target);
            return frame;
        }

        /// <summary>Films the frame: each row shows the scene shifted by the pan at its field's time
        /// (mirrored past the scene's right edge).</summary>
        public void Grab(long frame, ImageBuffer target)
        {
            int width = SizeX, height = SizeY;
            var pixels = new byte[scenePixels.Length][];
            for (int b = 0; b < pixels.Length; b++)
            {
                pixels[b] = new byte[width * height];
                for (int y = 0; y < height; y++)
                {
                    int shift = Pan(frame + (y % 2 == 1 ? 0.5 : 0));
                    for (int x = 0; x < width; x++)
                    {
                        int sceneX = x + shift < width ? x + shift : 2 * (width - 1) - (x + shift);
                        pixels[b][y * width + x] = scenePixels[b][y * width + Math.Max(sceneX, 0)];
                    }
                }
            }
            var filmed = new ImageBuffer { SizeX = width, SizeY = height, NumberOfBands = NumberOfBands };
            filmed.Allocate();
            filmed.SetPixels(pixels);
            target.Copy(filmed);
        }

        /// <summary>The pan in pixels at a time counted in frames: back and forth over PanRange.</summary>
        static int Pan(double frames)
        {
            int position = (int)Math.Round(frames * PixelsPerFrame) % (2 * PanRange);
            return position <= PanRange ? position : 2 * PanRange - position;
        }
    }
}
