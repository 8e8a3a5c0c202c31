// Stand-in for the imaging runtime's metrology control: features and tolerances defined by a script,
// measured on an image by fitting the edge points found along profiles in the features' regions.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.Metrology;

namespace ImagingRuntime
{
    [Guid("73c34dc3-29be-48d0-b4cb-bae5857679bd")]
    public class Metrology : StandInComponent, IMetrologyControl
    {
        readonly List<MetrologyFeatureDefinition> features = new List<MetrologyFeatureDefinition>();
        readonly List<MetrologyTolerance> tolerances = new List<MetrologyTolerance>();
        readonly MetrologyFrame frame = new MetrologyFrame();
        string script = "";
        MetrologyResults results;

        /// <summary>Persisted: the image that Calculate measures.</summary>
        public object Image { get; set; }

        /// <summary>Persisted definitions, one a line (coordinates in pixels of the global frame, angles in
        /// degrees along the image axes; labels count from 1 in order):
        /// <c>feature N circle ring cx cy rInner rOuter</c>, <c>feature N segment rect cx cy length width angle</c>,
        /// <c>feature N point profile x0 y0 x1 y1 [profile ...]</c> (one point per profile),
        /// <c>feature N point center C</c> (centre of circle C), <c>feature N segment through A B</c>,
        /// <c>tolerance N type F [G] min max</c> (type: a MetToleranceTypeConstants name without "met").</summary>
        public string ScriptText
        {
            get { return script; }
            set
            {
                features.Clear();
                tolerances.Clear();
                foreach (var line in value.Split('\n').Select(l => l.Trim()).Where(l => l.Length > 0))
                {
                    var words = line.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries);
                    if ((words[0] != "feature" && words[0] != "tolerance") || int.Parse(words[1]) != (words[0] == "feature" ? features.Count : tolerances.Count) + 1)
                        throw new FormatException("Not a definition, or labels not counting from 1 in order: " + line);
                    if (words[0] == "feature")
                        features.Add(new MetrologyFeatureDefinition(words));
                    else
                        tolerances.Add(new MetrologyTolerance(words));
                }
                script = value;
            }
        }

        /// <summary>The feature definitions: only their global frame is used.</summary>
        public object Features => frame;
        public object Tolerances => new OneBasedItems<MetrologyTolerance>(tolerances);

        public object Results
        {
            get
            {
                if (results == null)
                    throw new InvalidOperationException("Nothing has been calculated yet.");
                return results;
            }
        }

        public void Calculate()
        {
            var image = (ImageBuffer)Activation.Unwrap(Image);
            results = new MetrologyResults(features, tolerances, new EdgeFinder(image), frame.Dx, frame.Dy,
                Calibration.Scale(image));
        }

        /// <summary>Draws with the graphic context given as a wrapper, a name or a component.</summary>
        internal static void Draw(object graphicContext, Action<Graphics, Pen> draw)
            => ((GraphicContext)Activation.Unwrap(graphicContext)).Draw(draw);
    }

    /// <summary>A 1-based collection; its indexer is the default member that late-bound callers index.</summary>
    public class OneBasedItems<T>
    {
        protected readonly List<T> List;
        public OneBasedItems(IEnumerable<T> items) { List = items.ToList(); }
        public T this[int Index] => List[Index - 1];
        public int Count => List.Count;
    }

    /// <summary>The global frame the feature regions are placed in: a translation in pixels.</summary>
    public class MetrologyFrame : MetrologyFeatures, MetrologyFeaturesGlobalFrame, MetrologyPosition
    {
        internal double Dx, Dy;

        public MetrologyFeaturesGlobalFrame GlobalFrame => this;
        public MetrologyPosition Position => this;

        /// <summary>Moves the frame by the found occurrence's offset from the model's position.</summary>
        public void PositionFromResult(object ResultSource, int ResultIndex, MetPositionFromResultOptionConstants Option)
        {
            var offset = ((ModelFinder)Activation.Unwrap(ResultSource)).Offset(ResultIndex);
            Dx = offset.X;
            Dy = offset.Y;
        }
    }

    public class MetrologyFeatureDefinition
    {
        internal readonly string Kind, Method;
        internal readonly List<double[]> Regions = new List<double[]>();

        internal MetrologyFeatureDefinition(string[] words)
        {
            Kind = words[2];
            Method = words[3];
            if (!new[] { "ring", "rect", "profile", "center", "through" }.Contains(Method))
                throw new FormatException("Unknown region or construction " + Method + ".");
            var region = new List<double>();
            for (int i = 4; i <= words.Length; i++)
                if (i == words.Length || words[i] == Method)
                {
                    Regions.Add(region.ToArray());
                    region.Clear();
                }
                else
                    region.Add(double.Parse(words[i], CultureInfo.InvariantCulture));
        }

        internal bool Measured => Method == "ring" || Method == "rect" || Method == "profile";

        /// <summary>The profiles (x0, y0, x1, y1) along which a measured feature looks for edges.</summary>
        internal IEnumerable<double[]> Profiles(double dx, double dy)
        {
            foreach (var r in Regions)
                if (Method == "ring")
                    for (int k = 0; k < 64; k++)
                    {
                        double c = Math.Cos(k * Math.PI / 32), s = Math.Sin(k * Math.PI / 32);
                        yield return new[] { r[0] + dx + r[2] * c, r[1] + dy + r[2] * s, r[0] + dx + r[3] * c, r[1] + dy + r[3] * s };
                    }
                else if (Method == "rect")
                {
                    double ux = Math.Cos(r[4] * Math.PI / 180), uy = Math.Sin(r[4] * Math.PI / 180);
                    for (double t = -r[2] / 2; t <= r[2] / 2; t++)
                    {
                        double x = r[0] + dx + t * ux, y = r[1] + dy + t * uy;
                        yield return new[] { x + uy * r[3] / 2, y - ux * r[3] / 2, x - uy * r[3] / 2, y + ux * r[3] / 2 };
                    }
                }
                else
                    yield return new[] { r[0] + dx, r[1] + dy, r[2] + dx, r[3] + dy };
        }

        internal void DrawRegions(Graphics graphics, Pen pen, double dx, double dy)
        {
            foreach (var r in Regions)
                if (Method == "ring")
                    foreach (var radius in new[] { r[2], r[3] })
                        graphics.DrawEllipse(pen, (float)(r[0] + dx - radius), (float)(r[1] + dy - radius), (float)(2 * radius), (float)(2 * radius));
                else if (Method == "rect")
                {
                    double ux = Math.Cos(r[4] * Math.PI / 180), uy = Math.Sin(r[4] * Math.PI / 180);
                    graphics.DrawPolygon(pen, new[] { 1, -1 }.SelectMany(a => new[] { a, -a }.Select(b => new PointF(
                        (float)(r[0] + dx + a * ux * r[2] / 2 - b * uy * r[3] / 2), (float)(r[1] + dy + a * uy * r[2] / 2 + b * ux * r[3] / 2)))).ToArray());
                }
                else if (Method == "profile")
                    graphics.DrawLine(pen, (float)(r[0] + dx), (float)(r[1] + dy), (float)(r[2] + dx), (float)(r[3] + dy));
        }
    }

    public class MetrologyTolerance : IMetrologyTolerance2
    {
        internal readonly int[] Sources;
        internal readonly double Min, Max;

        internal MetrologyTolerance(string[] words)
        {
            ToleranceType = (MetToleranceTypeConstants)Enum.Parse(typeof(MetToleranceTypeConstants), "met" + words[2], true);
            Sources = words.Skip(3).Take(words.Length - 5).Select(int.Parse).ToArray();
            Min = double.Parse(words[words.Length - 2], CultureInfo.InvariantCulture);
            Max = double.Parse(words[words.Length - 1], CultureInfo.InvariantCulture);
        }

        public MetToleranceTypeConstants ToleranceType { get; }
    }

    public class MetrologyResults
    {
        readonly double dx, dy;

        internal MetrologyResults(List<MetrologyFeatureDefinition> definitions, List<MetrologyTolerance> tolerances,
            EdgeFinder edges, double dx, double dy, double scale)
        {
            this.dx = dx;
            this.dy = dy;
            var found = new List<MetrologyFeature>();
            foreach (var definition in definitions)
                found.Add(new MetrologyFeature(definition, edges, dx, dy, scale, found));
            Features = new OneBasedItems<MetrologyFeature>(found);
            Tolerances = new MetrologyToleranceResults(tolerances.Select(t => new MetrologyToleranceResult(t, found, scale)));
        }

        public OneBasedItems<MetrologyFeature> Features { get; }
        public MetrologyToleranceResults Tolerances { get; }

        public void Draw(object ImageOrGraphicContext, MetDrawingOperationConstants Operation)
        {
            Metrology.Draw(ImageOrGraphicContext, (graphics, pen) =>
            {
                for (int i = 1; i <= Features.Count; i++)
                    if ((Operation & MetDrawingOperationConstants.metDrawRegions) != 0)
                        Features[i].Definition.DrawRegions(graphics, pen, dx, dy);
                    else
                        Features[i].Draw(graphics, pen);
            });
        }
    }

    /// <summary>A feature's measurement in pixels; its accessors give world units.</summary>
    public class MetrologyFeature
    {
        internal readonly MetrologyFeatureDefinition Definition;
        internal readonly List<double[]> Shapes = new List<double[]>();
        readonly double scale;

        internal MetrologyFeature(MetrologyFeatureDefinition definition, EdgeFinder edges, double dx, double dy, double scale, List<MetrologyFeature> before)
        {
            Definition = definition;
            this.scale = scale;
            var sources = definition.Measured ? null : definition.Regions[0].Select(label => before[(int)label - 1].Reference()).ToArray();
            if (definition.Method == "center" || definition.Method == "through")
                Shapes.Add(sources.SelectMany(p => p).ToArray());
            else if (definition.Kind == "point")
                Shapes.AddRange(definition.Profiles(dx, dy).Select(p => edges.Find(p) ?? new[] { double.NaN, double.NaN }));
            else
            {
                var points = definition.Profiles(dx, dy).Select(edges.Find).Where(p => p != null).ToList();
                Shapes.Add(definition.Kind == "circle" ? Fit.Circle(points) : Fit.Segment(points));
            }
        }

        /// <summary>The point that constructions and distances use: a centre, a point, a segment's middle.</summary>
        internal double[] Reference()
        {
            var s = Shapes[0];
            return Definition.Kind == "segment" ? new[] { (s[0] + s[2]) / 2, (s[1] + s[3]) / 2 } : new[] { s[0], s[1] };
        }

        public OneBasedItems<MetrologyCircle> Circles => new OneBasedItems<MetrologyCircle>(
            Shapes.Where(s => Definition.Kind == "circle").Select(s => new MetrologyCircle(s, scale)));
        public OneBasedItems<MetrologySegment> Segments => new OneBasedItems<MetrologySegment>(
            Shapes.Where(s => Definition.Kind == "segment").Select(s => new MetrologySegment(s, scale)));
        public OneBasedItems<MetrologyPoint> Points => new OneBasedItems<MetrologyPoint>(
            Shapes.Where(s => Definition.Kind == "point").Select(s => new MetrologyPoint(s, scale)));

        internal void Draw(Graphics graphics, Pen pen)
        {
            foreach (var s in Shapes.Where(s => !s.Any(double.IsNaN)).Select(s => s.Select(v => (float)v).ToArray()))
                if (Definition.Kind == "circle")
                    graphics.DrawEllipse(pen, s[0] - s[2], s[1] - s[2], 2 * s[2], 2 * s[2]);
                else if (Definition.Kind == "segment")
                    graphics.DrawLine(pen, s[0], s[1], s[2], s[3]);
                else
                {
                    graphics.DrawLine(pen, s[0] - 4, s[1], s[0] + 4, s[1]);
                    graphics.DrawLine(pen, s[0], s[1] - 4, s[0], s[1] + 4);
                }
        }
    }

    public class MetrologyCircle : MetrologyResultsFeatureCircle
    {
        readonly double[] shape; readonly double scale;
        internal MetrologyCircle(double[] shape, double scale) { this.shape = shape; this.scale = scale; }
        public double X => shape[0] * scale;
        public double Y => shape[1] * scale;
        public double Radius => shape[2] * scale;
    }

    public class MetrologySegment : MetrologyResultsFeatureSegment
    {
        readonly double[] shape; readonly double scale;
        internal MetrologySegment(double[] shape, double scale) { this.shape = shape; this.scale = scale; }
        public double Length => Math.Sqrt((shape[2] - shape[0]) * (shape[2] - shape[0]) + (shape[3] - shape[1]) * (shape[3] - shape[1])) * scale;
    }

    public class MetrologyPoint : MetrologyResultsFeaturePoint
    {
        readonly double[] shape; readonly double scale;
        internal MetrologyPoint(double[] shape, double scale) { this.shape = shape; this.scale = scale; }
        public double X => shape[0] * scale;
        public double Y => shape[1] * scale;
    }

    public class MetrologyToleranceResults : OneBasedItems<MetrologyToleranceResult>
    {
        internal MetrologyToleranceResults(IEnumerable<MetrologyToleranceResult> items) : base(items) { }

        public void Draw(object ImageOrGraphicContext, MetToleranceDrawingOperationConstants Operation)
            => List.ForEach(t => t.Draw(ImageOrGraphicContext, Operation));
    }

    public class MetrologyToleranceResult : IMetrologyResultsTolerance, IMetrologyResultsTolerance2
    {
        readonly MetrologyFeature[] sources;

        internal MetrologyToleranceResult(MetrologyTolerance tolerance, List<MetrologyFeature> features, double scale)
        {
            sources = tolerance.Sources.Select(label => features[label - 1]).ToArray();
            var a = sources[0];
            var b = sources.Length > 1 ? sources[1] : null;
            switch (tolerance.ToleranceType)
            {
                case MetToleranceTypeConstants.metPerpendicularity: Value = 90 - Angle(a, b); break;
                case MetToleranceTypeConstants.metParallelism:
                case MetToleranceTypeConstants.metAngularity: Value = Angle(a, b); break;
                case MetToleranceTypeConstants.metDistanceMin:
                case MetToleranceTypeConstants.metDistanceMax: Value = Distance(a, b) * scale; break;
                case MetToleranceTypeConstants.metLength: Value = a.Segments[1].Length; break;
                case MetToleranceTypeConstants.metRadius: Value = a.Circles[1].Radius; break;
            }
            ToleranceStatus = double.IsNaN(Value) ? MetToleranceStatusConstants.metToleranceNotCalculated
                : Value >= tolerance.Min && Value <= tolerance.Max ? MetToleranceStatusConstants.metTolerancePass
                : MetToleranceStatusConstants.metToleranceFail;
        }

        public MetToleranceStatusConstants ToleranceStatus { get; }
        public double Value { get; }

        /// <summary>Draws the features the tolerance refers to.</summary>
        public void Draw(object ImageOrGraphicContext, MetToleranceDrawingOperationConstants Operation)
        {
            if (Operation != MetToleranceDrawingOperationConstants.metDrawToleranceReferenceFeatures)
                throw new NotSupportedException("Only the reference features of a tolerance are drawn.");
            Metrology.Draw(ImageOrGraphicContext, (graphics, pen) => Array.ForEach(sources, f => f.Draw(graphics, pen)));
        }

        /// <summary>The acute angle between two segments, in degrees.</summary>
        static double Angle(MetrologyFeature a, MetrologyFeature b)
        {
            double[] s = a.Shapes[0], t = b.Shapes[0];
            double angle = Math.Abs(Math.Atan2(s[3] - s[1], s[2] - s[0]) - Math.Atan2(t[3] - t[1], t[2] - t[0])) * 180 / Math.PI % 180;
            return Math.Min(angle, 180 - angle);
        }

        /// <summary>Between reference points, or from a point to a segment's line, in pixels.</summary>
        static double Distance(MetrologyFeature a, MetrologyFeature b)
        {
            if (a.Definition.Kind == "segment")
                (a, b) = (b, a);
            double[] p = a.Reference(), q = b.Reference();
            if (b.Definition.Kind != "segment")
                return Math.Sqrt((p[0] - q[0]) * (p[0] - q[0]) + (p[1] - q[1]) * (p[1] - q[1]));
            var s = b.Shapes[0];
            double length = Math.Sqrt((s[2] - s[0]) * (s[2] - s[0]) + (s[3] - s[1]) * (s[3] - s[1]));
            return Math.Abs((s[2] - s[0]) * (p[1] - s[1]) - (s[3] - s[1]) * (p[0] - s[0])) / length;
        }
    }

    /// <summary>Finds the first edge along a profile of an image's gray levels.</summary>
    class EdgeFinder
    {
        const double Step = 0.5, Threshold = 30;
        readonly byte[] gray;
        readonly int width, height;

        public EdgeFinder(ImageBuffer image)
        {
            if (!image.IsAllocated)
                throw new InvalidOperationException("The metrology image is not allocated.");
            gray = image.Pixels()[0];
            width = image.SizeX;
            height = image.SizeY;
        }

        /// <summary>The first local maximum of the gradient above the threshold, to a fraction of a pixel; or null.</summary>
        public double[] Find(double[] p)
        {
            double length = Math.Sqrt((p[2] - p[0]) * (p[2] - p[0]) + (p[3] - p[1]) * (p[3] - p[1]));
            double ux = (p[2] - p[0]) / length, uy = (p[3] - p[1]) / length;
            int n = (int)(length / Step) + 1;
            var v = new double[n];
            for (int i = 0; i < n; i++)
            {
                double x = p[0] + ux * i * Step, y = p[1] + uy * i * Step;
                v[i] = (Sample(x - uy, y + ux) + Sample(x, y) + Sample(x + uy, y - ux)) / 3;
            }
            var g = new double[n];
            for (int i = 1; i < n - 1; i++)
                g[i] = Math.Abs(v[i + 1] - v[i - 1]);
            for (int i = 2; i < n - 2; i++)
                if (g[i] >= Threshold && g[i] >= g[i - 1] && g[i] > g[i + 1])
                {
                    double t = (i + 0.5 * (g[i - 1] - g[i + 1]) / (g[i - 1] - 2 * g[i] + g[i + 1])) * Step;
                    return new[] { p[0] + ux * t, p[1] + uy * t };
                }
            return null;
        }

        double Sample(double x, double y)
        {
            x = Math.Max(0, Math.Min(width - 1.001, x));
            y = Math.Max(0, Math.Min(height - 1.001, y));
            int i = (int)x, j = (int)y;
            double fx = x - i, fy = y - j;
            int k = j * width + i;
            return (gray[k] * (1 - fx) + gray[k + 1] * fx) * (1 - fy) + (gray[k + width] * (1 - fx) + gray[k + width + 1] * fx) * fy;
        }
    }

    /// <summary>Least-squares fits that drop the points far from a first fit and fit again.</summary>
    static class Fit
    {
        /// <summary>cx, cy, r; NaN with fewer than 3 points.</summary>
        public static double[] Circle(List<double[]> points)
        {
            var c = CircleOnce(points);
            var near = points.Where(p => Math.Abs(Math.Sqrt((p[0] - c[0]) * (p[0] - c[0]) + (p[1] - c[1]) * (p[1] - c[1])) - c[2]) < 2).ToList();
            return near.Count >= 3 && near.Count < points.Count ? CircleOnce(near) : c;
        }

        static double[] CircleOnce(List<double[]> points)
        {
            if (points.Count < 3)
                return new[] { double.NaN, double.NaN, double.NaN };
            // x² + y² + D x + E y + F = 0 about the points' mean
            double mx = points.Average(p => p[0]), my = points.Average(p => p[1]);
            var a = new double[3, 4];
            foreach (var p in points)
            {
                double x = p[0] - mx, y = p[1] - my;
                var row = new[] { x, y, 1, -(x * x + y * y) };
                for (int i = 0; i < 3; i++)
                    for (int j = 0; j < 4; j++)
                        a[i, j] += row[i] * row[j];
            }
            var s = Solve(a);
            double cx = -s[0] / 2, cy = -s[1] / 2;
            return new[] { cx + mx, cy + my, Math.Sqrt(cx * cx + cy * cy - s[2]) };
        }

        /// <summary>x0, y0, x1, y1: the line through the points, between their extreme projections.</summary>
        public static double[] Segment(List<double[]> points)
        {
            var s = SegmentOnce(points);
            double length = Math.Sqrt((s[2] - s[0]) * (s[2] - s[0]) + (s[3] - s[1]) * (s[3] - s[1]));
            var near = points.Where(p => Math.Abs((s[2] - s[0]) * (p[1] - s[1]) - (s[3] - s[1]) * (p[0] - s[0])) / length < 2).ToList();
            return near.Count >= 2 && near.Count < points.Count ? SegmentOnce(near) : s;
        }

        static double[] SegmentOnce(List<double[]> points)
        {
            if (points.Count < 2)
                return new[] { double.NaN, double.NaN, double.NaN, double.NaN };
            double mx = points.Average(p => p[0]), my = points.Average(p => p[1]);
            double sxx = points.Sum(p => (p[0] - mx) * (p[0] - mx)), syy = points.Sum(p => (p[1] - my) * (p[1] - my));
            double sxy = points.Sum(p => (p[0] - mx) * (p[1] - my));
            double angle = Math.Atan2(2 * sxy, sxx - syy) / 2, ux = Math.Cos(angle), uy = Math.Sin(angle);
            double t0 = points.Min(p => (p[0] - mx) * ux + (p[1] - my) * uy), t1 = points.Max(p => (p[0] - mx) * ux + (p[1] - my) * uy);
            return new[] { mx + t0 * ux, my + t0 * uy, mx + t1 * ux, my + t1 * uy };
        }

        /// <summary>Solves a 3x3 system given as an augmented matrix (Gaussian elimination).</summary>
        static double[] Solve(double[,] a)
        {
            for (int c = 0; c < 3; c++)
            {
                int pivot = Enumerable.Range(c, 3 - c).OrderByDescending(r => Math.Abs(a[r, c])).First();
                for (int j = 0; j < 4; j++)
                    (a[c, j], a[pivot, j]) = (a[pivot, j], a[c, j]);
                for (int r = 0; r < 3; r++)
                    if (r != c)
                    {
                        double f = a[r, c] / a[c, c];
                        for (int j = 0; j < 4; j++)
                            a[r, j] -= f * a[c, j];
                    }
            }
            return new[] { a[0, 3] / a[0, 0], a[1, 3] / a[1, 1], a[2, 3] / a[2, 2] };
        }
    }
}
