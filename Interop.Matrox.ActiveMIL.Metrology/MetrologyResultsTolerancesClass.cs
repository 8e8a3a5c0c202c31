/*
 * Exposes a COM collection of tolerance results that can be read by index, enumerated with
 * foreach, or drawn as a whole into an image or graphic context. Item is the default member, so
 * late-bound callers can index the collection directly.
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
        Guid("521DBDAB-A846-4F3A-967B-D7A2218BB9AD"), 
        TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item")
    ]
    public class MetrologyResultsTolerancesClass : IMetrologyResultsTolerances, MetrologyResultsTolerances, IEnumerable
    {
        /// <summary>
        /// The custom marshaler turns the COM variant enumerator behind DispId -4 into a managed
        /// IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern MetrologyResultsTolerance Item([In] int Index);
        /// <summary>
        /// The context is marshaled as an IDispatch pointer, and the operation constant is passed
        /// through unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
    }
}
