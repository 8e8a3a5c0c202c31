/*
 * Declares COM interfaces that let .NET code drive the string reader's fonts and characters,
 * results, string expert and string model. Each I-prefixed interface carries the DispIds and the
 * marshaling. A second interface with the same GUID and no prefix adds only CoClass, so C# can
 * create the object with new. Collections are walked with foreach through a DispId -4 enumerator
 * that a custom marshaler bridges. Most collections also index through Item. Images and graphic
 * contexts cross as IDispatch, and arrays or mixed values cross as VARIANTs, so the managed side
 * checks none of them.
 */
namespace Matrox.ActiveMIL.StringReader {
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType 4160 is FDual plus FDispatchable. There is no InterfaceType attribute, so the
    /// runtime binds calls through the vtable, and the order of members here fixes their slots.
    /// Moving, inserting or dropping a member shifts every later call onto another native method.
    /// The same holds for every interface in this namespace marked 4160.
    /// </summary>
    [ComImport, Guid("A34D7C28-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderFontCharacter {
        /// <summary>
        /// The target parameter accepts any object exposing IDispatch. Operation crosses only as
        /// its enum's underlying integer.
        /// </summary>
        [DispId(9)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawCharacterOperationConstants Operation);
    }

    /// <summary>
    /// Shares its GUID with IStringReaderFontCharacter and adds only CoClass. That lets C# write
    /// new StringReaderFontCharacter() to create the class object and get this interface back. Each
    /// unprefixed CoClass interface below follows the same pattern.
    /// </summary>
    [ComImport, Guid("A34D7C28-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderFontCharacterClass))]
    public interface StringReaderFontCharacter : IStringReaderFontCharacter {
    }

    /// <summary>
    /// DefaultMember Item, together with DispId 0 on Item, lets VB and late-bound callers index the
    /// collection directly. C# still calls Item(index).
    /// </summary>
    [ComImport, Guid("A34D7C26-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    [DefaultMember("Item")]
    public interface IStringReaderFontCharacters : System.Collections.IEnumerable {
        /// <summary>
        /// DispId -4 is the standard new-enum slot. The custom marshaler wraps the returned
        /// IEnumVARIANT in a managed IEnumerator, and new hides IEnumerable.GetEnumerator so that
        /// foreach reaches this call. Every DispId -4 member below works the same way.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The index is passed as-is, with no managed check. The base and the valid range belong to
        /// the native collection, and a failing HRESULT from it surfaces as an exception.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFontCharacter Item([In()] int Index);

        [DispId(2)]
        void AddFromImage([In(), MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In()] StrForegroundConstants Foreground, [In(), MarshalAs(UnmanagedType.BStr)] string CharacterToAdd);

        [DispId(3)]
        void AddFromSystemFont([In(), MarshalAs(UnmanagedType.BStr)] string FontName, [In()] int Size, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToAdd);

        [DispId(4)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawCharactersOperationConstants Operation);

        [DispId(5)]
        void Normalize([In()] StrNormalizeReferenceConstants Reference, [In()] int ReferenceSize, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToNormalize);

        /// <summary>
        /// Remove, like Normalize, Sort and Thicken, picks its targets through a BSTR of characters
        /// rather than the int index that Item takes.
        /// </summary>
        [DispId(6)]
        void Remove([In(), MarshalAs(UnmanagedType.BStr)] string CharactersToRemove);

        /// <summary>
        /// Ascending crosses as a VARIANT_BOOL, the default for bool on COM interfaces, so true
        /// arrives as -1.
        /// </summary>
        [DispId(7)]
        void Sort([In()] bool Ascending, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToSort);

        [DispId(9)]
        void Thicken([In()] int NumberOfIterations, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToThicken);
    }

    [ComImport, Guid("A34D7C26-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderFontCharactersClass))]
    public interface StringReaderFontCharacters : IStringReaderFontCharacters {
    }

    [ComImport, Guid("A34D7C24-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderFont {
        [DispId(6)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawFontOperationConstants Operation);

        /// <summary>
        /// Inquire and Control share one enum and exchange values as VARIANTs. The managed type of
        /// ControlValue (int, double or string) decides the VARIANT type the native side receives.
        /// Inquire's boxed result must be cast or converted by the caller.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In()] StrFontInquireAndControlConstants ParamToInquire);

        [DispId(8)]
        void Control([In()] StrFontInquireAndControlConstants ControlType, [In(), MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }

    [ComImport, Guid("A34D7C24-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderFontClass))]
    public interface StringReaderFont : IStringReaderFont {
    }

    [ComImport, Guid("A34D7C22-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    [DefaultMember("Item")]
    public interface IStringReaderFonts : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderFont Item([In()] int Index);

        /// <summary>
        /// Fonts are created by Add from only a font type and removed by an integer index, whereas
        /// characters are added and removed by string.
        /// </summary>
        [DispId(2)]
        int Add([In()] StrFontTypeConstants FontType);

        [DispId(3)]
        void Remove([In()] int Index);

        [DispId(4)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawFontsOperationConstants Operation);
    }

    [ComImport, Guid("A34D7C22-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderFontsClass))]
    public interface StringReaderFonts : IStringReaderFonts {
    }

    [ComImport, Guid("A34D7C44-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    [DefaultMember("Item")]
    public interface IStringReaderResultCharacters : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderResultCharacter Item([In()] int Index);
    }

    [ComImport, Guid("A34D7C44-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderResultCharactersClass))]
    public interface StringReaderResultCharacters : IStringReaderResultCharacters {
    }

    [ComImport, Guid("A34D7C4C-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderResultString {
        [DispId(14)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawResultOperationConstants Operation);
    }

    [ComImport, Guid("A34D7C4C-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderResultStringClass))]
    public interface StringReaderResultString : IStringReaderResultString {
    }

    [ComImport, Guid("A34D7C46-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    [DefaultMember("Item")]
    public interface IStringReaderResultStrings : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderResultString Item([In()] int Index);
    }

    [ComImport, Guid("A34D7C46-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderResultStringsClass))]
    public interface StringReaderResultStrings : IStringReaderResultStrings {
    }

    [ComImport, Guid("A34D7C2A-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderResults {
        [DispId(9)]
        void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawResultsOperationConstants Operation);

        /// <summary>
        /// Get writes its output into UserArray. The caller passes a VARIANT by ref, the native
        /// side replaces it, and a SAFEARRAY left in it comes back as a managed array in the same
        /// variable.
        /// </summary>
        [DispId(10)]
        void Get([In()] StrResultTypeConstants ResultType, [In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object UserArray);

        /// <summary>
        /// The index and type arrays go in as VARIANTs, so managed arrays become SAFEARRAYs. Output
        /// returns through UserArray exactly as in Get.
        /// </summary>
        [DispId(11)]
        void GetMultiple([In(), MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In(), MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object UserArray);
    }

    [ComImport, Guid("A34D7C2A-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderResultsClass))]
    public interface StringReaderResults : IStringReaderResults {
    }

    [ComImport, Guid("A34D7C50-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpert {
        /// <summary>
        /// Both inputs are VARIANTs, so each managed array is converted to a SAFEARRAY on the way
        /// in. Analyze itself returns nothing.
        /// </summary>
        [DispId(3)]
        void Analyze([In(), MarshalAs(UnmanagedType.Struct)] object ImageArray, [In(), MarshalAs(UnmanagedType.Struct)] object UserStringArray);
    }

    [ComImport, Guid("A34D7C50-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderStringExpertClass))]
    public interface StringReaderStringExpert : IStringReaderStringExpert {
    }

    /// <summary>
    /// This interface has no DefaultMember, and Item uses DispId 2 instead of 0. As with the errors
    /// and warnings collections, indexing is therefore not the default action, and callers must
    /// call Item by name.
    /// </summary>
    [ComImport, Guid("A34D7C60-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultDetails : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultDetail Item([In()] int Index);
    }

    [ComImport, Guid("A34D7C60-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderStringExpertResultDetailsClass))]
    public interface StringReaderStringExpertResultDetails : IStringReaderStringExpertResultDetails {
    }

    [ComImport, Guid("A34D7C54-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultErrors : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultError Item([In()] int Index);
    }

    [ComImport, Guid("A34D7C54-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderStringExpertResultErrorsClass))]
    public interface StringReaderStringExpertResultErrors : IStringReaderStringExpertResultErrors {
    }

    [ComImport, Guid("A34D7C56-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringExpertResultWarnings : System.Collections.IEnumerable {
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        StringReaderStringExpertResultWarning Item([In()] int Index);
    }

    [ComImport, Guid("A34D7C56-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderStringExpertResultWarningsClass))]
    public interface StringReaderStringExpertResultWarnings : IStringReaderStringExpertResultWarnings {
    }

    [ComImport, Guid("A34D7C30-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface IStringReaderStringModel {
        /// <summary>
        /// Same inquire/control pair as the font, here at DispIds 13 and 14 with their own enum;
        /// values in and out are VARIANTs.
        /// </summary>
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Inquire([In()] StrStringModelInquireAndControlConstants ParamToInquire);

        [DispId(14)]
        void Control([In()] StrStringModelInquireAndControlConstants ControlType, [In(), MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }

    [ComImport, Guid("A34D7C30-1E12-11D9-A9DF-000E7F6DB861"), CoClass(typeof(StringReaderStringModelClass))]
    public interface StringReaderStringModel : IStringReaderStringModel {
    }

    /// <summary>
    /// Declares no members, so early-bound code can only hold and pass this object. The same holds
    /// for the three empty interfaces after it.
    /// </summary>
    [ComImport, Guid("A34D7C4A-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface StringReaderResultCharacter {
    }

    [ComImport, Guid("A34D7C62-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface StringReaderStringExpertResultDetail {
    }

    [ComImport, Guid("A34D7C5A-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface StringReaderStringExpertResultError {
    }

    [ComImport, Guid("A34D7C5C-1E12-11D9-A9DF-000E7F6DB861"), TypeLibType(4160)]
    public interface StringReaderStringExpertResultWarning {
    }
}
