/*
 * Manages the COM collection of tolerance definitions. Tolerances are added from feature and
 * subfeature arrays, read by position or by label, enumerated, drawn together, and removed by
 * position. Position and label are separate lookups, served by Item and ItemAtLabel respectively,
 * and every call runs inside the COM object through the runtime.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;

    [
        ComImport,
        ClassInterface(ClassInterfaceType.None), 
        Guid("FD15430D-2971-43A8-8E3D-54A372D988A3"), 
        TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")
    ]
    public class MetrologyTolerancesClass : IMetrologyTolerances, MetrologyTolerances, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0, together with DefaultMember("Item"), makes Item the default member for
        /// late-bound callers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        public virtual extern MetrologyTolerance Item([In] int Index);
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern MetrologyTolerance ItemAtLabel([In] int Label);
        /// <summary>
        /// FeatureArray and SubFeatureArray each cross as a VARIANT, so the component checks
        /// whether an array is acceptable at run time, not the compiler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Add([In] MetToleranceTypeConstants ToleranceType, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray, [In, MarshalAs(UnmanagedType.Struct)] object SubFeatureArray);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
        /// <summary>
        /// Remove takes a position, not a label, so a label must be resolved to its position before
        /// it is passed here.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In] int Index);
    }
}
