// Stand-in for the imaging runtime's registration: places overlapping images by normalised
// cross-correlation of their overlap, and composes them into a mosaic.
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL.Registration;

namespace ImagingRuntime
{
    [Guid("5fc4313f-560e-11da-9bc5-00123f70602d")]
    public class Registration : StandInComponent, IRegistrationControl
    {
        /// <summary>The mosaic's coordinate system in ConvertCoordinate (images are 0, 1, ...).</summary>
        public const int Mosaic = -2147483646;

        /// <summary>Two images match where the correlation of their overlap exceeds this.</summary>
        const double MinimumCorrelation = 0.9;

        /// <summary>Pyramid levels: the search covers every shift at the coarsest, then refines.</summary>
        const int Levels = 3;

        Outcome results = new Outcome(RegRegistrationStatusConstants.M_NOT_INITIALIZED, new Rectangle?[0], Size.Empty);

        /// <summary>Persisted: the overlap two images need, in percent of the smaller one.</summary>
        public double MinimumOverlap { get; set; } = 20;

        public RegistrationResults Results => results;

        /// <summary>Matches every pair of images, then places image 0 at (0, 0) and the others through
        /// the best matches (a spanning tree); the mosaic's top-left corner becomes (0, 0).</summary>
        public void Calculate(object SourceObjectsArray)
        {
            var images = Activation.UnwrapImages(SourceObjectsArray);
            if (images.Length == 0)
                throw new ArgumentException("No images to register.");
            var pyramids = images.Select(Pyramid).ToArray();
            var matches = new Match[images.Length, images.Length];
            for (int i = 0; i < images.Length; i++)
                for (int j = i + 1; j < images.Length; j++)
                {
                    var match = Register(pyramids[i], pyramids[j]);
                    if (match.Score > MinimumCorrelation)
                    {
                        matches[i, j] = match;
                        matches[j, i] = new Match(new Point(-match.Offset.X, -match.Offset.Y), match.Score);
                    }
                }

            var places = new Point?[images.Length];
            places[0] = Point.Empty;
            while (true)
            {
                Match best = null;
                int from = 0, to = 0;
                for (int i = 0; i < images.Length; i++)
                    for (int j = 0; j < images.Length; j++)
                        if (places[i] != null && places[j] == null && matches[i, j] != null && (best == null || matches[i, j].Score > best.Score))
                        {
                            best = matches[i, j];
                            from = i;
                            to = j;
                        }
                if (best == null)
                    break;
                places[to] = new Point(places[from].Value.X + best.Offset.X, places[from].Value.Y + best.Offset.Y);
            }

            var placed = Enumerable.Range(0, images.Length).Where(i => places[i] != null).ToArray();
            int left = placed.Min(i => places[i].Value.X), top = placed.Min(i => places[i].Value.Y);
            int right = placed.Max(i => places[i].Value.X + images[i].SizeX), bottom = placed.Max(i => places[i].Value.Y + images[i].SizeY);
            for (int i = 0; i < images.Length; i++)
                if (places[i] != null)
                    places[i] = new Point(places[i].Value.X - left, places[i].Value.Y - top);
            var status = placed.Length == images.Length ? RegRegistrationStatusConstants.M_OK : RegRegistrationStatusConstants.M_NOT_ENOUGH_OVERLAP;
            results = new Outcome(status, places.Select((place, i) => place == null ? (Rectangle?)null : new Rectangle(place.Value, new Size(images[i].SizeX, images[i].SizeY))).ToArray(),
                new Size(right - left, bottom - top));
        }

        /// <summary>Copies every placed image into the destination at its place, later over earlier.</summary>
        public void ComposeMosaic(object SourceImagesArray, object DestinationImage)
        {
            var images = Activation.UnwrapImages(SourceImagesArray);
            if (images.Length != results.Count)
                throw new ArgumentException("The images are not those of the last registration.");
            var destination = (ImageBuffer)Activation.Unwrap(DestinationImage);
            var to = destination.Pixels();
            for (int i = 0; i < images.Length; i++)
            {
                var place = results.Places[i];
                if (place == null)
                    continue;
                var from = images[i].Pixels();
                int x0 = Math.Max(0, -place.Value.X), x1 = Math.Min(images[i].SizeX, destination.SizeX - place.Value.X);
                for (int b = 0; b < to.Length && x1 > x0; b++)
                    for (int y = Math.Max(0, -place.Value.Y); y < Math.Min(images[i].SizeY, destination.SizeY - place.Value.Y); y++)
                        Buffer.BlockCopy(from[Math.Min(b, from.Length - 1)], y * images[i].SizeX + x0,
                            to[b], (y + place.Value.Y) * destination.SizeX + place.Value.X + x0, x1 - x0);
            }
            destination.SetPixels(to);
        }

        /// <summary>Maps a point between an image (its index) and the mosaic (Mosaic), or between images.</summary>
        public void ConvertCoordinate(int SourceCoordinateSystem, int DestinationCoordinateSystem, double X, double Y, ref double ResultX, ref double ResultY)
        {
            Point source = Origin(SourceCoordinateSystem), destination = Origin(DestinationCoordinateSystem);
            ResultX = X + source.X - destination.X;
            ResultY = Y + source.Y - destination.Y;
        }

        Point Origin(int system)
        {
            if (system == Mosaic)
                return Point.Empty;
            if (system < 0 || system >= results.Count || results.Places[system] == null)
                throw new ArgumentException("Image " + system + " has no place in the mosaic.");
            return results.Places[system].Value.Location;
        }

        /// <summary>The image's gray levels at full size, then halved Levels - 1 times.</summary>
        static GrayPlane[] Pyramid(ImageBuffer image)
        {
            var levels = new GrayPlane[Levels];
            levels[0] = new GrayPlane(image);
            for (int l = 1; l < Levels; l++)
                levels[l] = levels[l - 1].Shrink(2);
            return levels;
        }

        /// <summary>The shift of b in a's coordinates that correlates best: every shift with enough
        /// overlap at the coarsest level, then +-2 pixels around the doubled shift at each finer one.</summary>
        Match Register(GrayPlane[] a, GrayPlane[] b)
        {
            var best = new Match(Point.Empty, -1);
            int top = Levels - 1;
            for (int dy = 1 - b[top].Height; dy < a[top].Height; dy++)
                for (int dx = 1 - b[top].Width; dx < a[top].Width; dx++)
                    best = Better(best, a[top], b[top], dx, dy);
            for (int l = top - 1; l >= 0; l--)
            {
                var center = new Point(2 * best.Offset.X, 2 * best.Offset.Y);
                best = new Match(center, -1);
                for (int dy = center.Y - 2; dy <= center.Y + 2; dy++)
                    for (int dx = center.X - 2; dx <= center.X + 2; dx++)
                        best = Better(best, a[l], b[l], dx, dy);
            }
            return best;
        }

        /// <summary>The shift dx, dy if its overlap is large enough and correlates better than best.</summary>
        Match Better(Match best, GrayPlane a, GrayPlane b, int dx, int dy)
        {
            double n = a.Overlap(b, dx, dy);
            if (n * 100 < MinimumOverlap * Math.Min(a.Width * a.Height, b.Width * b.Height) || n < 2)
                return best;
            double score = a.Correlate(b, dx, dy);
            return score > best.Score ? new Match(new Point(dx, dy), score) : best;
        }

        class Match
        {
            public readonly Point Offset;
            public readonly double Score;
            public Match(Point offset, double score) { Offset = offset; Score = score; }
        }

        /// <summary>The bounding boxes of the images in the mosaic (null: not placed) and the mosaic's size.</summary>
        class Outcome : RegistrationResults, RegistrationMosaicParameters
        {
            public readonly Rectangle?[] Places;
            readonly Size size;

            public Outcome(RegRegistrationStatusConstants status, Rectangle?[] places, Size size)
            {
                RegistrationStatus = status;
                Places = places;
                this.size = size;
            }

            public RegRegistrationStatusConstants RegistrationStatus { get; }
            public int Count => Places.Length;
            public RegistrationMosaicParameters MosaicParameters => this;
            public int SizeX => size.Width;
            public int SizeY => size.Height;

            /// <summary>Writes each placed image's index near its top-left corner in the mosaic
            /// (M_DRAW_INDEX), or outlines its bounding box (M_DRAW_BOX).</summary>
            public void Draw(object GraphicContext, RegDrawResultsOperationConstants Operation)
            {
                if (Operation != RegDrawResultsOperationConstants.M_DRAW_INDEX && Operation != RegDrawResultsOperationConstants.M_DRAW_BOX)
                    throw new NotSupportedException("Only M_DRAW_INDEX and M_DRAW_BOX are drawn.");
                ((GraphicContext)Activation.Unwrap(GraphicContext)).Draw((graphics, pen) =>
                {
                    using (var font = new Font(FontFamily.GenericSansSerif, 16f, FontStyle.Bold, GraphicsUnit.Pixel))
                        for (int i = 0; i < Places.Length; i++)
                            if (Places[i] is Rectangle box)
                            {
                                if (Operation == RegDrawResultsOperationConstants.M_DRAW_BOX)
                                    graphics.DrawRectangle(pen, box.X, box.Y, box.Width - 1, box.Height - 1);
                                else
                                    graphics.DrawString(i.ToString(), font, pen.Brush, box.X + 4, box.Y + 4);
                            }
                });
            }
        }

        public int MilID { get; set; }
        public bool AutomaticAllocation { get; set; }
        public bool PropertyValidation { get; set; }
        public bool IsAllocated { get; set; }
        public object OwnerSystem { get; set; }
        public string OwnerSystemName { get; set; }
        public string ScriptText { get; set; }
        public object Script { get; set; }
        public RegAccuracyConstants Accuracy { get; set; }
        public double LocationDelta { get; set; }
        public RegistrationElements RegistrationElements { get; set; }
        public RegRegistrationTypeConstants RegistrationType { get; set; }
        public RegTransformationTypeConstants TransformationType { get; set; }
        public void Name_Deprecated(string retval) { }
        public string Name_Deprecated() { return default(string); }
        /// <summary>
        /// Allocate and Free do nothing in this stub, whereas the ActiveMIL control allocates and
        /// frees its MIL resources.
        /// </summary>
        public void Allocate() { }
        public void Free() { }
        /// <summary>
        /// Inquire always gives null here, and Control ignores its arguments, whereas the ActiveMIL
        /// control reports or changes the setting it is given.
        /// </summary>
        public object Inquire(RegInquireAndControlConstants ParamToInquire) { return default(object); }
        public void Control(RegInquireAndControlConstants ControlType, object ControlValue) { }
        public void Modified(int ModificationType) { }
        public void ShowPropertyPages(RegPropertyPagesConstants Pages, string Caption, int hWndParent, bool Reserved) { }
        public bool CanChangePropertyNow(string PropertyName) { return default(bool); }
        /// <summary>
        /// In this stub the result arrays are left as they were passed in, whereas the ActiveMIL
        /// control converts each point of the source arrays as ConvertCoordinate does for one
        /// point.
        /// </summary>
        public void ConvertCoordinateList(int SourceCoordinateSystem, int DestinationCoordinateSystem, object SourceArrayX, object SourceArrayY, ref object ResultArrayX, ref object ResultArrayY) { }
        /// <summary>
        /// Load and Save do nothing in this stub, whereas the ActiveMIL control reads or writes its
        /// settings in the named file.
        /// </summary>
        public void Load(string FileName) { }
        public void Save(string FileName) { }
        public void LoadStream(ref object ArrayOfBytesOrFileName, RegStreamTypeConstants StreamType) { }
        public void SaveStream(ref object ArrayOfBytesOrFileName, RegStreamTypeConstants StreamType, double Version) { }
        /// <summary>
        /// StreamSize always gives 0 here instead of the size that saving the control would take.
        /// </summary>
        public int StreamSize(double Version) { return default(int); }
        public void AboutBox() { }
    }
}
