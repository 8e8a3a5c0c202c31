// Stand-in for the imaging runtime's AVI file handler: writes and reads RIFF AVI files with one video
// stream, uncompressed (8-bit gray palette or 24-bit) or MJPG when the images written are JPEG images.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [ProgId("MIL.AVIFIleHandler")]
    public class AVIFileHandler : IAVIFileHandler
    {
        FileStream file;
        AviFile.Header header;
        readonly List<AviFile.Frame> frames = new List<AviFile.Frame>();
        bool writing;

        public AVIFileHandler() { }

        public void Open(string FileName, AVIFileFormatConstants Format, AVIOpenOperationConstants Operation)
        {
            lock (this)
            {
                Close();
                if (Operation == AVIOpenOperationConstants.M_CREATE)
                {
                    file = new FileStream(FileName, FileMode.Create, FileAccess.ReadWrite, FileShare.Read);
                    header = null;
                    writing = true;
                }
                else
                {
                    file = new FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.Read);
                    header = AviFile.ReadHeader(file, frames);
                    writing = false;
                }
            }
        }

        /// <summary>Appends one frame; the first frame decides the stream's format and size.</summary>
        public void Write(object Image, double FrameRate)
        {
            var image = (ImageBuffer)Activation.Unwrap(Image);
            lock (this)
            {
                if (file == null || !writing)
                    throw new InvalidOperationException("No AVI file is open for writing.");
                var jpeg = image.CompressionType == ImCompressionTypeConstants.M_JPEG_LOSSY ? image.CompressedData : null;
                if (header == null)
                {
                    header = new AviFile.Header
                    {
                        Width = image.SizeX,
                        Height = image.SizeY,
                        BitCount = jpeg != null ? 24 : image.NumberOfBands == 1 ? 8 : 24,
                        Mjpg = jpeg != null,
                    };
                    AviFile.WriteHeader(file, header);
                }
                if (header.Mjpg != (jpeg != null) || header.Width != image.SizeX || header.Height != image.SizeY
                    || (!header.Mjpg && header.BitCount != (image.NumberOfBands == 1 ? 8 : 24)))
                    throw new ArgumentException("The image does not match the format of the AVI stream.");
                if (FrameRate > 0)
                    header.FrameRate = FrameRate;
                var data = jpeg ?? AviFile.ToDib(image.Pixels(), header);
                frames.Add(new AviFile.Frame { Offset = file.Position + 8, Length = data.Length });
                AviFile.WriteChunk(file, header.Mjpg ? "00dc" : "00db", data);
            }
        }

        /// <summary>Reads frame Frame into the image (an image, or the Name of an image control).</summary>
        public void Read(object Image, int Frame, int NumberOfFrames)
        {
            var image = (ImageBuffer)Activation.Unwrap(Image);
            byte[] data;
            lock (this)
            {
                if (file == null || writing)
                    throw new InvalidOperationException("No AVI file is open for reading.");
                if (Frame < 0 || Frame >= frames.Count)
                    throw new ArgumentOutOfRangeException(nameof(Frame), "The AVI file holds " + frames.Count + " frames.");
                data = new byte[frames[Frame].Length];
                file.Position = frames[Frame].Offset;
                for (int read = 0; read < data.Length;)
                    read += file.Read(data, read, data.Length - read);
            }
            if (header.Mjpg && image.CompressionType == ImCompressionTypeConstants.M_JPEG_LOSSY
                && image.SizeX == header.Width && image.SizeY == header.Height)
            {
                image.CompressedData = data;
                return;
            }
            byte[][] pixels;
            if (header.Mjpg)
                using (var bitmap = new Bitmap(new MemoryStream(data)))
                    pixels = ImageBuffer.Read(bitmap, 3);
            else
                pixels = AviFile.FromDib(data, header);
            var target = image.Pixels();
            int width = Math.Min(image.SizeX, header.Width), height = Math.Min(image.SizeY, header.Height);
            for (int b = 0; b < target.Length; b++)
                for (int y = 0; y < height; y++)
                    for (int x = 0; x < width; x++)
                        target[b][y * image.SizeX + x] = target.Length == 1
                            ? (byte)((pixels[0][y * header.Width + x] + pixels[1][y * header.Width + x] + pixels[2][y * header.Width + x] + 1) / 3)
                            : pixels[b][y * header.Width + x];
            image.SetPixels(target);
        }

        /// <summary>Closes the file; a file being written gets its index and final headers.</summary>
        public void Close()
        {
            lock (this)
            {
                if (file == null)
                    return;
                if (writing)
                {
                    var h = header ?? new AviFile.Header { BitCount = 8 };
                    if (header == null)
                        AviFile.WriteHeader(file, h);
                    h.FrameCount = frames.Count;
                    AviFile.WriteIndex(file, h, frames);
                    file.Position = 0;
                    AviFile.WriteHeader(file, h);
                }
                file.Dispose();
                file = null;
                header = null;
                frames.Clear();
            }
        }
    }

    /// <summary>The RIFF AVI layout: RIFF 'AVI ' { LIST hdrl { avih, LIST strl { strh, strf } }, LIST movi { frames }, idx1 }.</summary>
    static class AviFile
    {
        internal class Header
        {
            public int Width, Height, BitCount, FrameCount, LargestFrame;
            public bool Mjpg;
            public double FrameRate;
            public long MoviSize, FileLength;
            public byte[] Palette;

            public int Stride => (Width * BitCount / 8 + 3) & ~3;
        }

        internal class Frame
        {
            public long Offset;
            public int Length;
        }

        const int RateScale = 1000;

        public static object Inquire(string file, ImParameterConstants p)
        {
            Header header;
            using (var stream = File.OpenRead(file))
                header = ReadHeader(stream, new List<Frame>());
            switch (p)
            {
                case ImParameterConstants.imSizeX:
                case ImParameterConstants.M_SIZE_X: return header.Width;
                case ImParameterConstants.imSizeY:
                case ImParameterConstants.M_SIZE_Y: return header.Height;
                case ImParameterConstants.M_NUMBER_OF_FRAMES: return header.FrameCount;
                case ImParameterConstants.M_FRAME_RATE: return header.FrameRate;
                default: throw new ArgumentException("Cannot inquire " + p + " on " + file + ".");
            }
        }

        /// <summary>Writes everything up to the movi list's frames (again at close, with the final sizes).</summary>
        public static void WriteHeader(Stream stream, Header h)
        {
            int paletteSize = h.BitCount == 8 ? 256 * 4 : 0;
            int strf = 40 + paletteSize;
            int strl = 4 + (8 + 56) + (8 + strf);
            int hdrl = 4 + (8 + 56) + (8 + strl);
            int frameSize = h.Mjpg ? h.LargestFrame : h.Stride * h.Height;
            var w = new BinaryWriter(stream, Encoding.ASCII, true);
            Tag(w, "RIFF"); w.Write((int)Math.Max(0, h.FileLength - 8)); Tag(w, "AVI ");
            Tag(w, "LIST"); w.Write(hdrl); Tag(w, "hdrl");
            Tag(w, "avih"); w.Write(56);
            w.Write(h.FrameRate > 0 ? (int)Math.Round(1e6 / h.FrameRate) : 0);
            w.Write((int)(frameSize * h.FrameRate)); w.Write(0); w.Write(0x10); // has index
            w.Write(h.FrameCount); w.Write(0); w.Write(1); w.Write(frameSize);
            w.Write(h.Width); w.Write(h.Height); w.Write(new byte[16]);
            Tag(w, "LIST"); w.Write(strl); Tag(w, "strl");
            Tag(w, "strh"); w.Write(56);
            Tag(w, "vids"); Tag(w, h.Mjpg ? "MJPG" : "DIB "); w.Write(0); w.Write(0); w.Write(0);
            w.Write(RateScale); w.Write((int)Math.Round(h.FrameRate * RateScale)); w.Write(0);
            w.Write(h.FrameCount); w.Write(frameSize); w.Write(-1); w.Write(h.Mjpg ? 0 : frameSize);
            w.Write((short)0); w.Write((short)0); w.Write((short)h.Width); w.Write((short)h.Height);
            Tag(w, "strf"); w.Write(strf);
            w.Write(40); w.Write(h.Width); w.Write(h.Height); w.Write((short)1); w.Write((short)h.BitCount);
            if (h.Mjpg) Tag(w, "MJPG"); else w.Write(0); // BI_RGB
            w.Write(h.Mjpg ? h.Width * h.Height * 3 : frameSize); w.Write(0); w.Write(0);
            w.Write(paletteSize / 4); w.Write(0);
            for (int i = 0; i < paletteSize / 4; i++)
                w.Write(new[] { (byte)i, (byte)i, (byte)i, (byte)0 });
            Tag(w, "LIST"); w.Write((int)Math.Max(4, h.MoviSize)); Tag(w, "movi");
            w.Flush();
        }

        /// <summary>Writes idx1 after the frames and notes the sizes for the final headers.</summary>
        public static void WriteIndex(Stream stream, Header h, List<Frame> frames)
        {
            var w = new BinaryWriter(stream, Encoding.ASCII, true);
            long moviTag = FindMovi(h);
            h.MoviSize = stream.Position - moviTag; // the movi list's size: 'movi' and its chunks
            h.LargestFrame = frames.Select(f => f.Length).DefaultIfEmpty(0).Max();
            Tag(w, "idx1"); w.Write(16 * frames.Count);
            foreach (var frame in frames)
            {
                Tag(w, h.Mjpg ? "00dc" : "00db"); w.Write(0x10); // key frame
                w.Write((int)(frame.Offset - 8 - moviTag)); w.Write(frame.Length);
            }
            w.Flush();
            h.FileLength = stream.Position;
        }

        /// <summary>The position of the 'movi' tag: right after the fixed-size headers.</summary>
        static long FindMovi(Header h)
        {
            int paletteSize = h.BitCount == 8 ? 256 * 4 : 0;
            return 12 + 8 + (4 + 8 + 56 + 8 + 4 + 8 + 56 + 8 + 40 + paletteSize) + 8;
        }

        public static void WriteChunk(Stream stream, string id, byte[] data)
        {
            var w = new BinaryWriter(stream, Encoding.ASCII, true);
            Tag(w, id); w.Write(data.Length); w.Write(data);
            if ((data.Length & 1) != 0)
                w.Write((byte)0);
            w.Flush();
        }

        static void Tag(BinaryWriter w, string fourcc) => w.Write(Encoding.ASCII.GetBytes(fourcc));

        /// <summary>Reads the headers and finds the frames of the first video stream.</summary>
        public static Header ReadHeader(Stream stream, List<Frame> frames)
        {
            var r = new BinaryReader(stream, Encoding.ASCII, true);
            stream.Position = 0;
            if (ReadTag(r) != "RIFF" || r.ReadInt32() < 4 || ReadTag(r) != "AVI ")
                throw new InvalidDataException("Not an AVI file.");
            var h = new Header();
            int scale = 0, rate = 0;
            long moviTag = -1;
            var index = new List<Frame>();
            frames.Clear();
            while (stream.Position + 8 <= stream.Length)
            {
                string id = ReadTag(r);
                long size = (uint)r.ReadInt32(), start = stream.Position;
                switch (id)
                {
                    case "LIST":
                        string list = ReadTag(r);
                        if (list != "movi")
                            continue; // walk into hdrl and strl
                        moviTag = start;
                        for (long p = start + 4; p + 8 <= start + size && p + 8 <= stream.Length;)
                        {
                            stream.Position = p;
                            string chunk = ReadTag(r);
                            int length = r.ReadInt32();
                            if (chunk.Length == 4 && chunk.StartsWith("00d"))
                                frames.Add(new Frame { Offset = p + 8, Length = length });
                            p += 8 + length + (length & 1);
                        }
                        break;
                    case "avih":
                        r.ReadInt32(); r.ReadInt32(); r.ReadInt32(); r.ReadInt32();
                        h.FrameCount = r.ReadInt32();
                        break;
                    case "strh":
                        if (ReadTag(r) != "vids" || h.BitCount != 0)
                            break;
                        r.ReadInt32(); r.ReadInt32(); r.ReadInt32(); r.ReadInt32();
                        scale = r.ReadInt32(); rate = r.ReadInt32(); r.ReadInt32();
                        h.FrameCount = r.ReadInt32();
                        break;
                    case "strf":
                        if (h.BitCount != 0)
                            break;
                        r.ReadInt32();
                        h.Width = r.ReadInt32(); h.Height = r.ReadInt32(); r.ReadInt16();
                        h.BitCount = r.ReadInt16();
                        h.Mjpg = ReadTag(r) == "MJPG";
                        r.ReadBytes(12);
                        int colors = r.ReadInt32();
                        r.ReadInt32();
                        if (h.BitCount == 8)
                            h.Palette = r.ReadBytes(4 * (colors == 0 ? 256 : colors));
                        break;
                    case "idx1":
                        for (int i = 0; i < size / 16; i++)
                        {
                            string chunk = ReadTag(r);
                            r.ReadInt32();
                            int offset = r.ReadInt32(), length = r.ReadInt32();
                            if (chunk.StartsWith("00d"))
                                index.Add(new Frame { Offset = offset, Length = length });
                        }
                        break;
                }
                stream.Position = start + size + (size & 1);
            }
            if (frames.Count == 0 && index.Count > 0 && moviTag >= 0)
                // the movi list was not walkable: fall back to the index (offsets from the 'movi' tag)
                frames.AddRange(index.Select(f => new Frame { Offset = moviTag + f.Offset + 8, Length = f.Length }));
            if (h.BitCount == 0)
                throw new InvalidDataException("The AVI file has no video stream.");
            h.FrameRate = scale > 0 ? (double)rate / scale : 0;
            h.FrameCount = Math.Max(h.FrameCount, 0);
            return h;
        }

        static string ReadTag(BinaryReader r) => Encoding.ASCII.GetString(r.ReadBytes(4));

        /// <summary>Band planes to a DIB frame: rows bottom-up, each padded to 4 bytes.</summary>
        public static byte[] ToDib(byte[][] pixels, Header h)
        {
            int bytes = h.BitCount / 8;
            var data = new byte[h.Stride * h.Height];
            for (int y = 0; y < h.Height; y++)
            {
                int row = (h.Height - 1 - y) * h.Stride;
                for (int x = 0; x < h.Width; x++)
                    for (int b = 0; b < bytes; b++)
                        data[row + x * bytes + b] = pixels[bytes == 1 ? 0 : 2 - b][y * h.Width + x];
            }
            return data;
        }

        /// <summary>A DIB frame to three band planes (R, G, B), through the palette for 8-bit frames.</summary>
        public static byte[][] FromDib(byte[] data, Header h)
        {
            var pixels = Enumerable.Range(0, 3).Select(b => new byte[h.Width * h.Height]).ToArray();
            for (int y = 0; y < h.Height; y++)
            {
                int row = (h.Height - 1 - y) * h.Stride;
                for (int x = 0; x < h.Width; x++)
                    for (int b = 0; b < 3; b++)
                        pixels[b][y * h.Width + x] = h.BitCount == 8
                            ? h.Palette[4 * data[row + x] + 2 - b]
                            : data[row + 3 * x + 2 - b];
            }
            return pixels;
        }
    }
}
