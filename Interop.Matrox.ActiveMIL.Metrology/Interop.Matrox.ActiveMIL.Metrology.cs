/*
 * Declares the COM interop types for the metrology library: the interfaces the runtime uses to
 * call the control and its object tree, plus the enums passed as arguments. The result branch
 * starts at the control's Results object, whose feature collection leads to circles, segments and
 * points carrying numbers such as Radius, Length, X and Y. The definition branch starts at
 * Tolerances, a collection that can add, remove and look up tolerances, and at Features, which
 * leads through a global frame to a position that can be placed from a finder result. Several
 * interfaces come in pairs: a plain "I" interface and one marked CoClass with the same GUID. Some
 * objects also expose a second "2" interface that is reached by casting. No method has a body,
 * because each is marked InternalCall/Runtime and the runtime routes the call to the COM object.
 */
namespace Matrox.ActiveMIL.Metrology
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;

    // The control. Results, Features and Tolerances are IDispatch objects, so callers bind them late.
    [ComImport, TypeLibType(4160), Guid("A2B6397D-14C2-41C8-B381-C1EDDE61B117")]
    public interface IMetrologyControl
    {
        /// <summary>
        /// MarshalAs IDispatch makes these getters return a plain object. A typed cast queries the
        /// COM object and throws InvalidCastException if the interface is not supported.
        /// </summary>
        [DispId(1)]
        object Results { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(2)]
        object Features { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        [DispId(3)]
        object Tolerances { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
        /// <summary>
        /// A failure inside the control reaches managed code as an exception mapped from its
        /// HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void Calculate();
    }

    // The object IMetrologyControl.Results returns.
    [ComImport, TypeLibType(4160), Guid("F283ACF6-E4F2-4DA0-B4EA-F08628169407")]
    public interface IMetrologyResults
    {
        /// <summary>
        /// Unlike the same-named getters on IMetrologyControl, these return typed interfaces, so no
        /// cast is needed.
        /// </summary>
        [DispId(1)]
        MetrologyResultsFeatures Features { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(2)]
        MetrologyResultsTolerances Tolerances { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// ImageOrGraphicContext is marshaled as IDispatch, so it must be a COM object or a
        /// COM-visible managed object. Operation crosses as the enum's integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetDrawingOperationConstants Operation);
    }

    [ComImport, TypeLibType(4160), Guid("0CB76A4F-A592-4CB3-8D74-2CFC3D54D6F2")]
    public interface IMetrologyResultsFeatures : IEnumerable
    {
        /// <summary>
        /// EnumeratorToEnumVariantMarshaler wraps the control's COM enumerator as an IEnumerator,
        /// which lets foreach walk the collection. The new modifier redeclares
        /// IEnumerable.GetEnumerator with that marshaling attached.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 makes Item the default member, so late-bound callers can index the collection
        /// directly. This layer does not check the range of Index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        MetrologyResultsFeature Item([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetFeatureDrawingOperationConstants Operation);
    }

    /// <summary>
    /// Shares the GUID of IMetrologyResultsFeatures, so references of either type convert by cast.
    /// CoClass lets code write new MetrologyResultsFeatures() to create the named class.
    /// </summary>
    [ComImport, Guid("0CB76A4F-A592-4CB3-8D74-2CFC3D54D6F2"), CoClass(typeof(MetrologyResultsFeaturesClass))]
    public interface MetrologyResultsFeatures : IMetrologyResultsFeatures { }

    /// <summary>
    /// Has no Draw method of its own. It only groups the three geometry collections of one feature.
    /// </summary>
    [ComImport, TypeLibType(4160), Guid("DED7EDAA-7CBD-4E48-8835-6FCCFA670DED")]
    public interface MetrologyResultsFeature
    {
        [DispId(1)]
        MetrologyResultsFeatureCircles Circles { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(2)]
        MetrologyResultsFeatureSegments Segments { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(3)]
        MetrologyResultsFeaturePoints Points { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Circles and points offer only Item, with no enumerator, so they are read by index and not
    /// with foreach. Segments is the one geometry collection that supports foreach. DefaultMember
    /// names Item for late-bound callers.
    /// </summary>
    [ComImport, TypeLibType(4160), Guid("3935EE03-2429-492D-A2A6-58A03838DE4D"), DefaultMember("Item")]
    public interface MetrologyResultsFeatureCircles
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        MetrologyResultsFeatureCircle Item([In] int Index);
    }

    [ComImport, TypeLibType(4160), Guid("687B490B-84A2-423D-B919-46C4A26FB5D9")]
    public interface MetrologyResultsFeatureCircle
    {
        [DispId(1)]
        double Radius { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("4ED15521-D55C-4280-89FE-7DC56A582DC7")]
    public interface IMetrologyResultsFeatureSegments : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        MetrologyResultsFeatureSegment Item([In] int Index);
    }

    [ComImport, Guid("4ED15521-D55C-4280-89FE-7DC56A582DC7"), CoClass(typeof(MetrologyResultsFeatureSegmentsClass))]
    public interface MetrologyResultsFeatureSegments : IMetrologyResultsFeatureSegments { }

    [ComImport, TypeLibType(4160), Guid("8A58661E-952A-4629-8ADC-36A95E4A76FB")]
    public interface MetrologyResultsFeatureSegment
    {
        [DispId(1)]
        double Length { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("C762D2F7-BBA1-4947-8711-F0D3A3B64116"), DefaultMember("Item")]
    public interface MetrologyResultsFeaturePoints
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        MetrologyResultsFeaturePoint Item([In] int Index);
    }

    [ComImport, TypeLibType(4160), Guid("6792EE2B-6887-4302-928A-B0B3FC79BCD1")]
    public interface MetrologyResultsFeaturePoint
    {
        /// <summary>
        /// Each coordinate is a separate call into the control, so reading one point takes two
        /// calls.
        /// </summary>
        [DispId(1)]
        double X { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        double Y { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; }
    }

    /// <summary>
    /// Like IMetrologyTemplateImage.Draw, this takes only the target, with no operation enum to
    /// choose what is drawn.
    /// </summary>
    [ComImport, TypeLibType(4160), Guid("95C022E9-BBD8-46C9-8A8B-24EBB4930EF2")]
    public interface IMetrologyResultsFeaturesGlobalFrame
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }

    [ComImport, Guid("95C022E9-BBD8-46C9-8A8B-24EBB4930EF2"), CoClass(typeof(MetrologyResultsFeaturesGlobalFrameClass))]
    public interface MetrologyResultsFeaturesGlobalFrame : IMetrologyResultsFeaturesGlobalFrame { }

    [ComImport, TypeLibType(4160), Guid("B4400477-568B-4CD4-8B31-6D3F6399E41D")]
    public interface IMetrologyResultsTolerances : IEnumerable
    {
        /// <summary>
        /// DispIds only need to be unique within one interface, so Draw is 2 here but 5 on
        /// IMetrologyResultsFeatures. Late-bound calls go by these numbers, so each must match the
        /// control's own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        MetrologyResultsTolerance Item([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
    }

    [ComImport, Guid("B4400477-568B-4CD4-8B31-6D3F6399E41D"), CoClass(typeof(MetrologyResultsTolerancesClass))]
    public interface MetrologyResultsTolerances : IMetrologyResultsTolerances { }

    // What the tolerance results collection has beyond IMetrologyResultsTolerances.
    [ComImport, TypeLibType(4160), Guid("B08C2A79-A4A6-4B70-898E-DA69B516D911")]
    public interface IMetrologyResultsTolerances2
    {
        /// <summary>
        /// The interface has no IEnumerable and is not part of the collection's declared type.
        /// Count is read through a cast, for example
        /// ((IMetrologyResultsTolerances2)tolerances).Count, and the cast throws
        /// InvalidCastException if the object does not support it.
        /// </summary>
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("9274511A-B0C5-4A6D-89F2-101A379A5DDC")]
    public interface IMetrologyResultsTolerance
    {
        /// <summary>
        /// Uses the same MetToleranceDrawingOperationConstants as the collection's Draw, but on a
        /// single result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
    }

    [ComImport, Guid("9274511A-B0C5-4A6D-89F2-101A379A5DDC"), CoClass(typeof(MetrologyResultsToleranceClass))]
    public interface MetrologyResultsTolerance : IMetrologyResultsTolerance { }

    // What a tolerance result has beyond IMetrologyResultsTolerance.
    [ComImport, TypeLibType(4160), Guid("00ED6931-4EC7-4A8A-B563-0BC808AA4D55")]
    public interface IMetrologyResultsTolerance2
    {
        /// <summary>
        /// Both getters live on the second interface, so reading them needs a cast of a
        /// MetrologyResultsTolerance to IMetrologyResultsTolerance2.
        /// </summary>
        [DispId(1)]
        MetToleranceStatusConstants ToleranceStatus { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
        [DispId(2)]
        double Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("E200091F-41A5-4074-B961-9B4B0D885659")]
    public interface IMetrologyTemplateImage
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext);
    }

    [ComImport, Guid("E200091F-41A5-4074-B961-9B4B0D885659"), CoClass(typeof(MetrologyTemplateImageClass))]
    public interface MetrologyTemplateImage : IMetrologyTemplateImage { }

    // The tolerance definitions (IMetrologyControl.Tolerances).
    [ComImport, TypeLibType(4160), Guid("85112376-1E13-411F-8B7F-A44CC4E8DEDB")]
    public interface IMetrologyTolerances : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Item takes an Index and ItemAtLabel takes a Label. Both are plain ints, so passing one
        /// where the other belongs still compiles.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        MetrologyTolerance Item([In] int Index);
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        MetrologyTolerance ItemAtLabel([In] int Label);
        /// <summary>
        /// FeatureArray and SubFeatureArray are marshaled as VARIANTs. A managed int array goes
        /// across as a VARIANT holding a SAFEARRAY, and a boxed scalar goes across as a single
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void Add([In] MetToleranceTypeConstants ToleranceType, [In, MarshalAs(UnmanagedType.Struct)] object FeatureArray, [In, MarshalAs(UnmanagedType.Struct)] object SubFeatureArray);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
        /// <summary>
        /// Takes an Index, the same kind of argument as Item, not a Label.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index);
    }

    [ComImport, Guid("85112376-1E13-411F-8B7F-A44CC4E8DEDB"), CoClass(typeof(MetrologyTolerancesClass))]
    public interface MetrologyTolerances : IMetrologyTolerances { }

    [ComImport, TypeLibType(4160), Guid("82E1EF54-2A4B-4C80-8BD4-DB4890E8DCF7")]
    public interface IMetrologyTolerance
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void Draw([In, MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In] MetToleranceDrawingOperationConstants Operation);
        /// <summary>
        /// Control and Inquire share one selector enum. ControlValue is sent as a VARIANT, so
        /// Control(metToleranceValueMax, 2.5) boxes the double and passes it across. Inquire
        /// returns the VARIANT as an object, which the caller unboxes to whatever type the control
        /// put in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        void Control([In] MetInquireAndControlConstants ControlType, [In, MarshalAs(UnmanagedType.Struct)] object ControlValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In] MetInquireAndControlConstants ParamToInquire);
        /// <summary>
        /// Each call returns one int for one Index, so reading several source entries takes one
        /// call per index.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SourceFeatures([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        int SourceSubFeatures([In] int Index);
    }

    [ComImport, Guid("82E1EF54-2A4B-4C80-8BD4-DB4890E8DCF7"), CoClass(typeof(MetrologyToleranceClass))]
    public interface MetrologyTolerance : IMetrologyTolerance { }

    // What a tolerance definition has beyond IMetrologyTolerance.
    [ComImport, TypeLibType(4160), Guid("9AFC2297-E7D0-4C8B-B65A-0A9CD78BFFDD")]
    public interface IMetrologyTolerance2
    {
        /// <summary>
        /// Lives on the second interface, so reading it needs a cast of a MetrologyTolerance to
        /// IMetrologyTolerance2.
        /// </summary>
        [DispId(1)]
        MetToleranceTypeConstants ToleranceType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; }
    }

    // The feature definitions (IMetrologyControl.Features).
    [ComImport, TypeLibType(4160), Guid("8909E64E-3D66-4982-979B-70A5E6F3F795")]
    public interface MetrologyFeatures
    {
        /// <summary>
        /// Position is reached by chaining getters, for example
        /// features.GlobalFrame.Position.PositionFromResult(finder, 0,
        /// MetPositionFromResultOptionConstants.metPositionFromResultNone).
        /// </summary>
        [DispId(1)]
        MetrologyFeaturesGlobalFrame GlobalFrame { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("2D2580A6-4A82-478B-A68B-F557CCF98A7E")]
    public interface MetrologyFeaturesGlobalFrame
    {
        [DispId(1)]
        MetrologyPosition Position { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, TypeLibType(4160), Guid("FC624BA3-E139-4572-B11B-E4719E448503")]
    public interface MetrologyPosition
    {
        // Places the frame on occurrence ResultIndex of a finder's results (e.g. a ModelFinder control).
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void PositionFromResult([In, MarshalAs(UnmanagedType.IDispatch)] object ResultSource, [In] int ResultIndex, [In] MetPositionFromResultOptionConstants Option);
    }

    /// <summary>
    /// Enum values cross to COM as their underlying int, so each number must match the control's
    /// own constant. Renumbering a member breaks calls. MetFeatureDrawingOperationConstants uses
    /// the same values, 6 and 16.
    /// </summary>
    public enum MetDrawingOperationConstants
    {
        metDrawFeatures = 6,
        metDrawRegions = 16
    }

    public enum MetFeatureDrawingOperationConstants
    {
        metDrawFeature = 6,
        metDrawFeatureRegion = 16
    }

    public enum MetToleranceDrawingOperationConstants
    {
        metDrawTolerance = 1,
        metDrawToleranceReferenceFeatures = 8
    }

    /// <summary>
    /// 0 is also default(MetToleranceStatusConstants), so an uninitialized status variable reads as
    /// metToleranceNotCalculated rather than Fail or Pass.
    /// </summary>
    public enum MetToleranceStatusConstants
    {
        metToleranceNotCalculated = 0,
        metToleranceFail = 1,
        metTolerancePass = 2
    }

    public enum MetPositionFromResultOptionConstants
    {
        /// <summary>
        /// The only member, and it is 0, so default(MetPositionFromResultOptionConstants) equals
        /// it.
        /// </summary>
        metPositionFromResultNone = 0
    }

    // Every name carries the three-letter prefix "met" (MMetrology strips it for display).
    public enum MetToleranceTypeConstants
    {
        /// <summary>
        /// No member is 0, so default(MetToleranceTypeConstants) has no name, and ToString on it
        /// yields "0".
        /// </summary>
        metAngularity = 1,
        metParallelism = 2,
        metPerpendicularity = 3,
        metDistanceMin = 4,
        metDistanceMax = 5,
        metLength = 6,
        metRadius = 7
    }

    /// <summary>
    /// These are the selectors for IMetrologyTolerance.Control and Inquire. Only a minimum and a
    /// maximum limit are defined.
    /// </summary>
    public enum MetInquireAndControlConstants
    {
        metToleranceValueMin = 1,
        metToleranceValueMax = 2
    }
}
