/*
 * Wraps one COM tolerance definition. It can be drawn, its settings can be written with Control
 * and read with Inquire using the same constant type, and its source features and subfeatures can
 * be looked up by index. Values cross as VARIANTs, so the component checks their types at run
 * time, not the compiler.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("D931E931-0B69-4919-A1ED-0B15893731CA"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MetrologyToleranceClass : IMetrologyTolerance, MetrologyTolerance
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
        /// <summary>
        /// ControlValue is marshaled as a VARIANT, and the setting chosen by ControlType decides
        /// which value types the component accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In] MetInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// Both source lookups return plain integers from the component, taking an index rather
        /// than a label.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int SourceFeatures([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern int SourceSubFeatures([In] int Index);
    }
}
