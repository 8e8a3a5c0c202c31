/*
 * Declares the COM surface of the registration control: the dual IRegistrationControl with its
 * settings and operations, the results and mosaic-parameter sub-objects it hands out, a
 * dispatch-only event interface, and the enums these members use. Calls on the dual interfaces
 * bind through the vtable in declaration order, while events arrive through IDispatch by DispId.
 * Sub-objects come from get-only properties and are read in place. Arrays and byte streams travel
 * as VARIANTs, and ref VARIANT or ref double parameters carry values the control writes back to
 * the caller's variables.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.Registration
{
	/// <summary>Registration constants.</summary>
	public enum RegAccuracyConstants
	{
		/// <summary>
		/// Every enum here starts at 1 except RegRegistrationStatusConstants, so in the others the
		/// default value 0 is not a named member.
		/// </summary>
		M_LOW = 1,
		M_MEDIUM = 2,
		M_HIGH = 3
	}

	public enum RegRegistrationTypeConstants
	{
		M_CORRELATION = 1,
		M_PHASE_CORRELATION = 2
	}

	public enum RegTransformationTypeConstants
	{
		M_TRANSLATION = 1,
		M_TRANSLATION_ROTATION = 2,
		M_PERSPECTIVE = 3
	}

	public enum RegStreamTypeConstants
	{
		M_MEMORY = 1,
		M_FILE = 2
	}

	/// <summary>
	/// regAllPropertyPages is 16777215, the low 24 bits all set, so it contains the bits of both
	/// regGeneralPage (1) and regElementsPage (2).
	/// </summary>
	public enum RegPropertyPagesConstants
	{
		regGeneralPage = 1,
		regElementsPage = 2,
		regAllPropertyPages = 16777215
	}

	public enum RegInquireAndControlConstants
	{
		M_NUMBER_OF_ELEMENTS = 1,
		M_MOSAIC_OFFSET_X = 2,
		M_MOSAIC_OFFSET_Y = 3
	}

	/// <summary>
	/// M_OK is 0 and every other status is nonzero, so any nonzero value means something other than
	/// M_OK.
	/// </summary>
	public enum RegRegistrationStatusConstants
	{
		M_OK = 0,
		M_NOT_ENOUGH_OVERLAP = 1,
		M_NOT_INITIALIZED = 2,
		M_FAILURE = 3
	}

	/// <summary>
	/// Each value is its own bit, so M_DRAW_INDEX | M_DRAW_BOX yields 3 and overlaps no other
	/// member.
	/// </summary>
	public enum RegDrawResultsOperationConstants
	{
		M_DRAW_INDEX = 1,
		M_DRAW_BOX = 2,
		M_DRAW_POSITION = 4
	}

	/// <summary>Per-image settings of a registration; callers use no member of it.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("F46AAAC7-1381-4048-8C77-54CD7A241B23")]
	public interface RegistrationElements
	{
	}

	/// <summary>Size of the mosaic that ComposeMosaic fills.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("183492BB-6839-4041-91DD-89CB68679E72")]
	public interface RegistrationMosaicParameters
	{
		[DispId(1)]
		int SizeX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			get;
		}

		[DispId(2)]
		int SizeY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
		}
	}

	/// <summary>Results of the last Calculate.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("45A3576D-7484-442C-BAA0-55178F0885DD")]
	public interface RegistrationResults
	{
		[DispId(1)]
		RegRegistrationStatusConstants RegistrationStatus
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			get;
		}

		[DispId(2)]
		int Count
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
		}

		/// <summary>
		/// TypeLibFunc 1024 marks the member nonbrowsable, which keeps it out of property browsers
		/// but not out of code.
		/// </summary>
		[DispId(3)]
		RegistrationMosaicParameters MosaicParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(3)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Draw([In][MarshalAs(UnmanagedType.IDispatch)] object GraphicContext, [In]RegDrawResultsOperationConstants Operation);
	}

	/// <summary>Dual interface of the registration control (AxMRegistration's ocx).</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("1EB83F4A-F51A-4FB9-B3F5-CCB41956E759")]
	public interface IRegistrationControl
	{
		[DispId(1)]
		int MilID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(1)]
			get;
		}

		/// <summary>
		/// The two Name_Deprecated overloads share DispId 2 as a property put (string in) and a
		/// property get (string out), with the put declared first. TypeLibFunc 64 hides both.
		/// Keeping their order keeps every later vtable slot in place.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(2)]
		void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();

		[DispId(3)]
		bool AutomaticAllocation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(3)]
			[param: In]
			set;
		}

		[DispId(4)]
		bool PropertyValidation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(4)]
			[param: In]
			set;
		}

		[DispId(5)]
		bool IsAllocated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(5)]
			get;
		}

		[DispId(6)]
		object OwnerSystem
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(6)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(6)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		[DispId(7)]
		string OwnerSystemName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(8)]
		RegistrationResults Results
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(8)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		void Allocate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void Free();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In]RegInquireAndControlConstants ParamToInquire);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void Control([In]RegInquireAndControlConstants ControlType, [In][MarshalAs(UnmanagedType.Struct)] object ControlValue);

		/// <summary>
		/// ModificationType defaults to 268435456. The default is compiled into callers that omit
		/// the argument, so editing it here reaches only rebuilt callers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		void Modified([In]int ModificationType = 268435456);

		/// <summary>
		/// TypeLibFunc 1092 is nonbrowsable (1024), hidden (64) and bindable (4). ScriptText and
		/// Script therefore stay callable from code but are kept out of lists that honor these
		/// flags.
		/// </summary>
		[DispId(14)]
		string ScriptText
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(14)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(14)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(15)]
		object Script
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(15)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}

		/// <summary>
		/// Every parameter is optional, so ShowPropertyPages() alone sends regAllPropertyPages, a
		/// zero window handle and Reserved true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		void ShowPropertyPages(
			[In]RegPropertyPagesConstants Pages = RegPropertyPagesConstants.regAllPropertyPages,
			[In][MarshalAs(UnmanagedType.BStr)] string Caption = "",
			[In]int hWndParent = 0,
			[In]bool Reserved = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(17)]
		bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		[DispId(18)]
		RegAccuracyConstants Accuracy
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(18)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(18)]
			[param: In]
			set;
		}

		[DispId(19)]
		double LocationDelta
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(19)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(19)]
			[param: In]
			set;
		}

		[DispId(20)]
		double MinimumOverlap
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(20)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(20)]
			[param: In]
			set;
		}

		[DispId(21)]
		RegistrationElements RegistrationElements
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(21)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(22)]
		RegRegistrationTypeConstants RegistrationType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(22)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(22)]
			[param: In]
			set;
		}

		/// <summary>
		/// SourceObjectsArray is a VARIANT, so a managed object[] of images becomes a SAFEARRAY of
		/// VARIANTs. Calculate returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(23)]
		void Calculate([In][MarshalAs(UnmanagedType.Struct)] object SourceObjectsArray);

		[DispId(24)]
		RegTransformationTypeConstants TransformationType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(24)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(24)]
			[param: In]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void ComposeMosaic([In][MarshalAs(UnmanagedType.Struct)] object SourceImagesArray, [In][MarshalAs(UnmanagedType.IDispatch)] object DestinationImage);

		/// <summary>
		/// X and Y go in by value, while ResultX and ResultY are in/out. After ConvertCoordinate(a,
		/// b, 10.0, 20.0, ref rx, ref ry), rx and ry hold the converted point.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(26)]
		void ConvertCoordinate(
			[In]int SourceCoordinateSystem,
			[In]int DestinationCoordinateSystem,
			[In]double X,
			[In]double Y,
			[In][Out] ref double ResultX,
			[In][Out] ref double ResultY);

		/// <summary>
		/// Whole arrays go in as VARIANTs. ResultArrayX and ResultArrayY are ref VARIANTs, so a
		/// SAFEARRAY the control stores there comes back as a managed array in the same variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		void ConvertCoordinateList(
			[In]int SourceCoordinateSystem,
			[In]int DestinationCoordinateSystem,
			[In][MarshalAs(UnmanagedType.Struct)] object SourceArrayX,
			[In][MarshalAs(UnmanagedType.Struct)] object SourceArrayY,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object ResultArrayX,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object ResultArrayY);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(28)]
		void Load([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(29)]
		void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// One ref VARIANT carries either a byte array or a file name, chosen by StreamType
		/// (M_MEMORY or M_FILE). Because it is in/out, the control may replace the caller's value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		void LoadStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In]RegStreamTypeConstants StreamType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		void SaveStream([In][Out][MarshalAs(UnmanagedType.Struct)] ref object ArrayOfBytesOrFileName, [In]RegStreamTypeConstants StreamType, [In]double Version);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		int StreamSize([In]double Version);

		/// <summary>
		/// DispId -552 is the standard about-box DispId that containers invoke to show the
		/// control's about dialog.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}

	/// <summary>Event source interface of the registration control.</summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[Guid("B6CCA9F4-2CE5-4532-892A-DA8DF437E074")]
	public interface IRegistrationEvents
	{
		/// <summary>
		/// This interface is IDispatch-only (TypeLibType 4096 and InterfaceIsIDispatch), so
		/// ResultsModified arrives through Invoke with DispId 1. Here the DispId matters, not the
		/// member order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void ResultsModified();
	}
}
