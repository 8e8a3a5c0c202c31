/*
 * Wraps one COM tolerance result. Its single managed member draws that result into an image or
 * graphic context, and the operation constant is passed through to the component.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("2660332D-9F28-4391-B8CF-7ACDB7E5222A"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MetrologyResultsToleranceClass : IMetrologyResultsTolerance, MetrologyResultsTolerance
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
    }
}
