/*
 * Declares the managed view of two native COM controls, a digitizer and a display, so that .NET
 * code can drive them through runtime callable wrappers. IDigitizerControl and IDisplayControl are
 * dual interfaces: early-bound calls pick a vtable slot by declaration order, and late-bound calls
 * pick a member by its DispId. The enums give types to the integer arguments and results. The
 * member-less interfaces give types to sub-objects that the getters hand out. IDigitizerEvents and
 * IDisplayEvents are dispatch-only, so each event reaches a sink as an IDispatch::Invoke call
 * carrying a DispId. No managed state is kept, so every call goes straight to the native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL
{
	/// <summary>
	/// The runtime casts a COM object to this interface by asking it for the IID in Guid, so a
	/// different Guid makes that cast throw InvalidCastException. With no InterfaceType attribute
	/// the interface counts as dual. Early-bound calls go through vtable slots in declaration
	/// order, starting after the three IUnknown and four IDispatch slots. DispId is used only by
	/// late-bound IDispatch callers. Never reorder, insert or remove a member, and keep each get
	/// ahead of its set, or every later call reaches the wrong native function. TypeLibType 4160 is
	/// FDispatchable (4096) plus FDual (64), and it is metadata only.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("B9475B91-8F25-11D0-914B-00A024D24992")]
	public interface IDigitizerControl
	{
		/// <summary>
		/// First declared member, so its get takes vtable slot 7 and its set slot 8. Each later
		/// accessor follows in declaration order.
		/// </summary>
		[DispId(1)]
		int DeviceNumber
		{
			// TypeLibFunc values are TypeLibFuncFlags sums: 4 is FBindable, 64 is FHidden, 68 is
			// 64 + 4, 1024 is FNonBrowsable, 1028 is 1024 + 4, 1088 is 1024 + 64 and 1092 is 1024
			// + 64 + 4. They only describe the member to browsers and binders and do not change
			// how a call is marshaled.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(1)]
			get;
			// [In] means the value is only sent to the native side. Nothing is copied back after
			// the call.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(1)]
			[param: In]
			set;
		}

		/// <summary>
		/// InitializationFlag crosses as the enum's underlying 32-bit int. The marshaler does no
		/// range check, so (DigInitializationFlagConstants)7 reaches the native setter unchanged
		/// even though no member has that value.
		/// </summary>
		[DispId(2)]
		DigInitializationFlagConstants InitializationFlag
		{
			// DeviceNumber took slots 7 and 8, so this get is slot 9 and the set below is slot 10.
			// While every earlier member is a get/set pair, which holds through DispId 55, DispId
			// n lands on slots 2n + 5 and 2n + 6. For example, DispId 18 gives slots 41 and 42.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(2)]
			get;
			// The interface does not use PreserveSig, so a failing HRESULT from the native put
			// becomes a managed exception mapped from that code rather than a return value. For
			// example, E_INVALIDARG maps to ArgumentException, and an unmapped code becomes
			// COMException.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(2)]
			[param: In]
			set;
		}

		/// <summary>
		/// In a COM interface a bool marshals by default as VARIANT_BOOL, so true crosses as -1 and
		/// false as 0. Any nonzero value a native getter returns reads back as true.
		/// </summary>
		[DispId(3)]
		bool GrabFrameStartEvent
		{
			// GrabFrameStartEvent takes slots 11 and 12. IDigitizerEvents declares a
			// GrabFrameStart callback at DispId 3. The flag and the callback share a name stem but
			// not a DispId, because the two interfaces number their members independently.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabEndEvent is DispId 4 here, while the GrabEnd callback in IDigitizerEvents is DispId
		/// 2. Relate flags to callbacks by name, never by number.
		/// </summary>
		[DispId(4)]
		bool GrabEndEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabStartEvent is declared after GrabEndEvent, so it takes slots 15 and 16. Regrouping
		/// these flags by name or by meaning would move their slots and break early-bound calls.
		/// </summary>
		[DispId(5)]
		bool GrabStartEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(5)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(5)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabFrameEndEvent takes slots 17 and 18. Its name-matched callback, GrabFrameEnd, is
		/// DispId 5 in IDigitizerEvents.
		/// </summary>
		[DispId(6)]
		bool GrabFrameEndEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(6)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(6)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabFieldEndEvent and its Odd and Even variants fill slots 19 through 24 as three
		/// consecutive pairs. Their name-matched callbacks are GrabFieldEnd, GrabFieldEndOdd and
		/// GrabFieldEndEven, at DispIds 4, 6 and 7.
		/// </summary>
		[DispId(7)]
		bool GrabFieldEndEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			[param: In]
			set;
		}

		/// <summary>
		/// Slots 21 and 22. The Odd flag and the Even flag below are separate booleans, and nothing
		/// in this declaration keeps them in step with GrabFieldEndEvent.
		/// </summary>
		[DispId(8)]
		bool GrabFieldEndOddEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(8)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(8)]
			[param: In]
			set;
		}

		/// <summary>
		/// Slots 23 and 24 close the grab-field group. FrameStartEvent continues at 25.
		/// </summary>
		[DispId(9)]
		bool GrabFieldEndEvenEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(9)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(9)]
			[param: In]
			set;
		}

		/// <summary>
		/// This FrameStartEvent (DispId 10, slots 25 and 26) and IDisplayControl.FrameStartEvent
		/// (DispId 32) are separate members of separate interfaces. Nothing declared here links a
		/// flag on one control to the other.
		/// </summary>
		[DispId(10)]
		bool FrameStartEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(10)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(10)]
			[param: In]
			set;
		}

		/// <summary>
		/// FieldStartEvent through FieldStartEvenEvent fill slots 27 to 32. Their name-matched
		/// callbacks are FieldStart, FieldStartOdd and FieldStartEven, at DispIds 9 to 11.
		/// </summary>
		[DispId(11)]
		bool FieldStartEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(11)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(11)]
			[param: In]
			set;
		}

		[DispId(12)]
		bool FieldStartOddEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(12)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(12)]
			[param: In]
			set;
		}

		[DispId(13)]
		bool FieldStartEvenEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(13)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(13)]
			[param: In]
			set;
		}

		/// <summary>
		/// ScaleX is a double that crosses as an 8-byte IEEE value, VT_R8 when late bound. No range
		/// is enforced here, so zero, negative values or NaN pass straight to the native setter.
		/// Any rejection comes back as a failing HRESULT and therefore as an exception.
		/// </summary>
		[DispId(14)]
		double ScaleX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(14)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(14)]
			[param: In]
			set;
		}

		/// <summary>
		/// ScaleY takes slots 35 and 36. It is declared apart from ScaleX, so setting one does not
		/// set the other from the managed side.
		/// </summary>
		[DispId(15)]
		double ScaleY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(15)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(15)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabFieldNumber is a plain int at slots 37 and 38. Its range is not constrained by this
		/// declaration.
		/// </summary>
		[DispId(16)]
		int GrabFieldNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(16)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(16)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabHaltOnNextField is hidden from browsers but still owns real vtable slots, 39 and 40.
		/// Removing it because it looks hidden would shift every later member by two.
		/// </summary>
		[DispId(17)]
		bool GrabHaltOnNextField
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(17)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(17)]
			[param: In]
			set;
		}

		/// <summary>
		/// TriggerSource uses DigSignalSourceConstants, whose named values jump from 2 to 16. A
		/// cast value from 3 to 15 has no name but still crosses as a plain integer. Slots 41 and
		/// 42.
		/// </summary>
		[DispId(18)]
		DigSignalSourceConstants TriggerSource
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

		/// <summary>
		/// UserBit0 through UserBit10 are not in name order. UserBit1 sits at DispId 27 between
		/// GrabMode and TriggerMode, and UserBit6 onward come much later. Slot order follows the
		/// declarations, not the names.
		/// </summary>
		[DispId(19)]
		bool UserBit0
		{
			// UserBit0 get is slot 43 and its set is slot 44. UserBit2 follows at 45 and 46,
			// because UserBit1 is declared later.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(19)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(19)]
			[param: In]
			set;
		}

		/// <summary>
		/// UserBit2 through UserBit5 take slots 45 to 52 in pairs. Each bit is its own property, so
		/// changing several bits costs one COM call per bit.
		/// </summary>
		[DispId(20)]
		bool UserBit2
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(20)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(20)]
			[param: In]
			set;
		}

		[DispId(21)]
		bool UserBit3
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(21)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(21)]
			[param: In]
			set;
		}

		[DispId(22)]
		bool UserBit4
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(22)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(22)]
			[param: In]
			set;
		}

		[DispId(23)]
		bool UserBit5
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(23)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(23)]
			[param: In]
			set;
		}

		/// <summary>
		/// TriggerEnabled takes slots 53 and 54 and is separate from TriggerSource and TriggerMode.
		/// Each of the three is written by its own call.
		/// </summary>
		[DispId(24)]
		bool TriggerEnabled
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

		/// <summary>
		/// DigGrabStartModeConstants has a zero member, digStartOnAnyField. A default-initialized
		/// variable of that type therefore names a real member.
		/// </summary>
		[DispId(25)]
		DigGrabStartModeConstants GrabStartMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(25)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(25)]
			[param: In]
			set;
		}

		/// <summary>
		/// DigGrabModeConstants has no member with value 0. default(DigGrabModeConstants) is 0,
		/// prints as "0", and crosses unchanged if it is passed without being assigned.
		/// </summary>
		[DispId(26)]
		DigGrabModeConstants GrabMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(26)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(26)]
			[param: In]
			set;
		}

		/// <summary>
		/// UserBit1 belongs in this slot, after GrabMode. Moving it beside UserBit0 would shift
		/// every member declared between them by two slots.
		/// </summary>
		[DispId(27)]
		bool UserBit1
		{
			// The UserBit1 get is slot 59 and its set is slot 60. TriggerMode resumes the DispId
			// sequence at slots 61 and 62.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(27)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(27)]
			[param: In]
			set;
		}

		/// <summary>
		/// TriggerMode, Exposure1Mode and Exposure2Mode share DigSignalModeConstants, which has no
		/// zero member. Uninitialized values of that type cross as 0.
		/// </summary>
		[DispId(28)]
		DigSignalModeConstants TriggerMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(28)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(28)]
			[param: In]
			set;
		}

		/// <summary>
		/// InputGain takes slots 63 and 64. AutomaticInputGain is a separate bool at DispId 104, so
		/// nothing declared here makes one override the other.
		/// </summary>
		[DispId(29)]
		DigInputGainConstants InputGain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(29)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(29)]
			[param: In]
			set;
		}

		/// <summary>
		/// The Exposure1 properties are spread over DispIds 30, 31, 38, 52, 55, 124, 135 and 153,
		/// so their accessors are not adjacent in the vtable. Each must stay where it is declared.
		/// </summary>
		[DispId(30)]
		bool Exposure1Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(30)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(30)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure1Source takes slots 67 and 68. It shares DigSignalSourceConstants with
		/// TriggerSource, so the same cast integer can be given to either.
		/// </summary>
		[DispId(31)]
		DigSignalSourceConstants Exposure1Source
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(31)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(31)]
			[param: In]
			set;
		}

		/// <summary>
		/// ExposureBypass is hidden (flag 68) but still occupies slots 69 and 70.
		/// </summary>
		[DispId(32)]
		bool ExposureBypass
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(32)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(32)]
			[param: In]
			set;
		}

		/// <summary>
		/// UserInFormat and UserOutFormat share DigUserFormatConstants with Exposure1Format,
		/// Exposure2Format and TriggerFormat. That enum has no zero member.
		/// </summary>
		[DispId(33)]
		DigUserFormatConstants UserInFormat
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(33)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(33)]
			[param: In]
			set;
		}

		[DispId(34)]
		DigUserFormatConstants UserOutFormat
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(34)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(34)]
			[param: In]
			set;
		}

		/// <summary>
		/// LUTPalette is hidden yet occupies slots 75 and 76. The LUT getter at DispId 84 returns a
		/// separate object, and nothing declared here links the two.
		/// </summary>
		[DispId(35)]
		DigLUTPaletteConstants LUTPalette
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(35)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(35)]
			[param: In]
			set;
		}

		/// <summary>
		/// InputTypeVCR is a VARIANT_BOOL property at slots 77 and 78.
		/// </summary>
		[DispId(36)]
		bool InputTypeVCR
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(36)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(36)]
			[param: In]
			set;
		}

		/// <summary>
		/// ExternalChrominance is hidden and takes slots 79 and 80.
		/// </summary>
		[DispId(37)]
		bool ExternalChrominance
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(37)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(37)]
			[param: In]
			set;
		}

		[DispId(38)]
		DigSignalModeConstants Exposure1Mode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(38)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(38)]
			[param: In]
			set;
		}

		/// <summary>
		/// BlackReference and WhiteReference are doubles at consecutive DispIds 39 and 40, slots 83
		/// to 86. No ordering between the two values is enforced on the managed side.
		/// </summary>
		[DispId(39)]
		double BlackReference
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(39)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(39)]
			[param: In]
			set;
		}

		[DispId(40)]
		double WhiteReference
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(40)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(40)]
			[param: In]
			set;
		}

		/// <summary>
		/// Brightness, Contrast, Hue and Saturation are ints at slots 87 to 94. Any range checking
		/// happens natively and shows up as an exception on failure.
		/// </summary>
		[DispId(41)]
		int Brightness
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(41)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(41)]
			[param: In]
			set;
		}

		[DispId(42)]
		int Contrast
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(42)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(42)]
			[param: In]
			set;
		}

		[DispId(43)]
		int Hue
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(43)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(43)]
			[param: In]
			set;
		}

		[DispId(44)]
		int Saturation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(44)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(44)]
			[param: In]
			set;
		}

		/// <summary>
		/// SoundVolume, SoundBass and SoundTreble are hidden ints at slots 95 to 100. They still
		/// count toward the slot positions of everything after them.
		/// </summary>
		[DispId(45)]
		int SoundVolume
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(45)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(45)]
			[param: In]
			set;
		}

		[DispId(46)]
		int SoundBass
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(46)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(46)]
			[param: In]
			set;
		}

		[DispId(47)]
		int SoundTreble
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(47)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(47)]
			[param: In]
			set;
		}

		/// <summary>
		/// SoundType takes slots 101 and 102, and its enum starts at 1. A zero value crosses
		/// unchanged.
		/// </summary>
		[DispId(48)]
		DigSoundTypeConstants SoundType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(48)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(48)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure2Enabled starts the Exposure2 group at slots 103 and 104. The matching Exposure1
		/// members sit far earlier, so the two groups do not mirror each other in slot layout.
		/// </summary>
		[DispId(49)]
		bool Exposure2Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(49)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(49)]
			[param: In]
			set;
		}

		[DispId(50)]
		DigSignalModeConstants Exposure2Mode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(50)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(50)]
			[param: In]
			set;
		}

		[DispId(51)]
		DigSignalSourceConstants Exposure2Source
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(51)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(51)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure1Time and Exposure2Time are doubles at slots 109 to 112. Their units are not
		/// stated by this declaration.
		/// </summary>
		[DispId(52)]
		double Exposure1Time
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(52)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(52)]
			[param: In]
			set;
		}

		[DispId(53)]
		double Exposure2Time
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(53)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(53)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure2TimeDelay comes before Exposure1TimeDelay in both DispId and slot order. Keep
		/// that order even though the names suggest the reverse.
		/// </summary>
		[DispId(54)]
		double Exposure2TimeDelay
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(54)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(54)]
			[param: In]
			set;
		}

		[DispId(55)]
		double Exposure1TimeDelay
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(55)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(55)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabInProgress through InputSignalPresent declare only a getter, so each takes a single
		/// slot. Adding a setter to any of them adds a slot and moves every later member.
		/// </summary>
		[DispId(56)]
		bool GrabInProgress
		{
			// The getter-only block runs from GrabInProgress at slot 117 to InputSignalPresent at
			// slot 127, one slot per DispId. For example, DispId 60 DataDepth is slot 121.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(56)]
			get;
		}

		[DispId(57)]
		int SizeX
		{
			// SizeX is read-only here. IDisplayControl has its own SizeX at DispId 16, and the two
			// are unrelated calls on different objects.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(57)]
			get;
		}

		[DispId(58)]
		int SizeY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(58)]
			get;
		}

		[DispId(59)]
		int NumberOfBands
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(59)]
			get;
		}

		/// <summary>
		/// DataDepth is a read-only int at slot 121. NumberOfBands, just above, is at slot 120.
		/// </summary>
		[DispId(60)]
		int DataDepth
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(60)]
			get;
		}

		/// <summary>
		/// DataType returns DigDataTypeConstants. The display control reports the same idea through
		/// the separate DispDataTypeConstants, and C# requires an explicit cast between them.
		/// </summary>
		[DispId(61)]
		DigDataTypeConstants DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(61)]
			get;
		}

		[DispId(62)]
		DigColorModeConstants ColorMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(62)]
			get;
		}

		[DispId(63)]
		DigScanModeConstants ScanMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(63)]
			get;
		}

		[DispId(64)]
		DigInputModeConstants InputMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(64)]
			get;
		}

		/// <summary>
		/// InputSignalSource is read-only and hidden, at slot 126. It shares
		/// DigSignalSourceConstants with the trigger and exposure sources.
		/// </summary>
		[DispId(65)]
		DigSignalSourceConstants InputSignalSource
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(65)]
			get;
		}

		[DispId(66)]
		bool InputSignalPresent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(66)]
			get;
		}

		/// <summary>
		/// SignalChannel is the first get/set pair after the read-only block, at slots 128 and 129.
		/// From DispId 67 to 74, DispId n maps to slots 2n - 6 and 2n - 5.
		/// </summary>
		[DispId(67)]
		DigChannelConstants SignalChannel
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(67)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(67)]
			[param: In]
			set;
		}

		/// <summary>
		/// SyncChannel takes slots 130 and 131. SignalChannel, SyncChannel, Channel and
		/// ReferenceChannel all use DigChannelConstants.
		/// </summary>
		[DispId(68)]
		DigChannelConstants SyncChannel
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(68)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(68)]
			[param: In]
			set;
		}

		/// <summary>
		/// TunerChannel and TunerBand are hidden ints at slots 132 to 135.
		/// </summary>
		[DispId(69)]
		int TunerChannel
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(69)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(69)]
			[param: In]
			set;
		}

		[DispId(70)]
		int TunerBand
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(70)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(70)]
			[param: In]
			set;
		}

		[DispId(71)]
		bool GrabReservedColors
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(71)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(71)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabTimeout is an int at slots 138 and 139. Its unit is not stated here.
		/// </summary>
		[DispId(72)]
		int GrabTimeout
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(72)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(72)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabFailCheck is hidden, at slots 140 and 141. Its enum has a named zero, so a default
		/// value means digGrabFailCheckDisabled.
		/// </summary>
		[DispId(73)]
		DigGrabFailCheckConstants GrabFailCheck
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(73)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(73)]
			[param: In]
			set;
		}

		[DispId(74)]
		int GrabFailRetryNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(74)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(74)]
			[param: In]
			set;
		}

		/// <summary>
		/// MilID is a read-only int at slot 144. Holding the number does not keep the control's
		/// wrapper or native object reachable.
		/// </summary>
		[DispId(75)]
		int MilID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(75)]
			get;
		}

		/// <summary>
		/// Channel takes slots 145 and 146 and returns the same enum type as SignalChannel and
		/// SyncChannel.
		/// </summary>
		[DispId(76)]
		DigChannelConstants Channel
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(76)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(76)]
			[param: In]
			set;
		}

		/// <summary>
		/// AutomaticAllocation takes slots 147 and 148. Allocate, Free and IsAllocated are separate
		/// members at slots 172, 173 and 165.
		/// </summary>
		[DispId(77)]
		bool AutomaticAllocation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(77)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(77)]
			[param: In]
			set;
		}

		/// <summary>
		/// PropertyValidation takes slots 149 and 150. CanChangePropertyNow, at DispId 126, is a
		/// separate query.
		/// </summary>
		[DispId(78)]
		bool PropertyValidation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(78)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(78)]
			[param: In]
			set;
		}

		/// <summary>
		/// The string crosses as a BSTR in both directions. The marshaler allocates and frees the
		/// native copy, and a null string goes across as a null BSTR.
		/// </summary>
		[DispId(79)]
		string Format
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(79)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(79)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// DispId 80 is a property written as two methods with the same name. This first one is the
		/// put, and its parameter retval carries the new value despite its name. The get follows in
		/// the next slot. Swapping the two declarations would make each call reach the other native
		/// accessor.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(80)]
		void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		/// <summary>
		/// Getter half of DispId 80, which must stay directly after the put above.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[DispId(80)]
		string Name_Deprecated();

		/// <summary>
		/// ReferenceChannel takes slots 155 and 156, directly after the Name_Deprecated put and get
		/// at 153 and 154.
		/// </summary>
		[DispId(81)]
		DigChannelConstants ReferenceChannel
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(81)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(81)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabFrameNumber is hidden (flag 64) and takes slots 157 and 158. GrabFieldNumber is
		/// unrelated and sits at 37 and 38.
		/// </summary>
		[DispId(82)]
		int GrabFrameNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(64)]
			[DispId(82)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(64)]
			[DispId(82)]
			[param: In]
			set;
		}

		/// <summary>
		/// OwnerSystem crosses as a raw IDispatch pointer, so anything assigned must support
		/// IDispatch. A null reference goes across as a null pointer. Image, Calibration,
		/// SynchronizeOnGrabStart and SynchronizeOnGrabEnd follow the same rule.
		/// </summary>
		[DispId(83)]
		object OwnerSystem
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(83)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(83)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// Interface-typed getters such as LUT, InputRegion, FocusParameters, SerialPort,
		/// MultipleBuffering, Bayer and UserBits return runtime callable wrappers. The native
		/// reference is released only when the wrapper is finalized or passed to
		/// Marshal.ReleaseComObject.
		/// </summary>
		[DispId(84)]
		LUT LUT
		{
			// The LUT getter carries no TypeLibFunc attribute, unlike its neighbours. That
			// attribute is metadata only, so the call through slot 161 is unaffected.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(84)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Buffer crosses as a VARIANT whose type comes from the runtime type of the assigned
		/// object. An int becomes VT_I4, a double VT_R8, a string VT_BSTR and null VT_EMPTY, so the
		/// same number boxed as int or as double arrives differently.
		/// </summary>
		[DispId(85)]
		object Buffer
		{
			// The Buffer getter returns a VARIANT unpacked into a boxed value or wrapper, so test
			// its runtime type before casting. Slots 162 and 163.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(64)]
			[DispId(85)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(64)]
			[DispId(85)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// InputRegion returns a RegionOfInterest wrapper from slot 164. Each coordinate read or
		/// written through it is its own COM call.
		/// </summary>
		[DispId(86)]
		RegionOfInterest InputRegion
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(86)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// IsAllocated is a read-only VARIANT_BOOL at slot 165, separate from AutomaticAllocation.
		/// </summary>
		[DispId(87)]
		bool IsAllocated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(87)]
			get;
		}

		/// <summary>
		/// Value is marshaled as a VARIANT from its runtime type, so the managed type chosen for
		/// Value decides the variant type the native side sees for a given ControlType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(88)]
		void Control(
			[In]DigInquireAndControlConstants ControlType,
			[In][MarshalAs(UnmanagedType.Struct)] object Value);

		/// <summary>
		/// Grab is slot 167, the second of eight consecutive plain methods that run from Control at
		/// 166 to Free at 173. A failing HRESULT throws.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(89)]
		void Grab();

		/// <summary>
		/// GrabContinuous is slot 168. Halt (170) and GrabAbort (250) are separate calls, and their
		/// order relative to this one is not enforced here.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(90)]
		void GrabContinuous();

		/// <summary>
		/// GrabWait takes DigGrabWaitConstants, which has no zero member. Passing
		/// default(DigGrabWaitConstants) sends 0 to the native side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(91)]
		void GrabWait([In]DigGrabWaitConstants Flag);

		/// <summary>
		/// Halt is slot 170 and takes no argument, unlike MultipleBuffering.Halt, which takes a
		/// Wait flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(92)]
		void Halt();

		/// <summary>
		/// The result arrives as a VARIANT unpacked into a boxed managed value, for example VT_I4
		/// to int, VT_R8 to double, VT_BSTR to string and VT_EMPTY to null. Check its type before
		/// casting.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(93)]
		object Inquire([In]DigInquireAndControlConstants ParamToInquire);

		/// <summary>
		/// Allocate is slot 172 and Free is slot 173. IsAllocated at slot 165 reports the result
		/// through a separate getter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(94)]
		void Allocate();

		/// <summary>
		/// After Free, the native object still exists: only the managed wrapper's lifetime releases
		/// the COM reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(95)]
		void Free();

		/// <summary>
		/// The optional value 268435456 is stored as metadata and copied by the C# compiler into
		/// each call site. Changing it here affects only callers recompiled against this
		/// declaration, and late-bound callers never see it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(96)]
		void Modified([In]int ModificationType = 268435456);

		/// <summary>
		/// The default digGrabTrigger is copied into each compiled call site, so callers built
		/// earlier keep the old default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(97)]
		void SendTrigger([In]DigSoftwareTriggerTypeConstants SoftwareTriggerType = DigSoftwareTriggerTypeConstants.digGrabTrigger);

		/// <summary>
		/// Image takes slots 176 and 177. ImageName at DispId 118 is a separate BSTR property, and
		/// nothing declared here keeps the two in step.
		/// </summary>
		[DispId(98)]
		object Image
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(98)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(98)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// FocusParameters returns a member-less interface from slot 178, so its contents are
		/// reached only through late binding.
		/// </summary>
		[DispId(99)]
		FocusParameters FocusParameters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(99)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The four defaults are call-site constants, so a call with no arguments passes
		/// digSmartScan, true, true, true. Changing them affects only recompiled callers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(100)]
		int Focus(
			[In]DigFocusModeConstants ProcessingMode = DigFocusModeConstants.digSmartScan,
			[In]bool AutoGrab = true,
			[In]bool Subsample = true,
			[In]bool Filter = true);

		/// <summary>
		/// GrabDirectionX and GrabDirectionY take slots 180 to 183. Their enum has no zero, so an
		/// unassigned value crosses as 0.
		/// </summary>
		[DispId(101)]
		DigGrabDirectionConstants GrabDirectionX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(101)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(101)]
			[param: In]
			set;
		}

		[DispId(102)]
		DigGrabDirectionConstants GrabDirectionY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(102)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(102)]
			[param: In]
			set;
		}

		/// <summary>
		/// LUTEnabled takes slots 184 and 185 and is independent of the LUT getter at slot 161.
		/// </summary>
		[DispId(103)]
		bool LUTEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(103)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(103)]
			[param: In]
			set;
		}

		/// <summary>
		/// AutomaticInputGain takes slots 186 and 187.
		/// </summary>
		[DispId(104)]
		bool AutomaticInputGain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(104)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(104)]
			[param: In]
			set;
		}

		/// <summary>
		/// SerialPort returns a member-less interface from slot 188.
		/// </summary>
		[DispId(105)]
		SerialPort SerialPort
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(105)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// SerialPortDataEvent takes slots 189 and 190. Its name-matched callback is
		/// SerialPortData, DispId 13 in IDigitizerEvents.
		/// </summary>
		[DispId(106)]
		bool SerialPortDataEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(106)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(106)]
			[param: In]
			set;
		}

		/// <summary>
		/// UserBit6 to UserBit8 resume the user bits at DispIds 107 to 109, slots 191 to 196.
		/// UserBit9 and UserBit10 come later, at 121 and 122.
		/// </summary>
		[DispId(107)]
		bool UserBit6
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(107)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(107)]
			[param: In]
			set;
		}

		[DispId(108)]
		bool UserBit7
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(108)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(108)]
			[param: In]
			set;
		}

		[DispId(109)]
		bool UserBit8
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(109)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(109)]
			[param: In]
			set;
		}

		/// <summary>
		/// Calibration takes slots 197 and 198. CalibrationName at DispId 119 is a separate string,
		/// set by its own call.
		/// </summary>
		[DispId(110)]
		object Calibration
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(110)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(110)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// ScriptText is a hidden BSTR property at slots 199 and 200.
		/// </summary>
		[DispId(111)]
		string ScriptText
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(111)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(111)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// Script returns an IDispatch wrapper from slot 201, so its members are reached only by
		/// late binding.
		/// </summary>
		[DispId(112)]
		object Script
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(112)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}

		/// <summary>
		/// All four defaults are copied into the caller at compile time. hWndParent is a 32-bit int
		/// in this declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(113)]
		void ShowPropertyPages(
			[In]DigPropertyPagesConstants Pages = DigPropertyPagesConstants.digAllPropertyPages,
			[In][MarshalAs(UnmanagedType.BStr)] string Caption = "",
			[In]int hWndParent = 0,
			[In]bool Reserved = true);

		/// <summary>
		/// GrabFieldStartEvent and its Odd and Even variants are hidden pairs at slots 203 to 208.
		/// </summary>
		[DispId(114)]
		bool GrabFieldStartEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(114)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(114)]
			[param: In]
			set;
		}

		[DispId(115)]
		bool GrabFieldStartOddEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(115)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(115)]
			[param: In]
			set;
		}

		[DispId(116)]
		bool GrabFieldStartEvenEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(116)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(116)]
			[param: In]
			set;
		}

		/// <summary>
		/// OwnerSystemName takes slots 209 and 210. It crosses as a BSTR, while OwnerSystem at
		/// DispId 83 crosses as IDispatch.
		/// </summary>
		[DispId(117)]
		string OwnerSystemName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(117)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(117)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(118)]
		string ImageName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(118)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(118)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(119)]
		string CalibrationName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(119)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(119)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// ValueNames and Values are passed as VARIANTs by reference in both directions. The callee
		/// may replace either one, so read both variables after the call instead of keeping
		/// references taken before it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(120)]
		int EnumeratePropertyValues(
			[In][MarshalAs(UnmanagedType.BStr)] string PropertyName,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object ValueNames,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object Values);

		/// <summary>
		/// UserBit9 takes slots 216 and 217, and UserBit10 takes 218 and 219.
		/// </summary>
		[DispId(121)]
		bool UserBit9
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(121)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(121)]
			[param: In]
			set;
		}

		[DispId(122)]
		bool UserBit10
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(122)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1088)]
			[DispId(122)]
			[param: In]
			set;
		}

		/// <summary>
		/// ScaleQuality has a named zero, digScaleQualityDefault, so a default value maps to a
		/// member. Slots 220 and 221.
		/// </summary>
		[DispId(123)]
		DigScaleQualityConstants ScaleQuality
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(123)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(123)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure1ClockSource and Exposure2ClockSource take slots 222 to 225. Both use
		/// DigExposureClockSourceConstants, whose zero is named.
		/// </summary>
		[DispId(124)]
		DigExposureClockSourceConstants Exposure1ClockSource
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(124)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(124)]
			[param: In]
			set;
		}

		[DispId(125)]
		DigExposureClockSourceConstants Exposure2ClockSource
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(125)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(125)]
			[param: In]
			set;
		}

		/// <summary>
		/// CanChangePropertyNow is slot 226. The property name crosses as a BSTR, and the answer
		/// comes back as a VARIANT_BOOL converted to bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(126)]
		bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		/// <summary>
		/// CameraLockEnabled and CameraColorLockEnabled take slots 227 to 230.
		/// </summary>
		[DispId(127)]
		bool CameraLockEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(127)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(127)]
			[param: In]
			set;
		}

		[DispId(128)]
		bool CameraColorLockEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(128)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(128)]
			[param: In]
			set;
		}

		/// <summary>
		/// CameraLockSensitivity and CameraUnlockSensitivity are independent ints at slots 231 to
		/// 234. No relation between them is enforced here.
		/// </summary>
		[DispId(129)]
		int CameraLockSensitivity
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(129)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(129)]
			[param: In]
			set;
		}

		[DispId(130)]
		int CameraUnlockSensitivity
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(130)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(130)]
			[param: In]
			set;
		}

		/// <summary>
		/// IsCameraLocked and IsCameraPresent are single getter slots, 235 and 236. They sit among
		/// get/set pairs, so they break the two-slots-per-DispId pattern.
		/// </summary>
		[DispId(131)]
		bool IsCameraLocked
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(131)]
			get;
		}

		[DispId(132)]
		bool IsCameraPresent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(132)]
			get;
		}

		/// <summary>
		/// CameraLockEvent and CameraPresentEvent take slots 237 to 240. Their name-matched
		/// callbacks are CameraLock and CameraPresent, DispIds 14 and 15.
		/// </summary>
		[DispId(133)]
		bool CameraLockEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(133)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(133)]
			[param: In]
			set;
		}

		[DispId(134)]
		bool CameraPresentEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(134)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(134)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure1ClockFrequency and Exposure2ClockFrequency are read-only doubles at slots 241
		/// and 242.
		/// </summary>
		[DispId(135)]
		double Exposure1ClockFrequency
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(135)]
			get;
		}

		[DispId(136)]
		double Exposure2ClockFrequency
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(136)]
			get;
		}

		/// <summary>
		/// DigInterpolationModeConstants has the same numbers as DispInterpolationModeConstants but
		/// is a distinct type. Moving a value between the digitizer and display properties needs an
		/// explicit cast.
		/// </summary>
		[DispId(137)]
		DigInterpolationModeConstants InterpolationMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(137)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(137)]
			[param: In]
			set;
		}

		/// <summary>
		/// LastGrabInTrueImage takes slots 245 and 246.
		/// </summary>
		[DispId(138)]
		bool LastGrabInTrueImage
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(138)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(138)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabContinuousEndTrigger takes slots 247 and 248.
		/// </summary>
		[DispId(139)]
		bool GrabContinuousEndTrigger
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(139)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(139)]
			[param: In]
			set;
		}

		/// <summary>
		/// MultipleBuffering is read-only at slot 249. The wrapper it returns exposes the Process,
		/// Halt and counter members declared further down.
		/// </summary>
		[DispId(140)]
		MultipleBuffering MultipleBuffering
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(140)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// GrabAbort holds DispId 141 and its own slot here, apart from Halt. Grouping the two
		/// together would shift the members between them.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(141)]
		void GrabAbort();

		/// <summary>
		/// Assigned objects cross as IDispatch pointers, so they must support IDispatch. The getter
		/// returns a wrapper over whatever the native side holds.
		/// </summary>
		[DispId(142)]
		object SynchronizeOnGrabStart
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(142)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(142)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// SynchronizeOnGrabEnd takes slots 253 and 254, right after SynchronizeOnGrabStart.
		/// </summary>
		[DispId(143)]
		object SynchronizeOnGrabEnd
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(143)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(143)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// InputFilter takes slots 255 and 256. Its enum names zero digFilterDisabled.
		/// </summary>
		[DispId(144)]
		DigInputFilterConstants InputFilter
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(144)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(144)]
			[param: In]
			set;
		}

		/// <summary>
		/// GrabPeriod is a read-only double at slot 257.
		/// </summary>
		[DispId(145)]
		double GrabPeriod
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(145)]
			get;
		}

		/// <summary>
		/// UseVoltageReference takes slots 258 and 259.
		/// </summary>
		[DispId(146)]
		bool UseVoltageReference
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(146)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(146)]
			[param: In]
			set;
		}

		/// <summary>
		/// Bayer and UserBits are single getter slots, 260 and 261.
		/// </summary>
		[DispId(147)]
		Bayer Bayer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(147)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// UserBits returns a member-less interface. It sits beside the individual UserBit0 to
		/// UserBit10 properties, and nothing declared here ties the two views together.
		/// </summary>
		[DispId(148)]
		DigitizerUserBits UserBits
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(148)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// UserBitChangedEvent takes slots 262 and 263. Its name-matched callback is
		/// UserBitChanged, DispId 17, which carries the bit index as an int.
		/// </summary>
		[DispId(149)]
		bool UserBitChangedEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(149)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(149)]
			[param: In]
			set;
		}

		/// <summary>
		/// DispId 150 is a property indexed by LineNumber, written as a method pair. This put takes
		/// the new value in retval, and the get follows in the next slot. Keep the pair together
		/// and in this order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(150)]
		void GrabLineEvent(
			[In]int LineNumber,
			[In]bool retval);

		/// <summary>
		/// Getter half of DispId 150. Overloading by parameter list lets both halves keep one name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(150)]
		bool GrabLineEvent([In]int LineNumber);

		/// <summary>
		/// DispId 151 uses the same put-then-get pair as DispId 150, with retval as the value being
		/// set for LineNumber.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(151)]
		void GrabLineEndEvent(
			[In]int LineNumber,
			[In]bool retval);

		/// <summary>
		/// This getter is slot 267, with the put at 266. Overload resolution picks by argument
		/// count: one argument reads the flag for LineNumber, and two write it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(151)]
		bool GrabLineEndEvent([In]int LineNumber);

		/// <summary>
		/// LiveGrab is hidden and takes slots 268 and 269.
		/// </summary>
		[DispId(152)]
		bool LiveGrab
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(152)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(152)]
			[param: In]
			set;
		}

		/// <summary>
		/// Exposure1Format and Exposure2Format take slots 270 to 273 and share
		/// DigUserFormatConstants with TriggerFormat.
		/// </summary>
		[DispId(153)]
		DigUserFormatConstants Exposure1Format
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(153)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(153)]
			[param: In]
			set;
		}

		[DispId(154)]
		DigUserFormatConstants Exposure2Format
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(154)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(154)]
			[param: In]
			set;
		}

		/// <summary>
		/// DispId 155 is a property indexed by HardwarePort, written as a put, with the new value
		/// in retval, followed by a get. Swapping the two changes which native accessor each
		/// overload reaches.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(155)]
		void TriggerFormat(
			[In]DigSignalSourceConstants HardwarePort,
			[In]DigUserFormatConstants retval);

		/// <summary>
		/// The TriggerFormat getter is slot 275. For example, TriggerFormat(digSourceHardwarePort0)
		/// reads the format for port value 16, while TriggerFormat(port, format) writes it through
		/// slot 274.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(4)]
		[DispId(155)]
		DigUserFormatConstants TriggerFormat([In]DigSignalSourceConstants HardwarePort);

		/// <summary>
		/// AutoExposure is a hidden int at slots 276 and 277, just before AboutBox at slot 278.
		/// </summary>
		[DispId(156)]
		int AutoExposure
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(156)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(68)]
			[DispId(156)]
			[param: In]
			set;
		}

		/// <summary>
		/// DispId -552 is the standard DISPID_ABOUTBOX, which containers look up by that id. As the
		/// last declared member it also holds the final vtable slot.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}

	/// <summary>Digitizer constants (values are invented for the stand-in; only names matter to callers).</summary>
	public enum DigInitializationFlagConstants
	{
		/// <summary>
		/// The zero member is named, so default(DigInitializationFlagConstants) is
		/// digDefaultInitialization.
		/// </summary>
		digDefaultInitialization = 0,
		digCompleteInitialization = 1,
		digPartialInitialization = 2
	}

	/// <summary>
	/// Shared by TriggerSource, Exposure1Source, Exposure2Source, InputSignalSource and the
	/// HardwarePort index of TriggerFormat.
	/// </summary>
	public enum DigSignalSourceConstants
	{
		digSourceDefault = 0,
		digSourceSoftware = 1,
		digSourceInternal = 2,
		/// <summary>
		/// The values jump from 2 to 16, so Enum.IsDefined is false for 3 through 15. Such values
		/// still cross to the native side if cast.
		/// </summary>
		digSourceHardwarePort0 = 16,
		digSourceHardwarePort1 = 17
	}

	public enum DigGrabStartModeConstants
	{
		digStartOnAnyField = 0,
		digStartOnOddField = 1,
		digStartOnEvenField = 2
	}

	/// <summary>
	/// These members use a different naming style from their neighbours, but the enum is still
	/// int-based. It crosses as a 32-bit integer like the others.
	/// </summary>
	public enum DigGrabModeConstants
	{
		M_SYNCHRONOUS = 1,
		M_ASYNCHRONOUS = 2,
		M_ASYNCHRONOUS_QUEUED = 3
	}

	/// <summary>
	/// There is no zero member. An uninitialized field of this type holds 0 and prints as "0".
	/// </summary>
	public enum DigSignalModeConstants
	{
		digEdgeRising = 1,
		digEdgeFalling = 2,
		digLevelHigh = 3,
		digLevelLow = 4
	}

	public enum DigInputGainConstants
	{
		digGain0 = 0,
		digGain1 = 1,
		digGain2 = 2,
		digGain3 = 3
	}

	/// <summary>
	/// Used by UserInFormat, UserOutFormat, Exposure1Format, Exposure2Format and TriggerFormat.
	/// </summary>
	public enum DigUserFormatConstants
	{
		digFormatTTL = 1,
		digFormatLVDS = 2,
		digFormatRS422 = 3,
		digFormatOpto = 4
	}

	public enum DigLUTPaletteConstants
	{
		digLUTIdentity = 0,
		digLUTInverse = 1,
		digLUTPseudoColor = 2
	}

	public enum DigSoundTypeConstants
	{
		digSoundMono = 1,
		digSoundStereo = 2
	}

	public enum DigDataTypeConstants
	{
		digUnsigned = 1,
		digSigned = 2
	}

	public enum DigColorModeConstants
	{
		digMonochrome = 1,
		digRGB = 2,
		digYUV = 3
	}

	public enum DigScanModeConstants
	{
		digInterlaced = 1,
		digProgressive = 2,
		digLineScan = 3
	}

	public enum DigInputModeConstants
	{
		digAnalog = 1,
		digDigital = 2
	}

	/// <summary>
	/// The non-default values are single bits. Because FlagsAttribute is absent, digChannel0 |
	/// digChannel2 equals 5 and ToString prints "5", not a list of names.
	/// </summary>
	public enum DigChannelConstants
	{
		digChannelDefault = 0,
		digChannel0 = 1,
		digChannel1 = 2,
		digChannel2 = 4,
		digChannel3 = 8
	}

	public enum DigGrabFailCheckConstants
	{
		digGrabFailCheckDisabled = 0,
		digGrabFailCheckEnabled = 1
	}

	/// <summary>
	/// Shared by Control and Inquire, so the same constant selects both the value to write and the
	/// value to read.
	/// </summary>
	public enum DigInquireAndControlConstants
	{
		digSourceSizeX = 1,
		digSourceSizeY = 2,
		digGrabScale = 3
	}

	/// <summary>
	/// Used only by GrabWait in this declaration.
	/// </summary>
	public enum DigGrabWaitConstants
	{
		digGrabEnd = 1,
		digGrabFrameEnd = 2,
		digGrabFieldEnd = 3
	}

	/// <summary>
	/// digGrabTrigger is the value SendTrigger's default copies into each call site. Member names
	/// are used exactly as declared, including DigTriggerLevel.
	/// </summary>
	public enum DigSoftwareTriggerTypeConstants
	{
		digGrabTrigger = 1,
		DigTriggerLevel = 2,
		digTimerTrigger = 3
	}

	/// <summary>
	/// digSmartScan is Focus's default. DigHighPassFilter is 4, a separate bit from 1 and 2.
	/// </summary>
	public enum DigFocusModeConstants
	{
		digSmartScan = 1,
		digScanAll = 2,
		DigHighPassFilter = 4
	}

	public enum DigGrabDirectionConstants
	{
		digForward = 1,
		digReverse = 2
	}

	/// <summary>
	/// digAllPropertyPages, 16777215, has the low 24 bits set, so it contains 1 | 2 | 4 | 8 = 15,
	/// the bits of every named page.
	/// </summary>
	public enum DigPropertyPagesConstants
	{
		digGeneralPage = 1,
		digGrabPage = 2,
		digTriggerPage = 4,
		digExposurePage = 8,
		digAllPropertyPages = 16777215
	}

	/// <summary>
	/// Zero is named digScaleQualityDefault, so an unassigned ScaleQuality value maps to a member.
	/// </summary>
	public enum DigScaleQualityConstants
	{
		digScaleQualityDefault = 0,
		digScaleQualityFast = 1,
		digScaleQualityHigh = 2
	}

	/// <summary>
	/// Used by Exposure1ClockSource and Exposure2ClockSource.
	/// </summary>
	public enum DigExposureClockSourceConstants
	{
		digClockDefault = 0,
		digClockInternal = 1,
		digClockExternal = 2
	}

	/// <summary>
	/// The numbers match DispInterpolationModeConstants, but C# treats the two as unrelated types.
	/// </summary>
	public enum DigInterpolationModeConstants
	{
		digNearestNeighbor = 1,
		digBilinear = 2
	}

	public enum DigInputFilterConstants
	{
		digFilterDisabled = 0,
		digFilterLowPass = 1,
		digFilterNotch = 2
	}

	/// <summary>
	/// Used only by MultipleBuffering.Process.
	/// </summary>
	public enum DigOperationConstants
	{
		M_GRAB = 1,
		M_GRAB_TO_AVI_FILE = 2
	}

	/// <summary>
	/// Used by MultipleBuffering.SynchronizationMode. Its zero member makes default values
	/// meaningful.
	/// </summary>
	public enum DigSynchronizationModeConstants
	{
		M_NO_CALLBACK = 0,
		M_CALLBACK = 1
	}

	/// <summary>Sub-object of the digitizer or display; callers use no member of it.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("7B83ED1A-AB8A-48A5-A955-B7F4DE2A54F1")]
	public interface LUT
	{
	}

	/// <summary>
	/// FocusParameters declares no members, so its vtable view holds only the seven IUnknown and
	/// IDispatch slots. A cast to it still requires the object to answer QueryInterface for this
	/// Guid.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("272E6EE2-7717-4FD7-9B28-FDFD8A31D517")]
	public interface FocusParameters
	{
	}

	/// <summary>
	/// SerialPort declares no members, so anything done with the object has to go through IDispatch
	/// late binding, for example C# dynamic, or through another interface.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("3B66A76A-FC00-4325-900C-E16FCC3FDEB6")]
	public interface SerialPort
	{
	}

	/// <summary>
	/// Bayer declares no members. The getter's wrapper must be used by late binding.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("DF763E81-EE7C-4D60-9697-99C67613C44F")]
	public interface Bayer
	{
	}

	/// <summary>
	/// DigitizerUserBits declares no members. The wrapper from IDigitizerControl.UserBits has to be
	/// driven by late binding.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("6F3CB777-E71B-4187-BE1E-80385DA791FC")]
	public interface DigitizerUserBits
	{
	}

	/// <summary>
	/// ExternalWindow declares no members. IDisplayControl.ExternalWindow returns it, and it is
	/// reached only by late binding.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("E8141139-251D-4A76-AC81-FDE02E1DF833")]
	public interface ExternalWindow
	{
	}

	/// <summary>Rectangle in pixels; Digitizer.InputRegion and GraphicContext.DrawingRegion.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("3125DE78-93E3-4A69-A168-48DFD0A8E4E4")]
	public interface RegionOfInterest
	{
		/// <summary>
		/// StartX takes slots 7 and 8, StartY 9 and 10, EndX 11 and 12, and EndY 13 and 14. Each
		/// coordinate is written by its own call, and nothing here checks StartX against EndX.
		/// </summary>
		[DispId(1)]
		int StartX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			get;
			// Setting the four corners one at a time passes through intermediate rectangles. The
			// native side sees each step as a separate put.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			[param: In]
			set;
		}

		/// <summary>
		/// StartY is paired with EndY below. As with X, no ordering between them is enforced on the
		/// managed side.
		/// </summary>
		[DispId(2)]
		int StartY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			[param: In]
			set;
		}

		/// <summary>
		/// EndX follows StartY in slot order, not StartX, so keep the declaration sequence StartX,
		/// StartY, EndX, EndY.
		/// </summary>
		[DispId(3)]
		int EndX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			[param: In]
			set;
		}

		/// <summary>
		/// EndY is the last member, at slots 13 and 14.
		/// </summary>
		[DispId(4)]
		int EndY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			[param: In]
			set;
		}
	}

	/// <summary>Grabs a sequence into an array of images (Digitizer.MultipleBuffering).</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("4E30FB8C-0E58-4A9B-BAA1-ED1D0F96E3F1")]
	public interface MultipleBuffering
	{
		/// <summary>
		/// Process is slot 7. Images crosses as a VARIANT built from its runtime type: an object[]
		/// becomes VT_ARRAY | VT_VARIANT, and a single COM wrapper becomes VT_DISPATCH or
		/// VT_UNKNOWN.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void Process([In]DigOperationConstants Operation, [In][MarshalAs(UnmanagedType.Struct)] object Images);

		/// <summary>
		/// SynchronizationMode takes slots 8 and 9, after Process. Its enum names zero
		/// M_NO_CALLBACK.
		/// </summary>
		[DispId(2)]
		DigSynchronizationModeConstants SynchronizationMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			[param: In]
			set;
		}

		/// <summary>
		/// SequenceCount is an int at slots 10 and 11, and its range is not constrained here.
		/// </summary>
		[DispId(3)]
		int SequenceCount
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			[param: In]
			set;
		}

		/// <summary>
		/// NumberOfFrameProcessed and NumberOfFrameMissed are read-only ints at slots 12 and 13.
		/// Each read is a separate call, so the two may be read at different moments.
		/// </summary>
		[DispId(4)]
		int NumberOfFrameProcessed
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			get;
		}

		[DispId(5)]
		int NumberOfFrameMissed
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(5)]
			get;
		}

		/// <summary>
		/// FrameRate is a read-only double at slot 14.
		/// </summary>
		[DispId(6)]
		double FrameRate
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(6)]
			get;
		}

		/// <summary>
		/// Halt is the last slot, 15. Wait crosses as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void Halt([In]bool Wait);
	}

	/// <summary>Event source interface of the digitizer control.</summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[Guid("4C8CB46B-464E-48BD-9C7E-E94CA4B12165")]
	public interface IDigitizerEvents
	{
		/// <summary>
		/// Events arrive through Invoke with a DispId, so declaration order has no effect on this
		/// dispatch-only interface. Changing a DispId stops that event from reaching the method
		/// declared here.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void GrabStart();

		/// <summary>
		/// GrabEnd is DispId 2. The property that shares its name stem, GrabEndEvent, is DispId 4
		/// on the control.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void GrabEnd();

		/// <summary>
		/// GrabFrameStart through FieldStartEven, DispIds 3 to 11, take no arguments. The handler
		/// learns only which event fired.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void GrabFrameStart();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void GrabFieldEnd();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void GrabFrameEnd();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void GrabFieldEndOdd();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void GrabFieldEndEven();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		void FrameStart();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		void FieldStart();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void FieldStartOdd();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		void FieldStartEven();

		/// <summary>
		/// MoveLens is the first event here that carries data: Position arrives as a 32-bit int,
		/// VT_I4.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		void MoveLens([In]int Position);

		/// <summary>
		/// SerialPortData takes no arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		void SerialPortData();

		/// <summary>
		/// CameraLock and CameraPresent carry no state, so a handler that needs it reads
		/// IsCameraLocked or IsCameraPresent from the control.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		void CameraLock();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		void CameraPresent();

		/// <summary>
		/// ProcessModifiedImage passes an int index. Its meaning depends on the native side and is
		/// not defined by this declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(16)]
		void ProcessModifiedImage([In]int ImageIndex);

		/// <summary>
		/// UserBitChanged passes the index of the changed bit as an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(17)]
		void UserBitChanged([In]int UserBitIndex);

		/// <summary>
		/// GrabLine and GrabLineEnd pass the same LineNumber that the GrabLineEvent and
		/// GrabLineEndEvent properties are indexed by.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		void GrabLine([In]int LineNumber);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		void GrabLineEnd([In]int LineNumber);
	}

	/// <summary>Display constants.</summary>
	public enum DispOverlayKeyConditionConstants
	{
		/// <summary>
		/// There is no zero member, so default(DispOverlayKeyConditionConstants) prints as "0".
		/// </summary>
		dispKeyEqual = 1,
		dispKeyNotEqual = 2,
		dispKeyAlways = 3,
		dispKeyNever = 4
	}

	/// <summary>
	/// Zero is named dispPaletteDefault.
	/// </summary>
	public enum DispPaletteModeConstants
	{
		dispPaletteDefault = 0,
		dispPaletteGray = 1,
		dispPaletteImage = 2
	}

	public enum DispDataTypeConstants
	{
		dispUnsigned = 1,
		dispSigned = 2
	}

	/// <summary>
	/// Separate from DigInitializationFlagConstants even where names and numbers line up, so
	/// converting between them needs a cast.
	/// </summary>
	public enum DispInitializationFlagConstants
	{
		dispDefaultInitialization = 0,
		dispCompleteInitialization = 1
	}

	/// <summary>
	/// Used by DisplayType. It has no zero member.
	/// </summary>
	public enum DispDisplayTypeConstants
	{
		dispWindowed = 1,
		dispExternalWindow = 2,
		dispAuxiliary = 3
	}

	/// <summary>
	/// Zero is named dispViewTransparent. ViewBitShift is a separate int property.
	/// </summary>
	public enum DispViewModeConstants
	{
		dispViewTransparent = 0,
		dispViewAutoScale = 1,
		dispViewMultiBytes = 2,
		dispViewBitShift = 3
	}

	/// <summary>
	/// Used by SyncType. Its zero member is dispSyncDefault.
	/// </summary>
	public enum DispSyncType
	{
		dispSyncDefault = 0,
		dispSyncNone = 1,
		dispSyncVertical = 2
	}

	public enum DispOverlayKeyModeConstants
	{
		dispKeyOnColor = 1,
		dispKeyOnAlpha = 2
	}

	/// <summary>
	/// The same numbers as DigInterpolationModeConstants, but a distinct type.
	/// </summary>
	public enum DispInterpolationModeConstants
	{
		dispNearestNeighbor = 1,
		dispBilinear = 2
	}

	public enum DispSelectedLUTConstants
	{
		dispLUTDefault = 0,
		dispLUTImage = 1,
		dispLUTOverlay = 2
	}

	/// <summary>
	/// Shared by Control and Inquire on the display interface.
	/// </summary>
	public enum DispInquireAndControlConstants
	{
		dispWindowSizeX = 1,
		dispWindowSizeY = 2,
		dispOverlayBufferId = 3
	}

	/// <summary>
	/// dispAllPropertyPages, 16777215, includes 1 | 2 = 3, the bits of both named pages.
	/// </summary>
	public enum DispPropertyPagesConstants
	{
		dispGeneralPage = 1,
		dispOverlayPage = 2,
		dispAllPropertyPages = 16777215
	}

	/// <summary>
	/// M_DEFAULT, 268435456, is ClearOverlay's default. It is the same number the Modified defaults
	/// use on both interfaces.
	/// </summary>
	public enum DispClearOverlayConstants
	{
		M_COLOR_BLACK = 0,
		M_DEFAULT = 268435456
	}

	/// <summary>Dual interface of the display control (AxMDisplay's ocx). Members in DispId order; keep that order.</summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("89B03CC5-F87E-4C56-B82C-DC3142F0B320")]
	public interface IDisplayControl
	{
		/// <summary>
		/// DispIds on this interface restart at 1, independently of IDigitizerControl, where Format
		/// is DispId 79. Here Format takes slots 7 and 8, and same-named members on the two
		/// interfaces are unrelated slots.
		/// </summary>
		[DispId(1)]
		string Format
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(1)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(2)]
		bool OverlapEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(2)]
			[param: In]
			set;
		}

		[DispId(3)]
		bool MoveEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(3)]
			[param: In]
			set;
		}

		/// <summary>
		/// Display16To8 and Display16To8Shift are separate properties at slots 13 to 16. Nothing
		/// declared here makes one depend on the other.
		/// </summary>
		[DispId(4)]
		bool Display16To8
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(4)]
			[param: In]
			set;
		}

		[DispId(5)]
		int Display16To8Shift
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(5)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(5)]
			[param: In]
			set;
		}

		[DispId(6)]
		bool OverlayDestructive
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(6)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(6)]
			[param: In]
			set;
		}

		[DispId(7)]
		bool OverlayFlicker
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(7)]
			[param: In]
			set;
		}

		[DispId(8)]
		bool OverlayVisible
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(8)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(8)]
			[param: In]
			set;
		}

		[DispId(9)]
		bool PaletteCollapse
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(9)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(9)]
			[param: In]
			set;
		}

		/// <summary>
		/// SnapX and SnapY are ints at slots 25 to 28.
		/// </summary>
		[DispId(10)]
		int SnapX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(10)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(10)]
			[param: In]
			set;
		}

		[DispId(11)]
		int SnapY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(11)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(11)]
			[param: In]
			set;
		}

		/// <summary>
		/// ThreadPriority is a plain int at slots 29 and 30. Its accepted range is not stated here.
		/// </summary>
		[DispId(12)]
		int ThreadPriority
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(12)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(12)]
			[param: In]
			set;
		}

		[DispId(13)]
		bool UpdateEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(13)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(13)]
			[param: In]
			set;
		}

		/// <summary>
		/// DispIds 1 to 13 are pairs filling slots 7 to 32, so the read-only DesktopSizeX is slot
		/// 33 and DesktopSizeY is slot 34.
		/// </summary>
		[DispId(14)]
		int DesktopSizeX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(14)]
			get;
		}

		[DispId(15)]
		int DesktopSizeY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(15)]
			get;
		}

		/// <summary>
		/// SizeX and SizeY are single slots, 35 and 36. ResizeEnabled resumes pairs at 37 and 38.
		/// </summary>
		[DispId(16)]
		int SizeX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(16)]
			get;
		}

		[DispId(17)]
		int SizeY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(17)]
			get;
		}

		[DispId(18)]
		bool ResizeEnabled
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

		/// <summary>
		/// AutomaticAllocation here is DispId 19, slots 39 and 40, unrelated to the digitizer's
		/// DispId 77.
		/// </summary>
		[DispId(19)]
		bool AutomaticAllocation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(19)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(19)]
			[param: In]
			set;
		}

		/// <summary>
		/// OffsetX, OffsetY and OverlayKeySupported are read-only at slots 41, 42 and 43.
		/// </summary>
		[DispId(20)]
		int OffsetX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(20)]
			get;
		}

		[DispId(21)]
		int OffsetY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(21)]
			get;
		}

		[DispId(22)]
		bool OverlayKeySupported
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(22)]
			get;
		}

		/// <summary>
		/// PanX and PanY take slots 44 to 47. The Pan method at DispId 60 sets both offsets in one
		/// call instead of two.
		/// </summary>
		[DispId(23)]
		double PanX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(23)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(23)]
			[param: In]
			set;
		}

		[DispId(24)]
		double PanY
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

		/// <summary>
		/// ZoomX and ZoomY take slots 48 to 51. The Zoom method at DispId 61 sets both factors
		/// together and has an Incremental flag.
		/// </summary>
		[DispId(25)]
		double ZoomX
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(25)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(25)]
			[param: In]
			set;
		}

		[DispId(26)]
		double ZoomY
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(26)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(26)]
			[param: In]
			set;
		}

		/// <summary>
		/// OverlayKeyColor is an OLE_COLOR in 0x00BBGGRR order, so pure red is 255 and pure blue is
		/// 16711680. ComAliasName is metadata only.
		/// </summary>
		[DispId(27)]
		uint OverlayKeyColor
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(27)]
			[return: ComAliasName("stdole.OLE_COLOR")]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(27)]
			[param: In]
			[param: ComAliasName("stdole.OLE_COLOR")]
			set;
		}

		/// <summary>
		/// OverlayKeyCondition takes slots 54 and 55. Its enum has no zero member.
		/// </summary>
		[DispId(28)]
		DispOverlayKeyConditionConstants OverlayKeyCondition
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(28)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(28)]
			[param: In]
			set;
		}

		[DispId(29)]
		DispPaletteModeConstants PaletteMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(29)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(29)]
			[param: In]
			set;
		}

		/// <summary>
		/// OverlayBuffer is read-only at slot 58 and returns an IImage wrapper over an interface
		/// pointer.
		/// </summary>
		[DispId(30)]
		IImage OverlayBuffer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(30)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(31)]
		bool OverlayWriting
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(31)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(31)]
			[param: In]
			set;
		}

		/// <summary>
		/// FrameStartEvent is DispId 32 here. Its name-matched callback is FrameStart at DispId 5
		/// in IDisplayEvents.
		/// </summary>
		[DispId(32)]
		bool FrameStartEvent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(32)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(32)]
			[param: In]
			set;
		}

		/// <summary>
		/// HardwareZoom and HardwarePan take slots 63 to 66.
		/// </summary>
		[DispId(33)]
		bool HardwareZoom
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(33)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(33)]
			[param: In]
			set;
		}

		[DispId(34)]
		bool HardwarePan
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(34)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(34)]
			[param: In]
			set;
		}

		/// <summary>
		/// DataDepth and DataType are read-only, at slots 67 and 68.
		/// </summary>
		[DispId(35)]
		int DataDepth
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(35)]
			get;
		}

		[DispId(36)]
		DispDataTypeConstants DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(36)]
			get;
		}

		[DispId(37)]
		bool DesktopLocked
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(37)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(37)]
			[param: In]
			set;
		}

		/// <summary>
		/// DeviceNumber is DispId 38 on the display, at slots 71 and 72, while the digitizer
		/// declares it at DispId 1.
		/// </summary>
		[DispId(38)]
		int DeviceNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(38)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(38)]
			[param: In]
			set;
		}

		[DispId(39)]
		bool DirectWriting
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(39)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(39)]
			[param: In]
			set;
		}

		/// <summary>
		/// InitializationFlag takes slots 75 and 76 and uses the display's own enum, not the
		/// digitizer's.
		/// </summary>
		[DispId(40)]
		DispInitializationFlagConstants InitializationFlag
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(40)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(40)]
			[param: In]
			set;
		}

		[DispId(41)]
		int MilID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(41)]
			get;
		}

		[DispId(42)]
		int NumberOfBands
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(42)]
			get;
		}

		/// <summary>
		/// UserWindow crosses as a 32-bit int at slots 79 and 80.
		/// </summary>
		[DispId(43)]
		int UserWindow
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(43)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(43)]
			[param: In]
			set;
		}

		[DispId(44)]
		bool ReservedColorsOptimization
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(44)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(44)]
			[param: In]
			set;
		}

		[DispId(45)]
		bool PropertyValidation
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(45)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1028)]
			[DispId(45)]
			[param: In]
			set;
		}

		/// <summary>
		/// DisplayType takes slots 85 and 86.
		/// </summary>
		[DispId(46)]
		DispDisplayTypeConstants DisplayType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(46)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(46)]
			[param: In]
			set;
		}

		/// <summary>
		/// DirectBuffer is read-only at slot 87, just before the OverlayLUTEnabled_Deprecated pair.
		/// </summary>
		[DispId(47)]
		IImage DirectBuffer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(47)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// This is the put half of DispId 48, at slot 88, and retval carries the new value. The
		/// getter below takes slot 89, so keep the two in this order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(48)]
		void OverlayLUTEnabled_Deprecated([In]bool retval);

		/// <summary>
		/// The getter half of DispId 48, at slot 89. Overloading by parameter list lets both halves
		/// share a name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(48)]
		bool OverlayLUTEnabled_Deprecated();

		/// <summary>
		/// IsAllocated is a single slot, 90. ExternalWindow follows at 91.
		/// </summary>
		[DispId(49)]
		bool IsAllocated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(49)]
			get;
		}

		[DispId(50)]
		ExternalWindow ExternalWindow
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(50)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// OwnerSystem crosses as IDispatch, so an assigned object must support IDispatch. Slots 92
		/// and 93.
		/// </summary>
		[DispId(51)]
		object OwnerSystem
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(51)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(51)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// Buffer crosses as a VARIANT typed by the runtime type of the value, so an int and a
		/// double of equal value arrive differently. Slots 94 and 95.
		/// </summary>
		[DispId(52)]
		object Buffer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(52)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(52)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// LUT is read-only at slot 96, and its wrapper holds a native reference until it is
		/// released.
		/// </summary>
		[DispId(53)]
		LUT LUT
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(53)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// ControlValue crosses as a VARIANT built from its runtime type. Control is slot 97,
		/// Inquire is 98.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(54)]
		void Control([In]DispInquireAndControlConstants ControlType, [In][MarshalAs(UnmanagedType.Struct)] object ControlValue);

		/// <summary>
		/// The result is a boxed value unpacked from a VARIANT, so check its type before casting.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(55)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Inquire([In]DispInquireAndControlConstants ParamToInquire);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(56)]
		void Allocate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(57)]
		void Free();

		/// <summary>
		/// Update is slot 101 and takes no arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(58)]
		void Update();

		/// <summary>
		/// The default is copied into each compiled call site, so callers built earlier keep the
		/// old value. Slot 102.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(59)]
		void Modified([In]int ModificationType = 268435456);

		/// <summary>
		/// Pan sends both offsets as doubles in one call, slot 103.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(60)]
		void Pan([In]double XOffset, [In]double YOffset);

		/// <summary>
		/// Incremental's default of false is a call-site constant. Zoom is slot 104.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(61)]
		void Zoom([In]double XFactor, [In]double YFactor, [In]bool Incremental = false);

		/// <summary>
		/// The default M_DEFAULT is copied into each call site. ClearOverlay is slot 105.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(62)]
		void ClearOverlay([In]DispClearOverlayConstants Color = DispClearOverlayConstants.M_DEFAULT);

		/// <summary>
		/// Image takes slots 106 and 107. ImageName at DispId 74 is a separate string.
		/// </summary>
		[DispId(63)]
		object Image
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(63)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(63)]
			[param: In]
			[param: MarshalAs(UnmanagedType.IDispatch)]
			set;
		}

		/// <summary>
		/// OverlayImage and DirectImage are read-only IImage getters at slots 108 and 109.
		/// </summary>
		[DispId(64)]
		IImage OverlayImage
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(64)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(65)]
		IImage DirectImage
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(65)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// LUTEnabled takes slots 110 and 111.
		/// </summary>
		[DispId(66)]
		bool LUTEnabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(66)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(66)]
			[param: In]
			set;
		}

		/// <summary>
		/// Unlike the other deprecated members, OverlayLUT_Deprecated is a single method with one
		/// slot, 112.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(67)]
		[return: MarshalAs(UnmanagedType.Interface)]
		LUT OverlayLUT_Deprecated();

		/// <summary>
		/// ViewMode and ViewBitShift take slots 113 to 116.
		/// </summary>
		[DispId(68)]
		DispViewModeConstants ViewMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(68)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(68)]
			[param: In]
			set;
		}

		[DispId(69)]
		int ViewBitShift
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(69)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(69)]
			[param: In]
			set;
		}

		/// <summary>
		/// ScriptText is a hidden BSTR property at slots 117 and 118, and Script is a single
		/// IDispatch getter at 119.
		/// </summary>
		[DispId(70)]
		string ScriptText
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(70)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(70)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(71)]
		object Script
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1092)]
			[DispId(71)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}

		/// <summary>
		/// DispId -515 is the standard DISPID_HWND. It is declared after Script, so it takes slot
		/// 120, and the handle crosses as a 32-bit int.
		/// </summary>
		[DispId(-515)]
		int hWnd
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(1024)]
			[DispId(-515)]
			get;
		}

		/// <summary>
		/// DispId -501 is the standard DISPID_BACKCOLOR, an OLE_COLOR at slots 121 and 122.
		/// Although its DispId is negative, its slot comes from where it is declared.
		/// </summary>
		[DispId(-501)]
		uint BackColor
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(-501)]
			[return: ComAliasName("stdole.OLE_COLOR")]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(-501)]
			[param: In]
			[param: ComAliasName("stdole.OLE_COLOR")]
			set;
		}

		/// <summary>
		/// This is the put half of the hidden DispId 72 pair, slot 123, with retval as the new
		/// name. The getter follows at 124.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(72)]
		void Name_Deprecated([In][MarshalAs(UnmanagedType.BStr)] string retval);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(72)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Name_Deprecated();

		/// <summary>
		/// OwnerSystemName and ImageName take slots 125 to 128.
		/// </summary>
		[DispId(73)]
		string OwnerSystemName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(73)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(73)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(74)]
		string ImageName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(74)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(74)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// All four defaults are copied into each call site. dispAllPropertyPages sets every named
		/// page bit. Slot 129.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(75)]
		void ShowPropertyPages(
			[In]DispPropertyPagesConstants Pages = DispPropertyPagesConstants.dispAllPropertyPages,
			[In][MarshalAs(UnmanagedType.BStr)] string Caption = "",
			[In]int hWndParent = 0,
			[In]bool Reserved = true);

		/// <summary>
		/// ValueNames and Values are VARIANTs passed by reference, so read both after the call. The
		/// int result is the native retval, and a failing HRESULT throws instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(76)]
		int EnumeratePropertyValues(
			[In][MarshalAs(UnmanagedType.BStr)] string PropertyName,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object ValueNames,
			[In][Out][MarshalAs(UnmanagedType.Struct)] ref object Values);

		/// <summary>
		/// SyncType and NoTearing take slots 131 to 134.
		/// </summary>
		[DispId(77)]
		DispSyncType SyncType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(77)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(77)]
			[param: In]
			set;
		}

		[DispId(78)]
		bool NoTearing
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(78)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(78)]
			[param: In]
			set;
		}

		/// <summary>
		/// CanChangePropertyNow is slot 135. The name crosses as a BSTR, and the answer comes back
		/// as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(64)]
		[DispId(79)]
		bool CanChangePropertyNow([In][MarshalAs(UnmanagedType.BStr)] string PropertyName);

		/// <summary>
		/// OverlayKeyMode through SelectedLUT take slots 136 to 145 as five pairs.
		/// </summary>
		[DispId(80)]
		DispOverlayKeyModeConstants OverlayKeyMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(80)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(80)]
			[param: In]
			set;
		}

		[DispId(81)]
		bool FillDisplay
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(81)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(81)]
			[param: In]
			set;
		}

		[DispId(82)]
		DispInterpolationModeConstants InterpolationMode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(82)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(82)]
			[param: In]
			set;
		}

		[DispId(83)]
		bool CenterDisplay
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(83)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(83)]
			[param: In]
			set;
		}

		[DispId(84)]
		DispSelectedLUTConstants SelectedLUT
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(84)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[TypeLibFunc(4)]
			[DispId(84)]
			[param: In]
			set;
		}

		/// <summary>
		/// DispId -552 is DISPID_ABOUTBOX. Declared last, it takes the final slot, 146.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();
	}

	/// <summary>Event source interface of the display control.</summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(4096)]
	[Guid("6107933D-4F73-45ED-95D6-426B56B91699")]
	public interface IDisplayEvents
	{
		/// <summary>
		/// DispIds -600 and -601 are the standard DISPID_CLICK and DISPID_DBLCLICK, so hosts route
		/// these stock events by number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-600)]
		void Click();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-601)]
		void DblClick();

		/// <summary>
		/// KeyCode is in/out, so a handler that changes it hands the new value back to the control
		/// after the call returns. Shift is input only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-602)]
		void KeyDown([In][Out] ref short KeyCode, [In]short Shift);

		/// <summary>
		/// KeyAscii is passed by reference, so assigning it in the handler changes the value the
		/// control sees. DispId -603 is the standard DISPID_KEYPRESS.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-603)]
		void KeyPress([In][Out] ref short KeyAscii);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-604)]
		void KeyUp([In][Out] ref short KeyCode, [In]short Shift);

		/// <summary>
		/// DispIds -605 to -607 are the standard mouse event ids. Button and Shift arrive as 16-bit
		/// values, and X and Y arrive as 32-bit ints.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-605)]
		void MouseDown([In]short Button, [In]short Shift, [In]int X, [In]int Y);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-606)]
		void MouseMove([In]short Button, [In]short Shift, [In]int X, [In]int Y);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-607)]
		void MouseUp([In]short Button, [In]short Shift, [In]int X, [In]int Y);

		/// <summary>
		/// Custom DispIds restart at 1 beside the negative stock ones. The hDC arrives as a 32-bit
		/// int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void Paint([In]int hDC);

		/// <summary>
		/// The Zoom event passes both factors as doubles. It shares a name with the Zoom method but
		/// is a separate member on a separate interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Zoom([In]double ZoomX, [In]double ZoomY);

		/// <summary>
		/// ScrollVertical and ScrollHorizontal each pass a single int position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void ScrollVertical([In]int Position);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void ScrollHorizontal([In]int Position);

		/// <summary>
		/// FrameStart is DispId 5. It matches by name the FrameStartEvent property, which is DispId
		/// 32 on the display control.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void FrameStart();
	}
}
