/*
 * Declares the core COM interfaces and the enums they use: image buffers with their JPEG
 * sub-objects, an application control that creates objects and hands out a timer, and system,
 * graphic-context, threading and AVI file-handler controls. Every interface is dual (TypeLibType
 * 4160), and every member is InternalCall, so the runtime forwards each call through the vtable in
 * declaration order. CreateObject returns plain IDispatch objects that callers cast to these
 * interfaces. Images then go back in as IDispatch arguments, for example the graphic context's
 * Image or the AVI handler's Write.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL
{
	// Image control and the object CreateObject("MIL.Image") returns.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("EA6FC609-E507-4366-BDC4-01045B1D7D84")]
	public interface IImage
	{
		/// <summary>
		/// Each property's getter and setter share the property's DispId, as a COM property get and
		/// put pair. SizeX, SizeY, NumberOfBands and DataDepth are plain ints with no managed range
		/// check.
		/// </summary>
		[DispId(1)]
		int SizeX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			set;
		}

		[DispId(2)]
		int SizeY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[param: In]
			set;
		}

		[DispId(3)]
		int NumberOfBands
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[param: In]
			set;
		}

		[DispId(4)]
		int DataDepth
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(4)]
			[param: In]
			set;
		}

		/// <summary>
		/// imUnsigned is 0, so an unassigned variable of this enum sends imUnsigned.
		/// </summary>
		[DispId(5)]
		ImDataTypeConstants DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(5)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(5)]
			[param: In]
			set;
		}

		[DispId(6)]
		string Format
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(6)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(6)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(7)]
		bool CanGrab
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(7)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(7)]
			[param: In]
			set;
		}

		[DispId(8)]
		bool CanDisplay
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(8)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(8)]
			[param: In]
			set;
		}

		[DispId(9)]
		bool CanProcess
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(9)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(9)]
			[param: In]
			set;
		}

		/// <summary>
		/// M_DEFAULT is 0, so default(ImLocationConstants) passes M_DEFAULT.
		/// </summary>
		[DispId(10)]
		ImLocationConstants Location
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(10)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(10)]
			[param: In]
			set;
		}

		[DispId(11)]
		ImCompressionTypeConstants CompressionType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(11)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(11)]
			[param: In]
			set;
		}

		[DispId(12)]
		bool IsAllocated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(12)]
			get;
		}

		/// <summary>
		/// This getter returns a child interface pointer. Callers change compression settings on
		/// the returned object, as in img.JPEGAlgorithm.QFactor = 80, rather than replacing the
		/// object.
		/// </summary>
		[DispId(13)]
		JPEGAlgorithm JPEGAlgorithm
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(13)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(14)]
		JPEG2000Algorithm JPEG2000Algorithm
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(14)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(15)]
		string CalibrationName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(15)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(15)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		void Allocate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		void Free();

		/// <summary>
		/// Allocate here is a bool parameter that crosses as VARIANT_BOOL. It only shares its name
		/// with the Allocate method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName, [In] bool Allocate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		void Clear();

		/// <summary>
		/// Band defaults to M_ALL_BANDS (-1). The default is compiled into each calling site, so
		/// changing it here reaches callers only when they are rebuilt.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		void Copy([In][MarshalAs(UnmanagedType.IDispatch)] object Source, [In] ImBandConstants Band = ImBandConstants.M_ALL_BANDS);

		/// <summary>
		/// Returns a VARIANT as object. The boxed type comes from the native side, so callers cast
		/// or use Convert.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object FileInquire([In][MarshalAs(UnmanagedType.BStr)] string FileName, [In] ImParameterConstants Parameter);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("A0556495-8574-4846-98EF-C145A6380D9C")]
	public interface JPEGAlgorithm
	{
		[DispId(1)]
		int QFactor
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			set;
		}
	}

	// Indexer named QFactor, so VB writes QFactor(band).
	[ComImport]
	[TypeLibType(4160)]
	[Guid("E3B30559-D4D7-4B2E-9AFA-A38947A9D69B")]
	public interface JPEG2000Algorithm
	{
		/// <summary>
		/// C# reads a band with jp2[ImBandConstants.M_RED]. IndexerName only renames the accessors,
		/// and the band crosses as its integer, so M_ALL_BANDS arrives as -1.
		/// </summary>
		[DispId(1)]
		[IndexerName("QFactor")]
		int this[[In] ImBandConstants Band]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			set;
		}
	}

	// Application control.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("5E96CE3F-7FBC-4DD1-BFCC-58BC1762F7D5")]
	public interface IApplicationControl
	{
		[DispId(1)]
		string ActiveMILImagesPath
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Timer is get-only, so SynchronizationMode, Reset, Read and Wait act on the object the
		/// control hands out.
		/// </summary>
		[DispId(2)]
		IApplicationTimer Timer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Returns IDispatch as object, which callers cast to the interface they expect, such as
		/// IImage. A wrong cast fails only at that point, with an InvalidCastException.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object CreateObject([In][MarshalAs(UnmanagedType.BStr)] string ObjectName, [In] bool AutomaticAllocation);

		/// <summary>
		/// The VARIANT result is boxed as object, and the caller converts it to the type that fits
		/// the parameter asked.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In] AppInquireAndControlConstants Parameter);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("8A1ABCEF-9430-4D35-8968-E5B32951DDA3")]
	public interface IApplicationTimer
	{
		[DispId(1)]
		AppTimerSynchronizationModeConstants SynchronizationMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Reset();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		double Read();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Wait([In] double Seconds);
	}

	// System control.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("BD92F12C-EFBE-4F18-8A18-F881B9C61545")]
	public interface ISystemControl
	{
		[DispId(1)]
		SystemTypeConstants SystemType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
		}

		[DispId(2)]
		SystemBoardTypeConstants BoardType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			get;
		}
	}

	// Graphic context control; ForegroundColor is an OLE color.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("7A74A58E-EC2C-47A4-945E-49FAFFFC0F54")]
	public interface IGraphicContextControl
	{
		[DispId(1)]
		object Image
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// OLE_COLOR packs red in the low byte, then green, then blue (0x00BBGGRR). Pure red is
		/// therefore 0x000000FF (255) and pure blue is 0x00FF0000. ColorTranslator.ToOle gives this
		/// form from a Color.
		/// </summary>
		[DispId(2)]
		[ComAliasName("stdole.OLE_COLOR")]
		uint ForegroundColor
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[param: In]
			set;
		}

		[DispId(3)]
		RegionOfInterest DrawingRegion
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Cross();

		/// <summary>
		/// Value travels as a VARIANT, so a string or number is boxed into the matching VARIANT
		/// type before Text sees it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void Text([In][MarshalAs(UnmanagedType.Struct)] object Value);
	}

	// Threading control.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("2D4EDA24-66AF-481D-A17F-77CB3F4E7E0C")]
	public interface IThreadingControl
	{
		/// <summary>
		/// Threads is a method that takes an index, not an indexer, so C# writes Threads(i) and
		/// gets an IThread back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IThread Threads([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Wait([In] ThrWaitOptionConstants Option, [In] ThrWaitMaskBufferConstants Mask, [In] int Reserved);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("99B669F8-57F8-455E-9720-43DA7D0C2EA9")]
	public interface IThread
	{
		[DispId(1)]
		ThrBusMasterCopyModeConstants BusMasterCopyMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			set;
		}
	}

	// Object made by CreateObject("MIL.AVIFIleHandler"); Read takes an image or a control name.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("72F8825F-8A6C-4F55-B3F2-30DFEBFB1857")]
	public interface IAVIFileHandler
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void Open([In][MarshalAs(UnmanagedType.BStr)] string FileName, [In] AVIFileFormatConstants Format, [In] AVIOpenOperationConstants Operation);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Write([In][MarshalAs(UnmanagedType.IDispatch)] object Image, [In] double FrameRate);

		/// <summary>
		/// Unlike Write's parameter, Image here is a VARIANT rather than IDispatch. Frame and
		/// NumberOfFrames are plain ints with no managed range check.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Read([In][MarshalAs(UnmanagedType.Struct)] object Image, [In] int Frame, [In] int NumberOfFrames);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Close();
	}

	public enum ImDataTypeConstants
	{
		imUnsigned = 0,
		imSigned = 1,
		imFloat = 2
	}

	public enum ImLocationConstants
	{
		M_DEFAULT = 0,
		M_HOST = 1,
		M_ON_BOARD = 2
	}

	public enum ImCompressionTypeConstants
	{
		M_UNCOMPRESSED = 0,
		M_JPEG_LOSSY = 1,
		M_JPEG_LOSSLESS = 2,
		M_JPEG2000_LOSSY = 3,
		M_JPEG2000_LOSSLESS = 4
	}

	public enum ImBandConstants
	{
		/// <summary>
		/// M_ALL_BANDS is -1 and lies outside the single bands 0 to 2, so it can never be mistaken
		/// for one band.
		/// </summary>
		M_ALL_BANDS = -1,
		M_RED = 0,
		M_GREEN = 1,
		M_BLUE = 2
	}

	/// <summary>
	/// imSizeX (1) and M_SIZE_X (1536) are different values, not aliases, so the two sets reach
	/// FileInquire as different parameters.
	/// </summary>
	public enum ImParameterConstants
	{
		imSizeX = 1,
		imSizeY = 2,
		M_SIZE_X = 1536,
		M_SIZE_Y = 1537,
		M_NUMBER_OF_FRAMES = 1538,
		M_FRAME_RATE = 1539
	}

	public enum AppInquireAndControlConstants
	{
		M_VERSION = 1,
		M_LICENSE_OPTIONS = 2
	}

	/// <summary>
	/// The options are separate bits, so a value holding both is 768 (256 | 512), and each option
	/// is tested with &amp; or HasFlag. M_LICENSE_NONE is 0.
	/// </summary>
	[Flags]
	public enum AppLicenseOptionsConstants
	{
		M_LICENSE_NONE = 0,
		M_PRO_JPEG_OBJECTS = 256,
		M_PRO_JPEG2000_OBJECTS = 512
	}

	public enum AppTimerSynchronizationModeConstants
	{
		M_NO_CALLBACK = 0,
		M_CALLBACK = 1
	}

	public enum SystemTypeConstants
	{
		M_SYSTEM_HOST = 1,
		M_SYSTEM_FRAME_GRABBER = 2
	}

	public enum SystemBoardTypeConstants
	{
		M_BOARD_DEFAULT = 0,
		M_1394_DMA = 1,
		M_1394_OHCI = 2
	}

	public enum ThrBusMasterCopyModeConstants
	{
		M_COPY_NORMAL = 0,
		M_COPY_HIGH_PRIORITY = 1
	}

	public enum ThrWaitOptionConstants
	{
		M_WAIT_DEFAULT = 0,
		M_WAIT_MASK_BUFFER_ALL_NO_CYCLING = 1
	}

	public enum ThrWaitMaskBufferConstants
	{
		M_BUFFER_ALL = -1
	}

	public enum AVIFileFormatConstants
	{
		M_AVI_UNCOMPRESSED = 1,
		M_AVI_MJPEG = 2
	}

	public enum AVIOpenOperationConstants
	{
		M_CREATE = 1,
		M_OPEN = 2
	}
}
