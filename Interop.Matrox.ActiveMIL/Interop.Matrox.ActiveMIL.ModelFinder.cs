/*
 * Declares the model finder control with its model collection, results and two operations. Models
 * is typed only as object, so reaching Item needs late binding or a cast to ModelFinderModels,
 * while Results is bound early. Preprocess and Find take no arguments and return nothing, so they
 * work only on state the control already holds. ModelFinderResults exposes a count and can draw
 * onto an image or a graphic context.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Matrox.ActiveMIL.ModelFinder
{
	// The control. Models is an IDispatch collection (ModelFinderModels), so callers index it late.
	[ComImport]
	[TypeLibType(4160)]
	[Guid("165E796B-FB61-45DA-B6C7-4B0685E7B367")]
	public interface IModelFinderControl
	{
		[DispId(1)]
		object Models
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}

		[DispId(2)]
		ModelFinderResults Results
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(2)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Preprocess();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Find();
	}

	/// <summary>
	/// DefaultMember with Item at DispId 0 makes indexing the default action, which is what a
	/// late-bound Models(i) call reaches.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("D56A3D95-5F4E-4DD5-A8AD-42EC0D43F107")]
	[DefaultMember("Item")]
	public interface ModelFinderModels
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ModelFinderModel Item([In] int Index);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("397A5ADF-E10B-473F-B9A0-5E0BB59E2984")]
	public interface ModelFinderModel
	{
		[DispId(1)]
		string CalibrationName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("146ABADC-E75A-4642-92AD-D87C093911CA")]
	public interface ModelFinderResults
	{
		[DispId(1)]
		int Count
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Draw(
			[In][MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext,
			[In]ModDrawResultsOperationConstants Operation);
	}

	/// <summary>
	/// modDrawPositionAndBox (96) equals modDrawPosition | modDrawBox (32 | 64), so the combined
	/// constant and the OR of the two are the same value.
	/// </summary>
	public enum ModDrawResultsOperationConstants
	{
		modDrawPosition = 32,
		modDrawBox = 64,
		modDrawPositionAndBox = 96
	}
}
