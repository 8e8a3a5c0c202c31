// Stand-in for the imaging runtime's graphic context: draws with System.Drawing on an image's
// pixels, or on a display's overlay.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    /// <summary>What a graphic context draws on.</summary>
    public interface IDrawingSurface
    {
        void Draw(Action<Graphics> draw);
    }

    [Guid("27223fa3-5130-4933-a593-4217d7b73030")]
    public class GraphicContext : StandInComponent, IGraphicContextControl
    {
        IDrawingSurface surface;

        public object Image
        {
            get { return surface; }
            set { surface = (IDrawingSurface)Activation.Unwrap(value); }
        }

        public uint ForegroundColor { get; set; } = (uint)ColorTranslator.ToOle(Color.White);
        public RegionOfInterest DrawingRegion { get; } = new Region();

        public void Cross()
        {
            var r = DrawingRegion;
            int x = (r.StartX + r.EndX) / 2, y = (r.StartY + r.EndY) / 2;
            Draw((graphics, pen) =>
            {
                graphics.DrawLine(pen, r.StartX, y, r.EndX, y);
                graphics.DrawLine(pen, x, r.StartY, x, r.EndY);
            });
        }

        public void Text(object Value)
        {
            Draw((graphics, pen) =>
            {
                using (var font = new Font(FontFamily.GenericSansSerif, 12f, GraphicsUnit.Pixel))
                    graphics.DrawString(Convert.ToString(Value), font, pen.Brush, DrawingRegion.StartX, DrawingRegion.StartY);
            });
        }

        /// <summary>Draws on the context's image or display with a pen of the foreground color.</summary>
        public void Draw(Action<Graphics, Pen> draw)
        {
            if (surface == null)
                throw new InvalidOperationException("The graphic context has no image.");
            using (var pen = new Pen(ColorTranslator.FromOle((int)ForegroundColor)))
                surface.Draw(graphics => draw(graphics, pen));
        }

        class Region : RegionOfInterest
        {
            public int StartX { get; set; }
            public int StartY { get; set; }
            public int EndX { get; set; }
            public int EndY { get; set; }
        }
    }
}
