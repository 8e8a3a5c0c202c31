namespace AxMatrox.ActiveMIL
{	
	using System;
	using System.Runtime.InteropServices;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;
	using Matrox.ActiveMIL;

	
	/// <summary>
	/// This class wraps the CLSID_MDisplay coclass.
	/// </summary>
	[DefaultEvent("FrameStart"),
	 DesignTimeVisible(true),
	 ClsidAttribute("{e9502373-9624-11d0-bdb4-00608cc9f9fb}")
	]
	public class AxMDisplay : AxHost
	{
		/// <summary>
		/// This stays null until AttachInterfaces succeeds. Every member that talks to the control
		/// checks it first, so it must not be dereferenced anywhere without that check.
		/// </summary>
		private Matrox.ActiveMIL.IDisplayControl ocx = null;

		// Event multicast class instance support
		private AxMDisplayEventMulticaster eventMulticaster = null;
		// Active sink connection point
		private	AxHost.ConnectionPointCookie cookie;
		
		/// <summary>
		/// Default constructor.
		/// </summary>
		public AxMDisplay() : base("e9502373-9624-11d0-bdb4-00608cc9f9fb")
		{
			// Calls the methods invoked from the aboutbox.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		/// <summary>
		/// Sets/gets the display format.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1)]
		public virtual string Format
		{
			get
			{
				// Throws instead of returning a default, so a read made before the control is
				// created, or after it is destroyed, fails loudly. The same guard precedes every
				// property accessor and method that uses the control.
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Format", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Format;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Format", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.Format = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the display surface is in overlap mode (on top of other
		/// windows) or in clipped mode (on desktop).
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual Boolean OverlapEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlapEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlapEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlapEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlapEnabled = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the desktop client area can be moved by the user.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual Boolean MoveEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MoveEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.MoveEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MoveEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.MoveEnabled = value;

			}
		}

		/// <summary>
		/// Sets/gets whether 16-bit monochrome images are displayed in 8 bits.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(4)]
		[Browsable(false)]
		public virtual Boolean Display16To8
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Display16To8", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Display16To8;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Display16To8", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.Display16To8 = value;

			}
		}

		/// <summary>
		/// Sets/gets the shift amount used to truncate 16-bit monochrome images to 8 bits.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		[Browsable(false)]
		public virtual int Display16To8Shift
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Display16To8Shift", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Display16To8Shift;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Display16To8Shift", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.Display16To8Shift = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the overlay is destructive.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		[Browsable(false)]
		public virtual Boolean OverlayDestructive
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayDestructive", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayDestructive;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayDestructive", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayDestructive = value;

			}
		}

		/// <summary>
		/// Sets/gets whether flicker appears on overlay display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		[Browsable(false)]
		public virtual Boolean OverlayFlicker
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayFlicker", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayFlicker;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayFlicker", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayFlicker = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the display overlay is visible or hidden.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		public virtual Boolean OverlayVisible
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayVisible", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayVisible;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayVisible", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayVisible = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the palettes get collapsed or expanded when a display in 8bpp mode is activated or deactivated.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(9)]
		public virtual Boolean PaletteCollapse
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PaletteCollapse", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.PaletteCollapse;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PaletteCollapse", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.PaletteCollapse = value;

			}
		}

		/// <summary>
		/// Sets/gets the lattice in the display window controlling its horizontal size.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		public virtual int SnapX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SnapX;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapX", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.SnapX = value;

			}
		}

		/// <summary>
		/// Sets/gets the lattice in the display window controlling its vertical size.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(11)]
		public virtual int SnapY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SnapY;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SnapY", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.SnapY = value;

			}
		}

		/// <summary>
		/// Sets/gets the update thread priority.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(12)]
		public virtual int ThreadPriority
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ThreadPriority", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ThreadPriority;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ThreadPriority", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ThreadPriority = value;

			}
		}

		/// <summary>
		/// Sets/gets whether to display or not everytime a buffer is modified.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(13)]
		public virtual Boolean UpdateEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UpdateEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.UpdateEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UpdateEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.UpdateEnabled = value;

			}
		}

		/// <summary>
		/// Gets the width of the desktop workspace.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(14)]
		public virtual int DesktopSizeX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DesktopSizeX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DesktopSizeX;
			}
		}

		/// <summary>
		/// Gets the height of the desktop workspace.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(15)]
		public virtual int DesktopSizeY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DesktopSizeY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DesktopSizeY;
			}
		}

		/// <summary>
		/// Gets the width of the display buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(16)]
		[Browsable(false)]
		public virtual int SizeX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SizeX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SizeX;
			}
		}

		/// <summary>
		/// Gets the height of the display buffer.
		/// </summary>
		[Browsable(false)]
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual int SizeY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SizeY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SizeY;
			}
		}

		/// <summary>
		/// Sets/gets whether the display buffer can be resized through the user interface.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(18)]
		public virtual Boolean ResizeEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ResizeEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ResizeEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ResizeEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ResizeEnabled = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the control allocates resources for an attached buffer as soon as the latter is set.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual Boolean AutomaticAllocation
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.AutomaticAllocation;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("AutomaticAllocation", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.AutomaticAllocation = value;

			}
		}

		/// <summary>
		/// Gets the horizontal offset of the display buffer within its parent buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(20)]
		public virtual int OffsetX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OffsetX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OffsetX;
			}
		}

		/// <summary>
		/// Gets the vertical offset of the display buffer within its parent buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(21)]
		public virtual int OffsetY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OffsetY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OffsetY;
			}
		}

		/// <summary>
		/// Gets whether overlay keying is supported.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(22)]
		public virtual Boolean OverlayKeySupported
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeySupported", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayKeySupported;
			}
		}

		/// <summary>
		/// Sets/gets the horizontal pan for the buffer being displayed.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(23)]
		public virtual double PanX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PanX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.PanX;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PanX", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.PanX = value;

			}
		}

		/// <summary>
		/// Sets/gets the vertical pan for the buffer being displayed.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(24)]
		public virtual double PanY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PanY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.PanY;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PanY", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.PanY = value;

			}
		}

		/// <summary>
		/// Sets/gets the horizontal zoom factor for the buffer being displayed.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(25)]
		public virtual double ZoomX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ZoomX", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ZoomX;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ZoomX", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ZoomX = value;

			}
		}

		/// <summary>
		/// Sets/gets the vertical zoom factor for the buffer being displayed.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(26)]
		public virtual double ZoomY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ZoomY", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ZoomY;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ZoomY", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ZoomY = value;

			}
		}

		/// <summary>
		/// Sets/gets the color to be used as the overlay key.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(27)]
		[ComAliasName("System.UInt32")]
		public virtual Color OverlayKeyColor
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyColor", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				// The control stores this color as an OLE color, typed as System.UInt32 by the
				// ComAliasName attribute. It is converted to a .NET Color on the way out.
				return ColorTranslator.FromOle((int)ocx.OverlayKeyColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyColor", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				// The value is converted back to an OLE color before it reaches the control.
				ocx.OverlayKeyColor = (uint)ColorTranslator.ToOle(value);

			}
		}

		/// <summary>
		/// Sets/gets the condition for the overlay key use.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(28)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.DispOverlayKeyConditionConstants OverlayKeyCondition
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyCondition", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayKeyCondition;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyCondition", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayKeyCondition = value;

			}
		}

		/// <summary>
		/// Sets/gets the palette optimization mode.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(29)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.DispPaletteModeConstants PaletteMode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PaletteMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.PaletteMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PaletteMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.PaletteMode = value;

			}
		}

		/// <summary>
		/// Gets the overlay buffer attached to the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(30)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.IImage OverlayBuffer
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayBuffer;
			}
		}

		/// <summary>
		/// Sets/gets whether the overlay is the source ([True]) or the target ([False]) of modifications.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(31)]
		public virtual Boolean OverlayWriting
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayWriting", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayWriting;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayWriting", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayWriting = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the control should acknowledge the start of each frame.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(32)]
		[Browsable(false)]
		public virtual Boolean FrameStartEvent
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FrameStartEvent", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.FrameStartEvent;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FrameStartEvent", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.FrameStartEvent = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the Zoom will be done in hardware if available (software otherwise).
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(33)]
		[Browsable(false)]
		public virtual Boolean HardwareZoom
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HardwareZoom", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.HardwareZoom;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HardwareZoom", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.HardwareZoom = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the Pan will be done in hardware if available (software otherwise).
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(34)]
		[Browsable(false)]
		public virtual Boolean HardwarePan
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HardwarePan", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.HardwarePan;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("HardwarePan", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.HardwarePan = value;

			}
		}

		/// <summary>
		/// Gets the effective data depth for each band in bits.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(35)]
		public virtual int DataDepth
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DataDepth", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DataDepth;
			}
		}

		/// <summary>
		/// Gets the effective data type of each band.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(36)]
		public virtual Matrox.ActiveMIL.DispDataTypeConstants DataType
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DataType;
			}
		}

		/// <summary>
		/// Sets/gets whether the desktop is locked.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(37)]
		[Browsable(false)]
		public virtual Boolean DesktopLocked
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DesktopLocked", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DesktopLocked;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DesktopLocked", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.DesktopLocked = value;

			}
		}

		/// <summary>
		/// Sets/gets the device number to be associated with the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(38)]
		[Browsable(false)]
		public virtual int DeviceNumber
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DeviceNumber;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.DeviceNumber = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the image is both displayed and written in its buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(39)]
		[Browsable(false)]
		public virtual Boolean DirectWriting
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DirectWriting", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DirectWriting;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DirectWriting", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.DirectWriting = value;

			}
		}

		/// <summary>
		/// Sets/gets display buffer initialization flags.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(40)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.DispInitializationFlagConstants InitializationFlag
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("InitializationFlag", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.InitializationFlag;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("InitializationFlag", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.InitializationFlag = value;

			}
		}

		/// <summary>
		/// Gets the identifier of the display element.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(41)]
		public virtual int MilID
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MilID", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.MilID;
			}
		}

		/// <summary>
		/// Gets the number of bands in the attached buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(42)]
		public virtual int NumberOfBands
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("NumberOfBands", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.NumberOfBands;
			}
		}

		/// <summary>
		/// Sets/gets window handle from user to use as the external display window.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(43)]
		[Browsable(false)]
		public virtual int UserWindow
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UserWindow", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.UserWindow;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("UserWindow", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.UserWindow = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the reserved system colors are optimized when displaying images.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(44)]
		public virtual Boolean ReservedColorsOptimization
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ReservedColorsOptimization", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ReservedColorsOptimization;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ReservedColorsOptimization", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ReservedColorsOptimization = value;

			}
		}

		/// <summary>
		/// Sets/gets whether properties are validated before they are set.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(45)]
		public virtual Boolean PropertyValidation
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.PropertyValidation;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("PropertyValidation", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.PropertyValidation = value;

			}
		}

		/// <summary>
		/// Sets/gets the type and property of the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(46)]
		public virtual Matrox.ActiveMIL.DispDisplayTypeConstants DisplayType
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DisplayType", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DisplayType;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DisplayType", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.DisplayType = value;

			}
		}

		/// <summary>
		/// Gets the direct buffer associated with the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(47)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.IImage DirectBuffer
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DirectBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DirectBuffer;
			}
		}

		/// <summary>
		/// Gets whether the display is allocated.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(49)]
		public virtual Boolean IsAllocated
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("IsAllocated", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.IsAllocated;
			}
		}

		/// <summary>
		/// Gets the window description if the display is of external window type.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(50)]
		public virtual Matrox.ActiveMIL.ExternalWindow ExternalWindow
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ExternalWindow", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ExternalWindow;
			}
		}

		/// <summary>
		/// Sets/gets the system controlling the display buffer.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(51)]
		public virtual object OwnerSystem
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OwnerSystem;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystem", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OwnerSystem = value;

			}
		}
		
		/// <summary>
		/// Sets/gets the buffer attached to the display.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(52)]
		public virtual object Buffer
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Buffer", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Buffer;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Buffer", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.Buffer = value;

			}
		}

		/// <summary>
		/// Gets the LUT associated with the display plane.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(53)]
		public virtual Matrox.ActiveMIL.LUT LUT
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("LUT", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.LUT;
			}
		}

		/// <summary>
		/// Sets/gets the image component attached to the display.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(63)]
		public virtual object Image
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Image;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Image", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.Image = value;

			}
		}

		/// <summary>
		/// Gets the overlay image attached to the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(64)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.IImage OverlayImage
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayImage", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayImage;
			}
		}

		/// <summary>
		/// Gets the image being directly displayed.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(65)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.IImage DirectImage
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("DirectImage", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.DirectImage;
			}
		}

		/// <summary>
		/// Sets/gets whether the LUT associated with the display plane is enabled.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(66)]
		public virtual Boolean LUTEnabled
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("LUTEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.LUTEnabled;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("LUTEnabled", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.LUTEnabled = value;

			}
		}

		/// <summary>
		/// Sets/gets the view mode of the display.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(68)]
		public virtual Matrox.ActiveMIL.DispViewModeConstants ViewMode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ViewMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ViewMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ViewMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ViewMode = value;

			}
		}

		/// <summary>
		/// Sets/gets the bit shift applied to the source in the current view mode.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(69)]
		[Browsable(false)]
		public virtual int ViewBitShift
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ViewBitShift", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ViewBitShift;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ViewBitShift", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ViewBitShift = value;

			}
		}

		/// <summary>
		/// Sets/gets the script text.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(70)]
		[Browsable(false)]
		public virtual string ScriptText
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ScriptText;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScriptText", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ScriptText = value;

			}
		}

		/// <summary>
		/// Gets the script object.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(71)]
		public virtual object Script
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Script", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.Script;
			}
		}

		/// <summary>
		/// Gets the window handle of the control used as the visual display.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Bindable(true)]
		[DispId(-515)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.hWnd;
			}
		}

		/// <summary>
		/// Returns/sets the background color used to display an object.
		/// </summary>
		[Bindable(true)]
		[DispId(-501)]
		[ComAliasName("System.UInt32")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(true)]
		public override System.Drawing.Color BackColor 
		{ 
			get 
			{
				// The getter falls back to the AxHost value both while the control is not attached
				// and while PropsValid() is false. So reading BackColor never throws, unlike the
				// other properties.
				if (ocx != null && AxHostSupport.PropsValid(PropsValid))
				{
					return ColorTranslator.FromOle((int)ocx.BackColor);
				}
				else
				{
					return base.BackColor;
				}
			}

			set 
			{
				// The base value is stored first, so the color is kept even when the control is
				// not yet created. This setter does nothing to push that stored value to the
				// control once it is attached.
				base.BackColor = value;
				// The setter skips the control silently when it is absent, instead of throwing
				// InvalidActiveXStateException as the other setters do.
				if (ocx != null)
				{
					// The control takes an OLE color. The conversion maps the .NET Color to that
					// form and back in the getter.
					ocx.BackColor = (uint)ColorTranslator.ToOle(value);
				}
			}
		}

		/// <summary>
		/// Sets/gets the name of the system controlling the display buffer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(73)]
		public virtual string OwnerSystemName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OwnerSystemName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OwnerSystemName", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OwnerSystemName = value;

			}
		}

		/// <summary>
		/// Sets/gets the name of the image component.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(74)]
		public virtual string ImageName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.ImageName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ImageName", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.ImageName = value;

			}
		}

		/// <summary>
		/// Sets/gets the synchronization type of display operations.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(77)]
		public virtual Matrox.ActiveMIL.DispSyncType SyncType
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SyncType", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SyncType;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SyncType", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.SyncType = value;

			}
		}

		/// <summary>
		/// Sets/gets whether writing when displaying is tearing proof
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(78)]
		public virtual Boolean NoTearing
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("NoTearing", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.NoTearing;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("NoTearing", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.NoTearing = value;

			}
		}

		/// <summary>
		/// Sets/gets the overlay keying mode.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(80)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.DispOverlayKeyModeConstants OverlayKeyMode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.OverlayKeyMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("OverlayKeyMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.OverlayKeyMode = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the display buffer is kept expanded to fill all display client area.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(81)]
		[Browsable(false)]
		public virtual Boolean FillDisplay
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FillDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.FillDisplay;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FillDisplay", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.FillDisplay = value;

			}
		}

		/// <summary>
		/// Sets/gets the display buffer interpolation mode.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(82)]
		public virtual Matrox.ActiveMIL.DispInterpolationModeConstants InterpolationMode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("InterpolationMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.InterpolationMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("InterpolationMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.InterpolationMode = value;

			}
		}

		/// <summary>
		/// Sets/gets whether the display buffer remain centered on screen when it is scaled and panned.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(83)]
		[Browsable(false)]
		public virtual Boolean CenterDisplay
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("CenterDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.CenterDisplay;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("CenterDisplay", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.CenterDisplay = value;

			}
		}

		/// <summary>
		/// Sets/gets the active LUT which is applied to displayed images.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(84)]
		[Browsable(false)]
		public virtual Matrox.ActiveMIL.DispSelectedLUTConstants SelectedLUT
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SelectedLUT", AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return ocx.SelectedLUT;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SelectedLUT", AxHost.ActiveXInvokeKind.PropertySet);
				}
							
				
				ocx.SelectedLUT = value;

			}
		}

		/// <summary>
		/// This event is triggered when a key is released.
		/// </summary>
		public event IDisplayEvents_KeyUpEventHandler KeyUpEvent;

		/// <summary>
		/// This event is triggered when a key is pressed and released.
		/// </summary>
		public event IDisplayEvents_KeyPressEventHandler KeyPressEvent;

		/// <summary>
		/// This event is triggered when a key is pressed.
		/// </summary>
		public event IDisplayEvents_KeyDownEventHandler KeyDownEvent;

		/// <summary>
		/// This event is triggered when a mouse button is released.
		/// </summary>
		public event IDisplayEvents_MouseUpEventHandler MouseUpEvent;

		/// <summary>
		/// This event is triggered when a mouse button is depressed.
		/// </summary>
		public event IDisplayEvents_MouseDownEventHandler MouseDownEvent;

		/// <summary>
		/// Occurs when a control is double-clicked
		/// </summary>
		public event System.EventHandler DblClick;

		/// <summary>
		/// Occurs when a user clicks a control
		/// </summary>
		public event System.EventHandler ClickEvent;

		/// <summary>
		/// This event is triggered when a mouse is moved.
		/// </summary>
		public event IDisplayEvents_MouseMoveEventHandler MouseMoveEvent;

		/// <summary>
		/// This event is triggered when the display is painted.
		/// </summary>
		public event IDisplayEvents_PaintEventHandler PaintEvent;

		/// <summary>
		/// This event is triggered when a zoom factor is changed.
		/// </summary>
		public event IDisplayEvents_ZoomEventHandler ZoomEvent;

		/// <summary>
		/// Event triggered upon a vertical scroll.
		/// </summary>
		public event IDisplayEvents_ScrollVerticalEventHandler ScrollVertical;

		/// <summary>
		/// Event triggered upon an horizontal scroll.
		/// </summary>
		public event IDisplayEvents_ScrollHorizontalEventHandler ScrollHorizontal;

		/// <summary>
		/// Event triggered at the start of a frame.
		/// </summary>
		public event System.EventHandler FrameStart;




		/// <summary>
		/// This method provides an About dialog box that can be displayed by clients of the control.
		/// </summary>
		public virtual void AboutBox()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.AboutBox();

		}

		/// <summary>
		/// Clears to transparency.
		/// </summary>
		public virtual void ClearOverlay()
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ClearOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			// With no argument, the overlay is cleared with DispClearOverlayConstants.M_DEFAULT.
			// Callers who need a different clear value use the overload that takes one.
			ocx.ClearOverlay(Matrox.ActiveMIL.DispClearOverlayConstants.M_DEFAULT);


		}

		/// <summary>
		/// Clears to a specific color.
		/// </summary>
		/// <remarks>
		/// <paramref name="color"/>: Index or RGB value of color in palette.
		/// </remarks>
		public virtual void ClearOverlay(Matrox.ActiveMIL.DispClearOverlayConstants color)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ClearOverlay", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.ClearOverlay(color);


		}

		/// <summary>
		/// Checks if the specified property can be changed right now.
		/// </summary>
		/// <remarks>
		/// <paramref name="propertyName"/>: Name of property to check.
		/// </remarks>
		public virtual bool CanChangePropertyNow(string propertyName)
		{
			
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CanChangePropertyNow", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.CanChangePropertyNow(propertyName)
				;
		}

		/// <summary>
		/// Gets all the possible values of the specified property.
		/// </summary>
		/// <remarks>
		/// <paramref name="propertyName"/>: Name of property to enumerate.
		/// <paramref name="valueNames"/>: [out,retval](passed by reference).
		/// <paramref name="values"/>: [out,retval](passed by reference).
		/// </remarks>
		public virtual int EnumeratePropertyValues(string propertyName, ref object valueNames, ref object values)
		{
			
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("EnumeratePropertyValues", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.EnumeratePropertyValues(propertyName, ref valueNames, ref values)
				;
		}

		/// <summary>
		/// Displays the full display property page dialog box.
		/// </summary>
		public virtual void CtlShowPropertyPages()
		{ 
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Builds the argument list by hand so the overload with no arguments can fill in every
			// parameter of ShowPropertyPages. The order must match that method's parameter list:
			// pages, caption, parent window handle, reserved. Adding, removing or reordering an
			// entry makes the reflective call fail at run time rather than at compile time.
			object[] paramArray = new object[4];
			// The pages argument is all pages. The other overload lets callers choose the pages
			// themselves.
			paramArray[0] = Matrox.ActiveMIL.DispPropertyPagesConstants.dispAllPropertyPages;
			// Missing.Value stands in for the optional caption, so the control receives "not
			// supplied" rather than a null or empty string.
			paramArray[1] = System.Reflection.Missing.Value;
			// A parent window handle of zero is passed, so the dialog gets no owner window from
			// this wrapper.
			paramArray[2] = 0;
			// The reserved flag is set to true here. The other overload passes whatever the caller
			// gives.
			paramArray[3] = true;
			System.Type type = typeof(IDisplayControl);
			// The method is looked up by name on the interface type. If the interface has more
			// than one member called ShowPropertyPages, GetMethod throws an
			// AmbiguousMatchException. If it has none, it returns null and the next line throws.
			System.Reflection.MethodInfo methodInfo = type.GetMethod("ShowPropertyPages");
			// Any exception thrown by the control comes back wrapped in a
			// TargetInvocationException, unlike the direct call in the other overload.
			methodInfo.Invoke(ocx, paramArray);
		}

		/// <summary>
		/// Displays the selected display property page dialog box.
		/// </summary>
		/// <remarks>
		/// <paramref name="pages"/>: Bit-field value indicating which pages to display (can be a combination of display pages).
		/// <paramref name="caption"/>: [in,optional]Text to be used in the caption of the display pages dialog box.
		/// <paramref name="hWndParent"/>: [in]Handle of dialog box's parent window.
		/// <paramref name="reserved"/>: Reserved for future use.
		/// </remarks>
		public virtual void CtlShowPropertyPages(Matrox.ActiveMIL.DispPropertyPagesConstants pages, string caption, int hWndParent, bool reserved)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CtlShowPropertyPages", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.ShowPropertyPages(pages, caption, hWndParent, reserved);


		}

		/// <summary>
		/// Forwards the getter form of a property that the control exposes as a method pair. This
		/// overload takes no argument and returns the current value.
		/// </summary>
		public virtual bool OverlayLUTEnabled_Deprecated()
		{
			
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OverlayLUTEnabled_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.OverlayLUTEnabled_Deprecated()
				;
		}

		/// <summary>
		/// The setter counterpart of the method above. The parameter carries the value to store,
		/// despite its name.
		/// </summary>
		public virtual void OverlayLUTEnabled_Deprecated(bool retval)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OverlayLUTEnabled_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.OverlayLUTEnabled_Deprecated(retval);


		}

		/// <summary>
		/// Zooms the display.
		/// </summary>
		/// <remarks>
		/// <paramref name="xFactor"/>: Horizontal zoom factor.
		/// <paramref name="yFactor"/>: Vertical zoom factor.
		/// </remarks>
		public virtual void Zoom(double xFactor, double yFactor)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			// The two-argument Zoom always passes false for incremental, so the factors are
			// absolute. For example, Zoom(2, 2) twice leaves the factors at 2, not 4.
			ocx.Zoom(xFactor, yFactor, false);


		}

		/// <summary>
		/// Zooms the display, with the possibility of adding to the previous zoom factor.
		/// </summary>
		/// <remarks>
		/// <paramref name="xFactor"/>: Horizontal zoom factor.
		/// <paramref name="yFactor"/>: Vertical zoom factor.
		/// <paramref name="incremental"/>: Specifies if the factors are relative to the previous one.
		/// </remarks>
		public virtual void Zoom(double xFactor, double yFactor, bool incremental)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			// When incremental is true, the factors are applied relative to the previous zoom
			// rather than replacing it.
			ocx.Zoom(xFactor, yFactor, incremental);


		}

		/// <summary>
		/// Marks the displayed image modified.
		/// </summary>
		public virtual void Modified()
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			// With no argument, a single fixed modification type is passed. Callers who need to
			// mark only one kind of change use the overload that takes one.
			ocx.Modified(268435456);


		}

		/// <summary>
		/// Marks a specific element of the displayed image modified.
		/// </summary>
		/// <remarks>
		/// <paramref name="modificationType"/>: Type of changes.
		/// </remarks>
		public virtual void Modified(int modificationType)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Modified", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Modified(modificationType);


		}

		/// <summary>
		/// Inquires the value of the specified parameter.
		/// </summary>
		/// <remarks>
		/// <paramref name="paramToInquire"/>: Parameter to Inquire.
		/// </remarks>
		public virtual object Inquire(Matrox.ActiveMIL.DispInquireAndControlConstants paramToInquire)
		{	
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Inquire", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.Inquire(paramToInquire);
		}

		/// <summary>
		/// Changes the value of the specified parameter.
		/// </summary>
		/// <remarks>
		/// <paramref name="controlType"/>: Parameter to set.
		/// <paramref name="controlValue"/>: New parameter value.
		/// </remarks>
		public virtual void Control(Matrox.ActiveMIL.DispInquireAndControlConstants controlType, object controlValue)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Control", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Control(controlType, controlValue);


		}

		/// <summary>
		/// Pans the display.
		/// </summary>
		/// <remarks>
		/// <paramref name="xOffset"/>: X pan offset.
		/// <paramref name="yOffset"/>: Y pan offset.
		/// </remarks>
		public virtual void Pan(double xOffset, double yOffset)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Pan", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Pan(xOffset, yOffset);


		}

		/// <summary>
		/// Updates the display.
		/// </summary>
		public virtual void CtlUpdate()
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CtlUpdate", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Update();


		}

		/// <summary>
		/// Frees the display's resources.
		/// </summary>
		public virtual void Free()
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Free", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Free();


		}

		/// <summary>
		/// Allocates the display.
		/// </summary>
		public virtual void Allocate()
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Allocate", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Allocate();


		}

		public virtual Matrox.ActiveMIL.LUT OverlayLUT_Deprecated()
		{
			
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OverlayLUT_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.OverlayLUT_Deprecated()
				;
		}

		/// <summary>
		/// The getter form of the Name_Deprecated pair. The setter overload takes the new value as
		/// its argument.
		/// </summary>
		public virtual string Name_Deprecated()
		{
			
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			return ocx.Name_Deprecated()
				;
		}

		public virtual void Name_Deprecated(string retval)
		{
	
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Name_Deprecated", AxHost.ActiveXInvokeKind.MethodInvoke);
			}

			 
			ocx.Name_Deprecated(retval);


		}

		// Create an event multicaster and a connection point.
		protected override void CreateSink()
		{
			// Any failure is swallowed. If either step fails, events from the control are simply
			// never relayed, and no error is reported.
			try 
			{
				// Create an instance of the event multicaster object.
				eventMulticaster = new AxMDisplayEventMulticaster(this);

				// Create a connection point to the IDisplayEvents interface.
				cookie = new AxHost.ConnectionPointCookie(this.ocx, 
					eventMulticaster, typeof(Matrox.ActiveMIL.IDisplayEvents));
			} 
			catch (Exception )
			{
				// Catch the "OCX not available" exception and ignore.
			}
		}  

		// Disconnect the connection point and release the object.
		protected override void DetachSink() 
		{
			// The try block means that if the cookie was never created, or the control is already
			// gone, detaching still completes without an error.
			try 
			{
				cookie.Disconnect();
			} 
			catch (Exception )
			{
				// Catch the "OCX not available" exception and ignore.
			}
		}

		protected override void WndProc(ref Message m) { AxHostSupport.WndProc(this, ref m, base.WndProc); }

		public override bool PreProcessMessage(ref Message msg) { return AxHostSupport.PreProcessMessage(this, ref msg, base.PreProcessMessage); }

		protected override bool IsInputChar(char charCode) { return AxHostSupport.IsInputChar(this, charCode, base.IsInputChar); }

		protected override bool ProcessMnemonic(char charCode) { return AxHostSupport.ProcessMnemonic(this, charCode, base.ProcessMnemonic); }

		protected override void SetVisibleCore(bool value) { AxHostSupport.SetVisibleCore(this, value, base.SetVisibleCore); }

		// Create the embedded control interfaces.
		protected override void AttachInterfaces()
		{
			// If the cast or GetOcx fails, the exception is swallowed and the field stays null.
			// After that, every member throws InvalidActiveXStateException instead.
			try 
			{
				ocx = (Matrox.ActiveMIL.IDisplayControl) GetOcx();
			} 
			catch (Exception )
			{
				// Catch the "OCX not available" exception and ignore.
			}
		}

		/// <summary>
		/// Each Raise method is called by the event multicaster. It does nothing when no handler is
		/// attached, and passes the sender and arguments through unchanged.
		/// </summary>
		internal void RaiseOnKeyUpEvent(object sender, IDisplayEvents_KeyUpEvent e)
		{
			if (KeyUpEvent != null) {KeyUpEvent(sender, e);}
		}

		internal void RaiseOnKeyPressEvent(object sender, IDisplayEvents_KeyPressEvent e)
		{
			if (KeyPressEvent != null) {KeyPressEvent(sender, e);}
		}

		internal void RaiseOnKeyDownEvent(object sender, IDisplayEvents_KeyDownEvent e)
		{
			if (KeyDownEvent != null) {KeyDownEvent(sender, e);}
		}

		internal void RaiseOnMouseUpEvent(object sender, IDisplayEvents_MouseUpEvent e)
		{
			if (MouseUpEvent != null) {MouseUpEvent(sender, e);}
		}

		internal void RaiseOnMouseDownEvent(object sender, IDisplayEvents_MouseDownEvent e)
		{
			if (MouseDownEvent != null) {MouseDownEvent(sender, e);}
		}

		internal void RaiseOnDblClick(object sender, System.EventArgs e)
		{
			if (DblClick != null) {DblClick(sender, e);}
		}

		internal void RaiseOnClickEvent(object sender, System.EventArgs e)
		{
			if (ClickEvent != null) {ClickEvent(sender, e);}
		}

		internal void RaiseOnMouseMoveEvent(object sender, IDisplayEvents_MouseMoveEvent e)
		{
			if (MouseMoveEvent != null) {MouseMoveEvent(sender, e);}
		}

		internal void RaiseOnPaintEvent(object sender, IDisplayEvents_PaintEvent e)
		{
			if (PaintEvent != null) {PaintEvent(sender, e);}
		}

		internal void RaiseOnZoomEvent(object sender, IDisplayEvents_ZoomEvent e)
		{
			if (ZoomEvent != null) {ZoomEvent(sender, e);}
		}

		internal void RaiseOnScrollVertical(object sender, IDisplayEvents_ScrollVerticalEvent e)
		{
			if (ScrollVertical != null) {ScrollVertical(sender, e);}
		}

		internal void RaiseOnScrollHorizontal(object sender, IDisplayEvents_ScrollHorizontalEvent e)
		{
			if (ScrollHorizontal != null) {ScrollHorizontal(sender, e);}
		}

		internal void RaiseOnFrameStart(object sender, System.EventArgs e)
		{
			// FrameStart is the designer's default event. Handlers are invoked on whichever thread
			// the control raises the event on.
			if (FrameStart != null) {FrameStart(sender, e);}
		}


	}
}
