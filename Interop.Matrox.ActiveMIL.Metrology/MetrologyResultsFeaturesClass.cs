/*
 * Exposes a COM collection of feature results. Entries can be read by index or enumerated, and the
 * whole set can be drawn into an image or graphic context with a chosen drawing operation. Each
 * call runs in the COM object through the runtime, and no managed state is kept.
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
        Guid("8CA7D73E-315C-40F2-AF18-B3ADA01A3C7A"), 
        TypeLibType(TypeLibTypeFlags.FCanCreate), 
        DefaultMember("Item")
    ]
    public class MetrologyResultsFeaturesClass : IMetrologyResultsFeatures, MetrologyResultsFeatures, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the enumerator member, and the custom marshaler adapts the COM variant
        /// enumerator so that foreach works.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Index is passed to the component unchanged, with no managed bounds check.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MetrologyResultsFeature Item([In] int Index);
        /// <summary>
        /// The context is sent as an IDispatch pointer, so it must be a COM-visible object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetFeatureDrawingOperationConstants Operation);
    }
}
