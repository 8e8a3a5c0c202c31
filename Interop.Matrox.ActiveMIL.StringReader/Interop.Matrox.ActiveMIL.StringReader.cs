/*
 * Declares the .NET interop layer for a COM string-reader component. Enums carry the integer
 * constants that are passed as operation, flag, result-type, mode and error values. ComImport
 * classes declare extern methods that the runtime forwards to the registered COM objects by
 * DispId. Collection classes expose Item and a hidden GetEnumerator so they can be indexed and
 * walked with foreach, while the other classes expose Draw, Inquire/Control, Get/GetMultiple and
 * Analyze. Strings cross as BSTRs, images and graphic contexts as IDispatch, and arrays or loosely
 * typed values as VARIANTs held in object parameters.
 */
namespace Matrox.ActiveMIL.StringReader {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Flag values that can be OR-ed together. The five drawing flags are single bits (1, 2, 4, 8
    /// and 16), and strResultOriginalPosition is a higher bit (0x100000), so it can be added to any
    /// of them, for example strDrawResultString | strResultOriginalPosition = 1048577.
    /// </summary>
    public enum StrDrawResultOperationConstants {
        strResultOriginalPosition = 1048576,
        strDrawResultString = 1,
        strDrawResultStringContour = 2,
        strDrawResultStringBox = 4,
        strDrawResultCharacterPosition = 16,
        strDrawResultCharacterBox = 8,
    }
    
    /// <summary>
    /// 907 shares no bit with 1048576 (0x100000), so strDrawCharacters |
    /// strCharactersOriginalPosition gives 1049483, and the component can still tell the two parts
    /// apart. The same 907/1048576 pairing recurs in the character, font and fonts draw enums
    /// further down.
    /// </summary>
    public enum StrDrawCharactersOperationConstants {
        strDrawCharacters = 907,
        strCharactersOriginalPosition = 1048576,
    }
    
    /// <summary>
    /// Uses the same numbers as StrDrawResultOperationConstants, so the flags combine the same way,
    /// for example strDrawResultsStringsBoxes | strDrawResultsCharactersBoxes = 12. This enum is
    /// the one taken by StringReaderResultsClass.Draw, and the per-string enum is taken by
    /// StringReaderResultStringClass.Draw.
    /// </summary>
    public enum StrDrawResultsOperationConstants {
        strResultsOriginalPosition = 1048576,
        strDrawResultsStrings = 1,
        strDrawResultsStringsContour = 2,
        strDrawResultsStringsBoxes = 4,
        strDrawResultsCharactersPositions = 16,
        strDrawResultsCharactersBoxes = 8,
    }
    
    /// <summary>
    /// These are negative sentinels, not bits and not a bool, so they must be passed as these exact
    /// values. Combining them with | is not meaningful: -9997 | -9999 happens to equal -9997.
    /// </summary>
    public enum StrEnableDisableConstants {
        strEnable = -9997,
        strDisable = -9999,
    }
    
    /// <summary>
    /// 21 is also the value of strStringModelTypeUserDefined and strThresholdModeUserDefined, so
    /// equal numbers in different enum types do not make those enums interchangeable.
    /// </summary>
    public enum StrFontTypeConstants {
        strFontTypeUserDefined = 21,
    }
    
    /// <summary>
    /// Taken by StringReaderFontCharactersClass.AddFromImage. The three values are the separate
    /// bits 128, 256 and 512.
    /// </summary>
    public enum StrForegroundConstants {
        strForegroundBlack = 256,
        strForegroundWhite = 128,
        strForegroundBlackOrWhite = 512,
    }
    
    /// <summary>
    /// Shares -1 with strInvalid and strInfiniteCharacterWidth. Only the parameter it is passed to
    /// decides which meaning applies.
    /// </summary>
    public enum StrInfiniteConstants {
        strInfinite = -1,
    }
    
    public enum StrNoneConstants {
        strNone = 134217728,
    }
    
    public enum StrInvalidConstants {
        strInvalid = -1,
    }
    
    /// <summary>
    /// Passed as the Reference argument of StringReaderFontCharactersClass.Normalize to choose the
    /// axis that its ReferenceSize applies to.
    /// </summary>
    public enum StrNormalizeReferenceConstants {
        strNormalizeReferenceSizeX = 1002,
        strNormalizeReferenceSizeY = 1003,
    }
    
    /// <summary>
    /// Each page is its own bit from 1 to 64, so pages combine with |, for example general | fonts
    /// = 9. strAllPropertyPages is 0xFFFFFF, which has every one of those seven bits set.
    /// </summary>
    public enum StrPropertyPagesConstants {
        strGeneralPropertyPage = 1,
        strAttributesPropertyPage = 2,
        strAdvancedPropertyPage = 4,
        strFontsPropertyPage = 8,
        strStringModelsGeneralPropertyPage = 16,
        strStringModelsPropertyPage = 32,
        strHistoryPropertyPage = 64,
        strAllPropertyPages = 16777215,
    }
    
    /// <summary>
    /// Holds only the two values 2 and 3, with no member for 0 or 1.
    /// </summary>
    public enum StrSpeedConstants {
        strSpeedMedium = 2,
        strSpeedHigh = 3,
    }
    
    /// <summary>
    /// 5120 is also the value of strStringScore and strMemory, so these numbers mean something only
    /// inside the parameter they are passed to.
    /// </summary>
    public enum StrStreamTypeConstants {
        strFile = 25,
        strMemory = 5120,
    }
    
    /// <summary>
    /// The values are codes, not bits. Interactive is 0, Errors is 1, and Warnings (306) and
    /// Default (307) sit next to each other, so OR-ing two modes would give a different code.
    /// </summary>
    public enum StrStringExpertAnalysisMode {
        strStringExpertAnalysisInteractive = 0,
        strStringExpertAnalysisDefault = 307,
        strStringExpertAnalysisErrors = 1,
        strStringExpertAnalysisWarnings = 306,
    }
    
    public enum StrStringModelTypeConstants {
        strStringModelTypeUserDefined = 21,
    }

    public enum StrStringReaderTypeConstants {
        strFeatureBased = 8192,
    }

    /// <summary>
    /// The user-defined (21), local (16777216) and local-with-resegmentation (954) values are
    /// unrelated codes, so exactly one mode is meant per value.
    /// </summary>
    public enum StrThresholdModeConstants {
        strThresholdModeUserDefined = 21,
        strThresholdModeLocal = 16777216,
        strThresholdModeLocalWithResegmentation = 954,
    }

    /// <summary>
    /// The underscore-prefixed 1000 marks the start of the range. Each named code follows in steps
    /// of one, from 1001 up to 1019.
    /// </summary>
    public enum StringReaderErrorConstants {
        _errBeginningOfStringReaderErrorCodes = 1000,
        errFontsNotAvailable = 1001,
        errStringModelsNotAvailable = 1002,
        errStringReaderInvalidType = 1003,
        errFontTypeNotSupported = 1004,
        errConstraintAlreadyExists = 1005,
        errInvalidConstraintType = 1006,
        errInvalidConstraintFontIndex = 1007,
        errInvalidForegroundValue = 1008,
        errEmptyCharacterList = 1009,
        errConstraintTypeNotAnyCharacter = 1010,
        errInvalidBaselineValue = 1011,
        errInvalidCharacterType = 1012,
        errStringExpertNotAvailable = 1013,
        errStringReaderImageArray = 1014,
        errStringExpertNoError = 1015,
        errStringExpertNoWarning = 1016,
        errStringExpertNoOptimization = 1017,
        errResultsNotRetrievable = 1018,
        errStringReaderStringExpertEmptyString = 1019,
    }

    /// <summary>
    /// strCharacterTypeRegular (131072) has the same value as strLetters in
    /// StrConstraintTypeConstants. The values are still separate enum types.
    /// </summary>
    public enum StrCharacterTypeConstants {
        strCharacterTypeAutoCompute = 134217729,
        strCharacterTypeRegular = 131072,
        strCharacterTypePunctuation = 1,
    }

    public enum StrDrawCharacterOperationConstants {
        strDrawCharacter = 907,
        strCharacterOriginalPosition = 1048576,
    }

    public enum StrDrawFontOperationConstants {
        strDrawFontCharacters = 907,
        strFontOriginalPosition = 1048576,
    }

    public enum StrDrawFontsOperationConstants {
        strDrawFontsCharacters = 907,
        strFontsOriginalPosition = 1048576,
    }

    /// <summary>
    /// These are multiples of 0x1000000 (1×, 2×, 3× and 4×) rather than separate bits, so they must
    /// not be combined. For example, strMinimumCharacterWidth | strMeanCharacterWidth = 50331648,
    /// which is strMaximumCharacterWidth.
    /// </summary>
    public enum StrFontSpaceWidthConstants {
        strMinimumCharacterWidth = 16777216,
        strMeanCharacterWidth = 33554432,
        strMaximumCharacterWidth = 50331648,
        strQuarterMaximumCharacterWidth = 67108864,
        strInfiniteCharacterWidth = -1,
    }

    /// <summary>
    /// Combined sets are the bitwise OR of simpler ones. strLetters 0x20000 | strDigits 0x40000 =
    /// 0x60000 = strLettersAndDigits. strUppercaseLetters 0x30000 | strDigits = 0x70000 = 458752.
    /// strLowercaseLetters 0x28000 | strDigits = 0x68000 = 425984.
    /// </summary>
    public enum StrConstraintTypeConstants {
        strAnyCharacter = 285212672,
        strLetters = 131072,
        strDigits = 262144,
        strUppercaseLetters = 196608,
        strLowercaseLetters = 163840,
        strLettersAndDigits = 393216,
        strUppercaseAndDigits = 458752,
        strLowercaseAndDigits = 425984,
    }

    /// <summary>
    /// strIndexAll (0x40000000) and strIndexGeneral (0x20000000) are single bits. They are distinct
    /// from strDefault (0x10000000) and strNone (0x8000000), so none of these four overlap.
    /// </summary>
    public enum StrIndexConstants {
        strIndexAll = 1073741824,
        strIndexGeneral = 536870912,
    }

    /// <summary>
    /// The only member is 0. Any other parameter id has to be passed as an integer cast to this
    /// enum type.
    /// </summary>
    public enum StrStringModelInquireAndControlConstants {
        strStringModelNotApplicable = 0,
    }

    public enum StrFontInquireAndControlConstants {
        strFontNotApplicable = 0,
    }

    public enum StrInquireAndControlConstants {
        strNotApplicable = 0,
    }

    /// <summary>
    /// ASCII is 1 and Unicode is 2, as separate codes.
    /// </summary>
    public enum StrCharacterEncodingTypeConstants {
        strCharacterEncodingAscii = 1,
        strCharacterEncodingUnicode = 2,
    }

    /// <summary>
    /// Passed as ResultType to StringReaderResultsClass.Get. The codes are not bits. Each Reverse
    /// value is its Forward value plus 16, for example strAForward 16385 and strAReverse 16401. The
    /// A–F forward values run 16385 to 16390.
    /// </summary>
    public enum StrResultTypeConstants {
        strCharNumber = 32,
        strContextID = 4112,
        strStringNumber = 74,
        strText = 16,
        strTextSize = 17,
        strTimeoutEnd = 10,
        strFormattedStringSize = 792,
        strStringAllocSizeByte = 591,
        strStringAngle = 87,
        strStringAspectRatio = 505,
        strCharAngle = 794,
        strSkewAngle = 795,
        strForegroundPixelValue = 4,
        strStringCharScoreMax = 589,
        strStringCharScoreMin = 588,
        strStringModelIndex = 585,
        strStringPositionX = 586,
        strStringPositionY = 587,
        strStringScale = 502,
        strStringScore = 5120,
        strStringSize = 40,
        strCharAspectRatio = 787,
        strCharConsecutiveSpace = 791,
        strCharFont = 785,
        strCharHomogeneityScore = 788,
        strCharIndex = 790,
        strCharPositionX = 6,
        strCharPositionY = 7,
        strCharScale = 786,
        strCharScore = 5,
        strCharSimilarityScore = 789,
        strCharValue = 815,
        strAForward = 16385,
        strAReverse = 16401,
        strBForward = 16386,
        strBReverse = 16402,
        strCForward = 16387,
        strCReverse = 16403,
        strDForward = 16388,
        strDReverse = 16404,
        strEForward = 16389,
        strEReverse = 16405,
        strFForward = 16390,
        strFReverse = 16406,
    }

    public enum StrDefaultConstants {
        strDefault = 268435456,
    }

    /// <summary>
    /// ComImport with this Guid lets new StringReaderFontCharacterClass() create the COM object
    /// through that class id. ClassInterfaceType.None means no class interface is generated, so
    /// calls go through the implemented interfaces.
    /// </summary>
    [Guid("A34D7C29-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderFontCharacterClass : IStringReaderFontCharacter, StringReaderFontCharacter {
        /// <summary>
        /// InternalCall with no body makes the runtime dispatch the call to the COM object.
        /// ImageOrGraphicContext must be an object that can be marshalled as IDispatch, and
        /// Operation is sent as its integer value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawCharacterOperationConstants Operation);
    }
    
    /// <summary>
    /// Wraps a COM collection of font characters. DefaultMember("Item") makes Item the default
    /// member for late-bound callers, while C# code calls Item(index) explicitly.
    /// </summary>
    [Guid("A34D7C27-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class StringReaderFontCharactersClass : IStringReaderFontCharacters, StringReaderFontCharacters, System.Collections.IEnumerable {
        /// <summary>
        /// DispId -4 is the standard new-enum id. The custom marshaler turns the returned COM
        /// IEnumVARIANT into an IEnumerator, which is what allows foreach over the collection.
        /// FHidden keeps it out of type-library browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 0 is the standard value id that pairs with the DefaultMember attribute. The
        /// element comes back as a COM interface pointer wrapped as StringReaderFontCharacter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern StringReaderFontCharacter Item([In()] int Index);
        
        /// <summary>
        /// SourceImage travels as IDispatch, Foreground as one of the StrForegroundConstants codes,
        /// and CharacterToAdd as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void AddFromImage([In(), MarshalAs(UnmanagedType.IDispatch)] object SourceImage, [In()] StrForegroundConstants Foreground, [In(), MarshalAs(UnmanagedType.BStr)] string CharacterToAdd);
        
        /// <summary>
        /// FontName and CharactersToAdd are marshalled as BSTRs, and Size is passed as a plain
        /// 32-bit integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void AddFromSystemFont([In(), MarshalAs(UnmanagedType.BStr)] string FontName, [In()] int Size, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToAdd);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawCharactersOperationConstants Operation);
        
        /// <summary>
        /// Reference selects the X or Y size code from StrNormalizeReferenceConstants, and
        /// ReferenceSize gives the size for that axis. CharactersToNormalize is a BSTR naming the
        /// characters to process.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Normalize([In()] StrNormalizeReferenceConstants Reference, [In()] int ReferenceSize, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToNormalize);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Remove([In(), MarshalAs(UnmanagedType.BStr)] string CharactersToRemove);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void Sort([In()] bool Ascending, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToSort);
        
        /// <summary>
        /// NumberOfIterations is passed through unchanged as an int. The string names the
        /// characters to thicken.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Thicken([In()] int NumberOfIterations, [In(), MarshalAs(UnmanagedType.BStr)] string CharactersToThicken);
    }
    
    /// <summary>
    /// Inquire returns a VARIANT unboxed into object, so the caller has to cast the result. Control
    /// takes its value as a VARIANT built from whatever object is passed.
    /// </summary>
    [Guid("A34D7C25-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderFontClass : IStringReaderFont, StringReaderFont {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawFontOperationConstants Operation);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In()] StrFontInquireAndControlConstants ParamToInquire);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Control([In()] StrFontInquireAndControlConstants ControlType, [In(), MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }
    
    /// <summary>
    /// Collection of fonts with the same default-member and enumeration plumbing as the font
    /// character collection. It also has Add, which returns an int, and Remove, which takes an int
    /// index.
    /// </summary>
    [Guid("A34D7C23-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class StringReaderFontsClass : IStringReaderFonts, StringReaderFonts, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern StringReaderFont Item([In()] int Index);
        
        /// <summary>
        /// FontType is sent as its integer code, currently strFontTypeUserDefined (21). The int the
        /// component returns is passed back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int Add([In()] StrFontTypeConstants FontType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In()] int Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawFontsOperationConstants Operation);
    }
    
    /// <summary>
    /// This result collection only reads: it offers enumeration and Item, with no methods to add or
    /// remove items.
    /// </summary>
    [Guid("A34D7C45-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class StringReaderResultCharactersClass : IStringReaderResultCharacters, StringReaderResultCharacters, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern StringReaderResultCharacter Item([In()] int Index);
    }
    
    [Guid("A34D7C4D-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderResultStringClass : IStringReaderResultString, StringReaderResultString {
        /// <summary>
        /// Operation is a StrDrawResultOperationConstants value, so flags may be OR-ed as described
        /// on that enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawResultOperationConstants Operation);
    }
    
    /// <summary>
    /// Read-only collection of result strings, indexed through Item (DispId 0) and enumerated
    /// through the new-enum GetEnumerator.
    /// </summary>
    [Guid("A34D7C47-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("Item")]
    [ComImport()]
    public class StringReaderResultStringsClass : IStringReaderResultStrings, StringReaderResultStrings, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0)]
        public virtual extern StringReaderResultString Item([In()] int Index);
    }
    
    /// <summary>
    /// Gives access to read results. Draw renders them, Get fills a caller-supplied VARIANT with
    /// one result type, and GetMultiple fills one VARIANT for several index and type pairs.
    /// </summary>
    [Guid("A34D7C2B-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderResultsClass : IStringReaderResults, StringReaderResults {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void Draw([In(), MarshalAs(UnmanagedType.IDispatch)] object ImageOrGraphicContext, [In()] StrDrawResultsOperationConstants Operation);
        
        /// <summary>
        /// UserArray is an in/out VARIANT. The value passed goes to the component, and after the
        /// call the variable holds whatever the component wrote back, so callers read the result
        /// from that variable rather than from a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void Get([In()] StrResultTypeConstants ResultType, [In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object UserArray);
        
        /// <summary>
        /// ResultIndexArray and ResultTypeArray are sent only in, each as a VARIANT. UserArray is
        /// the one in/out argument and receives the output.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void GetMultiple([In(), MarshalAs(UnmanagedType.Struct)] object ResultIndexArray, [In(), MarshalAs(UnmanagedType.Struct)] object ResultTypeArray, [In(), Out(), MarshalAs(UnmanagedType.Struct)] ref object UserArray);
    }
    
    [Guid("A34D7C51-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderStringExpertClass : IStringReaderStringExpert, StringReaderStringExpert {
        /// <summary>
        /// Both arrays are passed in as VARIANTs and nothing is returned, so any outcome has to be
        /// read through other members of the object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Analyze([In(), MarshalAs(UnmanagedType.Struct)] object ImageArray, [In(), MarshalAs(UnmanagedType.Struct)] object UserStringArray);
    }
    
    /// <summary>
    /// Unlike the other collections, Item here has DispId 2 and the class has no DefaultMember
    /// attribute, so Item is not the default member.
    /// </summary>
    [Guid("A34D7C61-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderStringExpertResultDetailsClass : IStringReaderStringExpertResultDetails, StringReaderStringExpertResultDetails, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        public virtual extern StringReaderStringExpertResultDetail Item([In()] int Index);
    }
    
    /// <summary>
    /// Same shape as the details collection: a hidden enumerator plus Item at DispId 2, with no
    /// default member.
    /// </summary>
    [Guid("A34D7C55-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderStringExpertResultErrorsClass : IStringReaderStringExpertResultErrors, StringReaderStringExpertResultErrors, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        public virtual extern StringReaderStringExpertResultError Item([In()] int Index);
    }
    
    /// <summary>
    /// Same shape as the errors collection: a hidden enumerator plus Item at DispId 2, with no
    /// default member.
    /// </summary>
    [Guid("A34D7C57-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderStringExpertResultWarningsClass : IStringReaderStringExpertResultWarnings, StringReaderStringExpertResultWarnings, System.Collections.IEnumerable {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        public virtual extern StringReaderStringExpertResultWarning Item([In()] int Index);
    }
    
    /// <summary>
    /// Inquire and Control follow the same VARIANT pattern as StringReaderFontClass, keyed by
    /// StrStringModelInquireAndControlConstants, whose only member is 0.
    /// </summary>
    [Guid("A34D7C31-1E12-11D9-A9DF-000E7F6DB861")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class StringReaderStringModelClass : IStringReaderStringModel, StringReaderStringModel {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Inquire([In()] StrStringModelInquireAndControlConstants ParamToInquire);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void Control([In()] StrStringModelInquireAndControlConstants ControlType, [In(), MarshalAs(UnmanagedType.Struct)] object ControlValue);
    }
}
