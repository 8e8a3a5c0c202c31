/*
 * Declares the image-processing control used for deinterlacing. Source and destination images are
 * set as IDispatch properties, and settings sit on DeinterlaceParameters and its MotionDetection
 * child. Deinterlace runs the operation. Both sub-objects come from get-only properties, so
 * callers change their settings in place on the returned objects.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.ImageProcessing
{
	// Image processing control.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("D9D69209-E92E-4D58-91F1-9F480206CD52")]
	public interface IImageProcessingControl
	{
		[DispId(1)]
		object Source1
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

		[DispId(2)]
		object Destination
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		[DispId(3)]
		DeinterlaceParameters DeinterlaceParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// SourceImages is an optional VARIANT. When a C# caller omits it, the compiler passes
		/// Type.Missing, which reaches the control as a not-supplied parameter. A managed array
		/// passed instead arrives as a SAFEARRAY.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Deinterlace([Optional][In][MarshalAs(UnmanagedType.Struct)] object SourceImages);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("1191E580-CC7D-4B27-9976-124B5698157A")]
	public interface DeinterlaceParameters
	{
		[DispId(1)]
		ImpDeinterlaceTypeConstants DeinterlaceType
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
		MotionDetection MotionDetection
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("98CE116F-B09E-4560-9431-C33C441BC12E")]
	public interface MotionDetection
	{
		[DispId(1)]
		int NumberOfFrames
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
		int Threshold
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
		ImpMotionDetectionOutputConstants Output
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(3)]
			[param: In]
			set;
		}
	}

	/// <summary>
	/// Values start at 1, so the default value 0 matches no named member. The same holds for the
	/// motion-detection output enum below.
	/// </summary>
	public enum ImpDeinterlaceTypeConstants
	{
		impDeinterlaceAverage = 1,
		impDeinterlaceDiscard = 2,
		impDeinterlaceMotionDetect = 3
	}

	public enum ImpMotionDetectionOutputConstants
	{
		impMotionDetectionOutputBinary = 1,
		impMotionDetectionOutputImage = 2
	}
}
