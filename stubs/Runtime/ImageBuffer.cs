// Stand-in for the imaging runtime's image buffer (the image control and the MIL.Image object):
// 8-bit pixels in 1 or 3 band planes, loaded from files with System.Drawing.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [Guid("a2bb6408-9287-4600-b529-e0c2845cc156")]
    [ProgId("MIL.Image")]
    public class ImageBuffer : StandInComponent, IImage, IDrawingSurface
    {
        byte[][] planes;
        byte[] jpegData;
        readonly JpegSettings jpeg = new JpegSettings();
        readonly Jpeg2000Settings jpeg2000 = new Jpeg2000Settings();

        /// <summary>Raised after the pixels change, so that displays redraw.</summary>
        public event Action Changed;

        public int SizeX { get; set; }
        public int SizeY { get; set; }
        public int NumberOfBands { get; set; } = 1;
        public int DataDepth { get; set; } = 8;
        public ImDataTypeConstants DataType { get; set; }
        public string Format { get; set; } = "";
        public bool CanGrab { get; set; }
        public bool CanDisplay { get; set; } = true;
        public bool CanProcess { get; set; } = true;
        public ImLocationConstants Location { get; set; }
        public ImCompressionTypeConstants CompressionType { get; set; }
        public string CalibrationName { get; set; } = "";
        public JPEGAlgorithm JPEGAlgorithm => jpeg;
        public JPEG2000Algorithm JPEG2000Algorithm => jpeg2000;
        public bool IsAllocated => planes != null;

        /// <summary>Persisted: the image allocates itself once its persisted size is set.</summary>
        public bool AutomaticAllocation { get; set; }

        protected internal override void Activated()
        {
            if (AutomaticAllocation && !IsAllocated)
                Allocate();
        }

        public void Allocate()
        {
            if (SizeX <= 0 || SizeY <= 0 || (NumberOfBands != 1 && NumberOfBands != 3))
                throw new InvalidOperationException("Invalid image size or number of bands.");
            lock (this)
            {
                // Each plane holds one byte a pixel whatever DataDepth or DataType is set to,
                // unlike ActiveMIL, whose images can also be allocated with deeper pixel data.
                planes = Enumerable.Range(0, NumberOfBands).Select(b => new byte[SizeX * SizeY]).ToArray();
                jpegData = null;
            }
            Modified();
        }

        public void Free()
        {
            lock (this)
                planes = null;
        }

        public void Load(string FileName, bool Allocate)
        {
            using (var stream = File.OpenRead(FileName))
            using (var bitmap = new Bitmap(stream))
                FromBitmap(bitmap, Allocate || !IsAllocated);
        }

        public void Clear()
        {
            lock (this)
                foreach (var plane in Planes)
                    Array.Clear(plane, 0, plane.Length);
            Modified();
        }

        public void Copy(object Source, ImBandConstants Band = ImBandConstants.M_ALL_BANDS)
        {
            var source = (ImageBuffer)Activation.Unwrap(Source);
            var from = source.Pixels();
            var to = Band == ImBandConstants.M_ALL_BANDS ? Pixels() : Planes;
            int width = Math.Min(SizeX, source.SizeX), height = Math.Min(SizeY, source.SizeY);
            for (int b = 0; b < to.Length; b++)
            {
                int sb = Band == ImBandConstants.M_ALL_BANDS ? Math.Min(b, from.Length - 1) : (int)Band;
                int db = Band == ImBandConstants.M_ALL_BANDS ? b : (int)Band;
                if (sb >= from.Length || db >= to.Length)
                    continue;
                for (int y = 0; y < height; y++)
                    Buffer.BlockCopy(from[sb], y * source.SizeX, to[db], y * SizeX, width);
            }
            SetPixels(to);
        }

        public object FileInquire(string FileName, ImParameterConstants Parameter)
        {
            if (Path.GetExtension(FileName).Equals(".avi", StringComparison.OrdinalIgnoreCase))
                return AviFile.Inquire(FileName, Parameter);
            using (var stream = File.OpenRead(FileName))
            using (var picture = System.Drawing.Image.FromStream(stream, false, false))
                switch (Parameter)
                {
                    case ImParameterConstants.imSizeX:
                    case ImParameterConstants.M_SIZE_X: return picture.Width;
                    case ImParameterConstants.imSizeY:
                    case ImParameterConstants.M_SIZE_Y: return picture.Height;
                    case ImParameterConstants.M_NUMBER_OF_FRAMES: return 1;
                    default: throw new ArgumentException("Cannot inquire " + Parameter + " on " + FileName + ".");
                }
        }

        /// <summary>The band planes as stored (row-major, SizeX by SizeY).</summary>
        public byte[][] Planes
        {
            get
            {
                var current = planes;
                if (current == null)
                    throw new InvalidOperationException("The image is not allocated.");
                return current;
            }
        }

        /// <summary>The pixels as seen by a reader: a compressed image decodes its data.</summary>
        public byte[][] Pixels()
        {
            lock (this)
            {
                if (CompressionType == ImCompressionTypeConstants.M_JPEG_LOSSY && jpegData != null)
                    using (var bitmap = new Bitmap(new MemoryStream(jpegData)))
                        return Read(bitmap, NumberOfBands);
                return Planes.Select(p => (byte[])p.Clone()).ToArray();
            }
        }

        /// <summary>Stores new pixels (a JPEG image encodes them) and tells the displays.</summary>
        public void SetPixels(byte[][] pixels)
        {
            lock (this)
            {
                if (CompressionType == ImCompressionTypeConstants.M_JPEG_LOSSY)
                    jpegData = EncodeJpeg(pixels);
                else
                    for (int b = 0; b < pixels.Length && b < Planes.Length; b++)
                        if (!ReferenceEquals(pixels[b], planes[b]))
                            Buffer.BlockCopy(pixels[b], 0, planes[b], 0, planes[b].Length);
            }
            Modified();
        }

        public void Modified() => Changed?.Invoke();

        /// <summary>The image as a 24-bit bitmap (gray images repeat their band).</summary>
        public Bitmap ToBitmap() => ToBitmap(Pixels(), SizeX, SizeY);

        /// <summary>Draws with System.Drawing into the pixels.</summary>
        public void Draw(Action<Graphics> draw)
        {
            using (var bitmap = ToBitmap())
            {
                using (var graphics = Graphics.FromImage(bitmap))
                    draw(graphics);
                SetPixels(Read(bitmap, NumberOfBands));
            }
        }

        void FromBitmap(Bitmap bitmap, bool resize)
        {
            var rgb = Read(bitmap, 3);
            bool isGray = rgb[0].SequenceEqual(rgb[1]) && rgb[1].SequenceEqual(rgb[2]);
            if (resize)
            {
                SizeX = bitmap.Width;
                SizeY = bitmap.Height;
                NumberOfBands = isGray ? 1 : 3;
                Allocate();
            }
            var pixels = Read(bitmap, NumberOfBands);
            var padded = Planes.Select(p => new byte[p.Length]).ToArray();
            for (int b = 0; b < padded.Length; b++)
                for (int y = 0; y < Math.Min(SizeY, bitmap.Height); y++)
                    Buffer.BlockCopy(pixels[b], y * bitmap.Width, padded[b], y * SizeX, Math.Min(SizeX, bitmap.Width));
            SetPixels(padded);
        }

        internal static byte[][] Read(Bitmap bitmap, int bands)
        {
            int width = bitmap.Width, height = bitmap.Height;
            var data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb);
            var row = new byte[data.Stride];
            var result = Enumerable.Range(0, bands).Select(b => new byte[width * height]).ToArray();
            for (int y = 0; y < height; y++)
            {
                Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, row.Length);
                for (int x = 0; x < width; x++)
                    if (bands == 1)
                        result[0][y * width + x] = (byte)((row[3 * x] + row[3 * x + 1] + row[3 * x + 2] + 1) / 3);
                    else
                        for (int b = 0; b < 3; b++)
                            result[b][y * width + x] = row[3 * x + 2 - b];
            }
            bitmap.UnlockBits(data);
            return result;
        }

        internal static Bitmap ToBitmap(byte[][] pixels, int width, int height)
        {
            var bitmap = new Bitmap(width, height, PixelFormat.Format24bppRgb);
            var data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb);
            var row = new byte[data.Stride];
            for (int y = 0; y < height; y++)
            {
                for (int x = 0; x < width; x++)
                    for (int b = 0; b < 3; b++)
                        row[3 * x + 2 - b] = pixels[Math.Min(b, pixels.Length - 1)][y * width + x];
                Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length);
            }
            bitmap.UnlockBits(data);
            return bitmap;
        }

        byte[] EncodeJpeg(byte[][] pixels)
        {
            var codec = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
            using (var parameters = new EncoderParameters(1))
            using (var bitmap = ToBitmap(pixels, SizeX, SizeY))
            using (var stream = new MemoryStream())
            {
                parameters.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)jpeg.QFactor);
                bitmap.Save(stream, codec, parameters);
                return stream.ToArray();
            }
        }

        /// <summary>The JPEG data of a JPEG image, or null; set by a reader that has JPEG data already.</summary>
        public byte[] CompressedData
        {
            get { return jpegData; }
            set
            {
                lock (this)
                    jpegData = value;
                Modified();
            }
        }

        class JpegSettings : JPEGAlgorithm
        {
            public int QFactor { get; set; } = 75;
        }

        /// <summary>No JPEG 2000 codec is served here, so this image keeps its pixels as they are.</summary>
        class Jpeg2000Settings : JPEG2000Algorithm
        {
            readonly int[] factors = { 75, 75, 75 };

            public int this[ImBandConstants Band]
            {
                get { return factors[Band == ImBandConstants.M_ALL_BANDS ? 0 : (int)Band]; }
                set
                {
                    for (int b = 0; b < factors.Length; b++)
                        if (Band == ImBandConstants.M_ALL_BANDS || b == (int)Band)
                            factors[b] = value;
                }
            }
        }
    }
}
