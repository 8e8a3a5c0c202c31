// Stand-in for the imaging runtime's model finder control: the model is a region of an image file;
// Find searches the image for it by normalised cross-correlation over translations, coarse to fine.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.ModelFinder;

namespace ImagingRuntime
{
    [Guid("f3e9b36b-4103-43c2-915b-15222cc33980")]
    public class ModelFinder : StandInComponent, IModelFinderControl, ModelFinderResults
    {
        const int Coarse = 4;
        readonly List<PointF> found = new List<PointF>();
        GrayPlane model;
        int modelX, modelY;

        /// <summary>Persisted: the image that Find searches.</summary>
        public object Image { get; set; }
        /// <summary>Persisted: the image file (in the images folder) the model is cut from.</summary>
        public string ModelFile { get; set; }
        /// <summary>Persisted: "x y width height" of the model in that file, in pixels.</summary>
        public string ModelRegion { get; set; }
        /// <summary>Persisted: the least correlation (0 to 1) an occurrence must reach.</summary>
        public double Acceptance { get; set; } = 0.8;

        public object Models { get; } = new OneBasedItems<Model>(new[] { new Model() });
        public ModelFinderResults Results => this;
        public int Count => found.Count;

        /// <summary>Cuts the model from its file.</summary>
        public void Preprocess()
        {
            var box = ModelRegion.Split(' ').Select(w => int.Parse(w, CultureInfo.InvariantCulture)).ToArray();
            var file = new ImageBuffer();
            file.Load(new Application().ActiveMILImagesPath + ModelFile, true);
            model = new GrayPlane(file).Cut(box[0], box[1], box[2], box[3]);
            modelX = box[0];
            modelY = box[1];
        }

        /// <summary>Every non-overlapping place where the model correlates at least Acceptance, best first.</summary>
        public void Find()
        {
            if (model == null)
                Preprocess();
            var image = (ImageBuffer)Activation.Unwrap(Image);
            var target = new GrayPlane(image);
            GrayPlane small = target.Shrink(Coarse), smallModel = model.Shrink(Coarse);
            var scores = new double[Math.Max(0, small.Width - smallModel.Width + 1), Math.Max(0, small.Height - smallModel.Height + 1)];
            for (int x = 0; x < scores.GetLength(0); x++)
                for (int y = 0; y < scores.GetLength(1); y++)
                    scores[x, y] = small.Correlate(smallModel, x, y);
            // Coarse peaks well below the acceptance may still reach it at full resolution.
            var candidates = new List<Tuple<PointF, double>>();
            for (int x = 0; x < scores.GetLength(0); x++)
                for (int y = 0; y < scores.GetLength(1); y++)
                    if (scores[x, y] >= Acceptance - 0.3 && IsPeak(scores, x, y))
                        candidates.Add(Refine(target, x * Coarse, y * Coarse));
            found.Clear();
            foreach (var c in candidates.Where(c => c.Item2 >= Acceptance).OrderByDescending(c => c.Item2))
                if (found.All(f => Math.Abs(f.X - c.Item1.X) >= model.Width / 2 || Math.Abs(f.Y - c.Item1.Y) >= model.Height / 2))
                    found.Add(c.Item1);
        }

        static bool IsPeak(double[,] s, int x, int y)
        {
            for (int i = Math.Max(0, x - 1); i <= Math.Min(s.GetLength(0) - 1, x + 1); i++)
                for (int j = Math.Max(0, y - 1); j <= Math.Min(s.GetLength(1) - 1, y + 1); j++)
                    if (s[i, j] > s[x, y])
                        return false;
            return true;
        }

        /// <summary>The best position near a coarse one, to a fraction of a pixel, and its score.</summary>
        Tuple<PointF, double> Refine(GrayPlane target, int x0, int y0)
        {
            int bx = 0, by = 0;
            double best = double.MinValue;
            var cache = new Dictionary<Point, double>();
            Func<int, int, double> score = (x, y) =>
            {
                var key = new Point(x, y);
                if (!cache.ContainsKey(key))
                    cache[key] = x < 0 || y < 0 || x + model.Width > target.Width || y + model.Height > target.Height ? -1 : target.Correlate(model, x, y);
                return cache[key];
            };
            for (int x = x0 - Coarse - 1; x <= x0 + Coarse + 1; x++)
                for (int y = y0 - Coarse - 1; y <= y0 + Coarse + 1; y++)
                    if (score(x, y) > best)
                    {
                        best = score(x, y);
                        bx = x;
                        by = y;
                    }
            Func<double, double, double, double> vertex = (a, b, c) => a - 2 * b + c < 0 ? 0.5 * (a - c) / (a - 2 * b + c) : 0;
            return Tuple.Create(new PointF((float)(bx + vertex(score(bx - 1, by), best, score(bx + 1, by))),
                (float)(by + vertex(score(bx, by - 1), best, score(bx, by + 1)))), best);
        }

        /// <summary>How far occurrence n (from 1) lies from the model's place in its file.</summary>
        internal PointF Offset(int index) => new PointF(found[index - 1].X - modelX, found[index - 1].Y - modelY);

        public void Draw(object ImageOrGraphicContext, ModDrawResultsOperationConstants Operation)
        {
            ((GraphicContext)Activation.Unwrap(ImageOrGraphicContext)).Draw((graphics, pen) =>
            {
                foreach (var f in found)
                {
                    float cx = f.X + model.Width / 2f, cy = f.Y + model.Height / 2f;
                    if ((Operation & ModDrawResultsOperationConstants.modDrawPosition) != 0)
                    {
                        graphics.DrawLine(pen, cx - 8, cy, cx + 8, cy);
                        graphics.DrawLine(pen, cx, cy - 8, cx, cy + 8);
                    }
                    if ((Operation & ModDrawResultsOperationConstants.modDrawBox) != 0)
                        graphics.DrawRectangle(pen, f.X, f.Y, model.Width, model.Height);
                }
            });
        }

        public class Model
        {
            string calibration = "";

            /// <summary>The calibration the model is defined in (a Calibration control's name).</summary>
            public string CalibrationName
            {
                get { return calibration; }
                set { calibration = string.IsNullOrEmpty(value) ? "" : Calibration.Named(value).Host.Name; }
            }
        }
    }
}
