/*
 * Wraps the COM template image object. Its single managed member draws the template into an image
 * or graphic context, which is sent to the component as an IDispatch pointer.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("73C1D7C4-2D4A-4FC0-A4C8-FB71B5E7BBF7")]
    public class MetrologyTemplateImageClass : IMetrologyTemplateImage, MetrologyTemplateImage
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }
}
