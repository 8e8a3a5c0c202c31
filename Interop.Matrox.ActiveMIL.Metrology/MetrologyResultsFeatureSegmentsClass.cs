/*
 * Wraps a COM collection of feature segment results so managed code can walk it with foreach or
 * fetch one entry by index. Every call runs inside the COM object through the runtime, and the
 * class holds no managed state.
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
        Guid("E55ED272-21B2-468A-83D1-737BEA1ED728"),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        DefaultMember("Item")
    ]
    public class MetrologyResultsFeatureSegmentsClass : IMetrologyResultsFeatureSegments, MetrologyResultsFeatureSegments, IEnumerable
    {
        /// <summary>
        /// DispId -4 marks the enumerator member, and the custom marshaler turns the COM variant
        /// enumerator into a managed IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsFeatureSegment Item([In] int Index);
    }
}
