/*
 * Wraps a COM result object whose single managed member draws the global frame into an image or
 * graphic context, passed as an IDispatch pointer, without a drawing operation argument.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("831ED7A0-4BFF-4F91-81B0-959F9E2224E9"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MetrologyResultsFeaturesGlobalFrameClass : IMetrologyResultsFeaturesGlobalFrame, MetrologyResultsFeaturesGlobalFrame
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }
}
