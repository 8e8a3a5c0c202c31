// Stand-in for the imaging runtime's matching arithmetic: gray levels, block means and normalised
// cross-correlation, shared by registration and model finding.
using System;

namespace ImagingRuntime
{
    /// <summary>Gray levels as doubles, row-major.</summary>
    class GrayPlane
    {
        public readonly double[] Values;
        public readonly int Width, Height;

        public GrayPlane(double[] values, int width) { Values = values; Width = width; Height = values.Length / width; }

        /// <summary>The image's gray levels: the mean of its bands.</summary>
        public GrayPlane(ImageBuffer image) : this(Mean(image.Pixels()), image.SizeX) { }

        static double[] Mean(byte[][] bands)
        {
            var mean = new double[bands[0].Length];
            foreach (var band in bands)
                for (int k = 0; k < mean.Length; k++)
                    mean[k] += band[k] / (double)bands.Length;
            return mean;
        }

        public GrayPlane Cut(int x, int y, int width, int height)
        {
            var cut = new double[width * height];
            for (int j = 0; j < height; j++)
                Array.Copy(Values, (y + j) * Width + x, cut, j * width, width);
            return new GrayPlane(cut, width);
        }

        /// <summary>Block means of factor by factor pixels.</summary>
        public GrayPlane Shrink(int factor)
        {
            int w = Width / factor, h = Height / factor;
            var small = new double[w * h];
            for (int y = 0; y < h * factor; y++)
                for (int x = 0; x < w * factor; x++)
                    small[y / factor * w + x / factor] += Values[y * Width + x] / (factor * factor);
            return new GrayPlane(small, w);
        }

        /// <summary>How many pixels of b, placed at (dx, dy) in this plane, lie on it.</summary>
        public int Overlap(GrayPlane b, int dx, int dy) =>
            Math.Max(0, Math.Min(Width, dx + b.Width) - Math.Max(0, dx)) * Math.Max(0, Math.Min(Height, dy + b.Height) - Math.Max(0, dy));

        /// <summary>Normalised cross-correlation of this plane and b placed at (dx, dy), over their
        /// overlap; 0 where either is flat.</summary>
        public double Correlate(GrayPlane b, int dx, int dy)
        {
            int x0 = Math.Max(0, dx), x1 = Math.Min(Width, dx + b.Width);
            int y0 = Math.Max(0, dy), y1 = Math.Min(Height, dy + b.Height);
            double n = Overlap(b, dx, dy), sa = 0, sb = 0, saa = 0, sbb = 0, sab = 0;
            for (int y = y0; y < y1; y++)
            {
                int ia = y * Width, ib = (y - dy) * b.Width - dx;
                for (int x = x0; x < x1; x++)
                {
                    double va = Values[ia + x], vb = b.Values[ib + x];
                    sa += va;
                    sb += vb;
                    saa += va * va;
                    sbb += vb * vb;
                    sab += va * vb;
                }
            }
            double varA = saa - sa * sa / n, varB = sbb - sb * sb / n;
            return n > 0 && varA > 1e-6 && varB > 1e-6 ? (sab - sa * sb / n) / Math.Sqrt(varA * varB) : 0;
        }
    }
}
