// Stand-in for the imaging runtime's display: shows its image in a picture box inside the display
// control, with an overlay that graphic contexts draw on.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Matrox.ActiveMIL;

namespace ImagingRuntime
{
    [Guid("e9502373-9624-11d0-bdb4-00608cc9f9fb")]
    public class Display : StandInComponent, IDisplayControl, IDrawingSurface
    {
        readonly PictureBox picture = new PictureBox { Dock = DockStyle.Fill, BackColor = Color.Black };
        ImageBuffer image;
        Bitmap overlay;

        protected override void Sited() => Host.Controls.Add(picture);

        public object Image
        {
            get { return image; }
            set
            {
                if (image != null)
                    image.Changed -= Redraw;
                image = (ImageBuffer)Activation.Unwrap(value);
                if (image != null)
                    image.Changed += Redraw;
                Redraw();
            }
        }

        public string ImageName
        {
            get { return image?.Host?.Name ?? ""; }
            set { Image = value; }
        }

        public void Update() => Redraw();

        public void ClearOverlay(DispClearOverlayConstants Color)
        {
            lock (picture)
                overlay = null;
            Redraw();
        }

        /// <summary>Graphic contexts that point at the display draw on its overlay.</summary>
        public void Draw(Action<Graphics> draw)
        {
            lock (picture)
            {
                if (image == null || !image.IsAllocated)
                    throw new InvalidOperationException("The display shows no image.");
                if (overlay == null || overlay.Width != image.SizeX || overlay.Height != image.SizeY)
                    overlay = new Bitmap(image.SizeX, image.SizeY);
                using (var graphics = Graphics.FromImage(overlay))
                    draw(graphics);
            }
            Redraw();
        }

        void Redraw()
        {
            var shown = image;
            Bitmap frame = null;
            if (shown != null && shown.IsAllocated)
            {
                // 32-bit: Mono's picture box draws nothing of a 24-bit bitmap on X11.
                using (var pixels = shown.ToBitmap())
                    frame = new Bitmap(pixels);
                lock (picture)
                    if (overlay != null)
                        using (var graphics = Graphics.FromImage(frame))
                            graphics.DrawImageUnscaled(overlay, 0, 0);
            }
            Post(picture, () =>
            {
                var old = picture.Image;
                picture.Image = frame;
                old?.Dispose();
            });
        }

        public string Format { get; set; }
        public bool OverlapEnabled { get; set; }
        public bool MoveEnabled { get; set; }
        public bool Display16To8 { get; set; }
        public int Display16To8Shift { get; set; }
        public bool OverlayDestructive { get; set; }
        public bool OverlayFlicker { get; set; }
        public bool OverlayVisible { get; set; }
        public bool PaletteCollapse { get; set; }
        public int SnapX { get; set; }
        public int SnapY { get; set; }
        public int ThreadPriority { get; set; }
        public bool UpdateEnabled { get; set; }
        public int DesktopSizeX { get; set; }
        public int DesktopSizeY { get; set; }
        public int SizeX { get; set; }
        public int SizeY { get; set; }
        public bool ResizeEnabled { get; set; }
        public bool AutomaticAllocation { get; set; }
        public int OffsetX { get; set; }
        public int OffsetY { get; set; }
        public bool OverlayKeySupported { get; set; }
        public double PanX { get; set; }
        public double PanY { get; set; }
        public double ZoomX { get; set; }
        public double ZoomY { get; set; }
        public uint OverlayKeyColor { get; set; }
        public Matrox.ActiveMIL.DispOverlayKeyConditionConstants OverlayKeyCondition { get; set; }
        public Matrox.ActiveMIL.DispPaletteModeConstants PaletteMode { get; set; }
        public Matrox.ActiveMIL.IImage OverlayBuffer { get; set; }
        public bool OverlayWriting { get; set; }
        public bool FrameStartEvent { get; set; }
        public bool HardwareZoom { get; set; }
        public bool HardwarePan { get; set; }
        public int DataDepth { get; set; }
        public Matrox.ActiveMIL.DispDataTypeConstants DataType { get; set; }
        public bool DesktopLocked { get; set; }
        public int DeviceNumber { get; set; }
        public bool DirectWriting { get; set; }
        public Matrox.ActiveMIL.DispInitializationFlagConstants InitializationFlag { get; set; }
        public int MilID { get; set; }
        public int NumberOfBands { get; set; }
        public int UserWindow { get; set; }
        public bool ReservedColorsOptimization { get; set; }
        public bool PropertyValidation { get; set; }
        public Matrox.ActiveMIL.DispDisplayTypeConstants DisplayType { get; set; }
        public Matrox.ActiveMIL.IImage DirectBuffer { get; set; }
        public bool IsAllocated { get; set; }
        public Matrox.ActiveMIL.ExternalWindow ExternalWindow { get; set; }
        public object OwnerSystem { get; set; }
        public object Buffer { get; set; }
        public Matrox.ActiveMIL.LUT LUT { get; set; }
        public Matrox.ActiveMIL.IImage OverlayImage { get; set; }
        public Matrox.ActiveMIL.IImage DirectImage { get; set; }
        public bool LUTEnabled { get; set; }
        public Matrox.ActiveMIL.DispViewModeConstants ViewMode { get; set; }
        public int ViewBitShift { get; set; }
        public string ScriptText { get; set; }
        public object Script { get; set; }
        public int hWnd { get; set; }
        public uint BackColor { get; set; }
        public string OwnerSystemName { get; set; }
        public Matrox.ActiveMIL.DispSyncType SyncType { get; set; }
        public bool NoTearing { get; set; }
        public Matrox.ActiveMIL.DispOverlayKeyModeConstants OverlayKeyMode { get; set; }
        public bool FillDisplay { get; set; }
        public Matrox.ActiveMIL.DispInterpolationModeConstants InterpolationMode { get; set; }
        public bool CenterDisplay { get; set; }
        public Matrox.ActiveMIL.DispSelectedLUTConstants SelectedLUT { get; set; }
        public void OverlayLUTEnabled_Deprecated(bool retval) { }
        public bool OverlayLUTEnabled_Deprecated() { return default(bool); }
        /// <summary>
        /// Control ignores its arguments, and Inquire always returns null, unlike the library
        /// display, which applies or reports the setting.
        /// </summary>
        public void Control(Matrox.ActiveMIL.DispInquireAndControlConstants ControlType, object ControlValue) { }
        public object Inquire(Matrox.ActiveMIL.DispInquireAndControlConstants ParamToInquire) { return default(object); }
        /// <summary>
        /// Allocate and Free do nothing, and IsAllocated is only a stored flag; unlike the
        /// ActiveMIL display, this stub shows an image whether or not it was allocated.
        /// </summary>
        public void Allocate() { }
        public void Free() { }
        public void Modified(int ModificationType) { }
        /// <summary>
        /// Pan and Zoom do nothing, and PanX, PanY, ZoomX and ZoomY are only stored. The picture
        /// box's default size mode draws the image unscaled from its top-left corner, whereas the
        /// library display moves and scales the view.
        /// </summary>
        public void Pan(double XOffset, double YOffset) { }
        public void Zoom(double XFactor, double YFactor, bool Incremental) { }
        public Matrox.ActiveMIL.LUT OverlayLUT_Deprecated() { return default(Matrox.ActiveMIL.LUT); }
        public void Name_Deprecated(string retval) { }
        public string Name_Deprecated() { return default(string); }
        public void ShowPropertyPages(Matrox.ActiveMIL.DispPropertyPagesConstants Pages, string Caption, int hWndParent, bool Reserved) { }
        public int EnumeratePropertyValues(string PropertyName, ref object ValueNames, ref object Values) { return default(int); }
        public bool CanChangePropertyNow(string PropertyName) { return default(bool); }
        public void AboutBox() { }
    }
}
