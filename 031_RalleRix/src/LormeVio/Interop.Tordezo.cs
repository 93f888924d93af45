/*
 * Declares managed wrappers for COM coclasses so that .NET code can create and call them. Each
 * class is marked ComImport with a Guid, which the runtime uses as the CLSID when the class is
 * instantiated. Every method is an extern InternalCall, and the runtime forwards each call to the
 * COM object through the interfaces the class lists. The classes hold no managed state, so all
 * state lives in the COM objects. Strings cross as BSTRs and object parameters as VARIANTs, per
 * the MarshalAs attributes, and two of the classes expose a hidden enumerator member so that
 * foreach can walk them.
 */
namespace LormeVio {
    using System;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using stdole;
    using System.Runtime.CompilerServices;
    using System.CodeDom.Compiler;
    using System.Security.Permissions;
    using Microsoft.Win32;
    using System.Collections;
    using System.Reflection;
    
    
    /// <summary>
    /// TypeLibType value 2 is the FCanCreate flag, so the type library marks this coclass as
    /// creatable. ClassInterfaceType.None means no class interface is generated, which leaves the
    /// listed interfaces as the only route by which calls reach the object.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("2166D7C0-43BC-4631-8616-CC8ED613916D")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CAscii85Class : _CAscii85, CAscii85 {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809345)]
        public virtual extern System.String ConvertHexValueToAscii85(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String HexValue);
        /// <summary>
        /// Both conversions take and return their text as BSTRs, so a null .NET string reaches the
        /// COM side as a null BSTR, not as an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809346)]
        public virtual extern System.String ConvertAscii85ValueToHex(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String Ascii85Value);
    }
    
    /// <summary>
    /// Every member takes its key as a BSTR. SetItem passes its value, and GetItem returns its
    /// result, as a VARIANT (UnmanagedType.Struct), so primitives, strings and COM objects can all
    /// cross through the same parameter.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("28C3D41C-55F4-495C-AEAC-C126B7143FA2")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CCacheClass : _CCache, CCache {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void SetItem(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String Key, 
                        [MarshalAs(UnmanagedType.Struct), In()] System.Object Value);
        /// <summary>
        /// A VARIANT return arrives as a boxed primitive, a string, a runtime callable wrapper for
        /// a COM object, or null for an empty VARIANT, so callers must test or cast the result
        /// before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809349)]
        public virtual extern System.Object GetItem([MarshalAs(UnmanagedType.BStr), In()] System.String Key);
        /// <summary>
        /// Boolean returns here carry no MarshalAs, so the default COM interop marshaling applies
        /// and the value crosses as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern System.Boolean IsObjectItem([MarshalAs(UnmanagedType.BStr), In()] System.String Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern System.Boolean RemoveItem([MarshalAs(UnmanagedType.BStr), In()] System.String Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern System.Boolean ItemExists([MarshalAs(UnmanagedType.BStr), In()] System.String Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern void Clear();
    }
    
    /// <summary>
    /// Unlike the other classes, this one carries no TypeLibType attribute. Its GetEnumerator has
    /// DispId -4, the standard DISPID_NEWENUM. EnumeratorToEnumVariantMarshaler wraps the
    /// IEnumVARIANT the object returns as an IEnumerator, which is what lets the class implement
    /// IEnumerable. TypeLibFunc 64 is FHidden, which keeps that member out of object browsers.
    /// </summary>
    [Guid("513E13D8-7017-484C-81E9-5FB722CE9B4F")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CClipFormatsClass : _CClipFormats, CClipFormats, IEnumerable {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50" +
            "a3a")]
        [DispId(-4)]
        [TypeLibFunc(((System.Int16)(64)))]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Formats are identified by Int32 codes passed by value, and Present and GetName both take
        /// the same code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern System.Boolean Present([In()] System.Int32 nFmt);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809348)]
        public virtual extern System.String GetName([In()] System.Int32 nFmt);
    }
    
    /// <summary>
    /// DispId(0) on GetText is DISPID_VALUE, the default member for late-bound COM callers.
    /// DefaultMember("GetText") mirrors this for reflection-based .NET callers, so reading the
    /// object as a value yields its text.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("BE4BC75E-6CC2-48AB-A376-9D529253214A")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("GetText")]
    [ComImport()]
    public class CClipboardClass : _CClipboard, CClipboard {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern System.Boolean Clear();
        /// <summary>
        /// When Format is omitted, DefaultParameterValue supplies 2. SetData declares the same
        /// default, so a get and a set that both omit the argument use the same format.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809349)]
        public virtual extern StdPicture GetData([Optional(), DefaultParameterValue(2), In()] System.Int32 Format);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern System.Boolean GetFormat([In()] System.Int32 Format);
        /// <summary>
        /// Formats is marshaled as a SAFEARRAY of VARIANTs in both directions and passed by ref.
        /// The callee can therefore replace the array, and the caller should read Formats again
        /// after the call instead of keeping its old reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern System.Int32 GetPriorityFormat(
                        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT), In(), Out()] ref System.Object[] Formats);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0)]
        public virtual extern System.String GetText();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern System.Boolean SetData(
                        [MarshalAs(UnmanagedType.Interface), In()] StdPicture NewVal, 
                        [Optional(), DefaultParameterValue(2), In()] System.Int32 Format);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern System.Boolean SetText([MarshalAs(UnmanagedType.BStr), In()] System.String NewVal);
    }
    
    /// <summary>
    /// Values cross as BSTR text or Int32, except DecToBin's input and BinToDec's result, which are
    /// VARIANTs. For those two, a caller can pass any numeric type and must unbox what comes back.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("0878BF5C-C49C-4B50-A3AB-6B6D59D7BC7D")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CConversionClass : _CConversion, CConversion {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809344)]
        public virtual extern System.String DecToBin(
                        [MarshalAs(UnmanagedType.Struct), In()] System.Object Value, 
                        [In()] System.Int32 MaxPower, 
                        [In()] System.Boolean SignValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(1610809345)]
        public virtual extern System.Object BinToDec(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String Value, 
                        [In()] System.Boolean SignValue);
        /// <summary>
        /// LongToBase24 and LongToBase take the number as an Int32 passed by value, and
        /// Base24ToLong returns one. Values outside the Int32 range therefore cannot pass through
        /// these members, only through the VARIANT or string-based ones.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809346)]
        public virtual extern System.String LongToBase24([In()] System.Int32 Value, [In()] System.Int32 MinLength);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern System.Int32 Base24ToLong([MarshalAs(UnmanagedType.BStr), In()] System.String Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809348)]
        public virtual extern System.String LongToBase(
                        [In()] System.Int32 Value, 
                        [In()] System.Int32 Base);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809349)]
        public virtual extern System.String BinaryToAscii(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String Binary, 
                        [In()] System.Boolean SignValues);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809350)]
        public virtual extern System.String AsciiToBinary([MarshalAs(UnmanagedType.BStr), In()] System.String Ascii);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809351)]
        public virtual extern System.String MapHexToBase24Pairs(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String HexValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809352)]
        public virtual extern System.String MapBase24ToHexPairs([MarshalAs(UnmanagedType.BStr), In()] System.String Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern System.Int32 GetCheckDigit([MarshalAs(UnmanagedType.BStr), In()] System.String Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809354)]
        public virtual extern System.String Base24ToBin([MarshalAs(UnmanagedType.BStr), In()] System.String Base24Value);
        /// <summary>
        /// When UseCheckDigit is omitted, DefaultParameterValue supplies false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809355)]
        public virtual extern System.String Base24ToBinEx(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String Base24Value, 
                        [Optional(), DefaultParameterValue(false), In()] System.Boolean UseCheckDigit);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809356)]
        public virtual extern System.String BinToBase24([MarshalAs(UnmanagedType.BStr), In()] System.String BinValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809357)]
        public virtual extern System.String BinToBase24Ex(
                        [MarshalAs(UnmanagedType.BStr), In()] System.String BinValue, 
                        [Optional(), In()] System.Boolean UseCheckDigit);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809358)]
        public virtual extern System.String BinToHex([MarshalAs(UnmanagedType.BStr), In()] System.String BinValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809359)]
        public virtual extern System.String HexToBin([MarshalAs(UnmanagedType.BStr), In()] System.String HexValue);
    }
    
    /// <summary>
    /// AddTextbox takes its control as an IDispatch passed by ref. Any late-bindable object can be
    /// supplied, and the callee may replace the reference the caller holds, so the variable should
    /// be read again after the call.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("CAFCB8EC-62CE-49BC-B53D-52A37F4F22CB")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFieldBinderClass : _CFieldBinder, CFieldBinder {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        public virtual extern void AddTextbox([MarshalAs(UnmanagedType.IDispatch), In(), Out()] ref System.Object TextBox);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        public virtual extern void Unhook();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern System.Boolean AreFieldsCompleted();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void ClearText();
        /// <summary>
        /// Separator is optional, and callers that omit it get the empty-string
        /// DefaultParameterValue declared on the parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809348)]
        public virtual extern System.String JoinText(
                        [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] System.String Separator);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern void SetText([MarshalAs(UnmanagedType.BStr), In()] System.String Text);
    }
    
    /// <summary>
    /// Enumerates the same way as CClipFormatsClass, through a hidden DISPID_NEWENUM member
    /// marshaled to IEnumerator. Its lookup and creation members return CFormAdvFeature interface
    /// pointers, which arrive as runtime callable wrappers sharing the COM object's identity.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("320802C4-F41B-47B2-9B1D-C202E758B074")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CFormAdvFeaturesClass : _CFormAdvFeatures, CFormAdvFeatures, IEnumerable {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50" +
            "a3a")]
        [DispId(-4)]
        [TypeLibFunc(((System.Int16)(64)))]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809346)]
        public virtual extern CFormAdvFeature FindItem([MarshalAs(UnmanagedType.BStr), In()] System.String Key);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809347)]
        public virtual extern CFormAdvFeature Add();
        /// <summary>
        /// Every parameter is optional. The string parameters default to the empty string, Visible
        /// and Enabled default to true, and the other flags default to false. PictureBase carries
        /// IDispatchConstant, which marks its default as an IDispatch constant rather than a
        /// literal value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809348)]
        public virtual extern CFormAdvFeature CreateFormAdvFeature(
                        [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] System.String Key, 
                        [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] System.String Text, 
                        [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] System.String Value, 
                        [Optional(), DefaultParameterValue(true), In()] System.Boolean Visible, 
                        [Optional(), DefaultParameterValue(true), In()] System.Boolean Enabled, 
                        [Optional(), DefaultParameterValue(false), In()] System.Boolean Checked, 
                        [Optional(), DefaultParameterValue(false), In()] System.Boolean Highlighted, 
                        [MarshalAs(UnmanagedType.BStr), Optional(), DefaultParameterValue(""), In()] System.String Shortcut, 
                        [Optional(), DefaultParameterValue(false), In()] System.Boolean IsSeparator, 
                        [MarshalAs(UnmanagedType.Interface), IDispatchConstant(), Optional(), In()] StdPicture PictureBase);
        /// <summary>
        /// The feature to insert is passed as an interface pointer, and Before is an Int32 position
        /// passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809349)]
        public virtual extern CFormAdvFeature Insert(
                        [MarshalAs(UnmanagedType.Interface), In()] CFormAdvFeature FormAdvFeature, 
                        [In()] System.Int32 Before);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern void AddFormAdvFeature([MarshalAs(UnmanagedType.Interface), In()] CFormAdvFeature FormAdvFeature);
        /// <summary>
        /// Index is a VARIANT, so the caller may pass a value of any type. How that value is
        /// interpreted is decided by the COM object, not by this wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct), In()] System.Object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern void Clear();
    }
    
    /// <summary>
    /// Colors are declared UInt32 with ComAliasName stdole.OLE_COLOR, so they travel as OLE_COLOR
    /// values. Device contexts and bitmap or palette handles are passed as plain Int32 values.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("0A289BA1-8A1F-4611-9020-6D84CE88C62D")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CGDIUtilsClass : _CGDIUtils, CGDIUtils {
        
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809344)]
        public virtual extern StdPicture ConvertPictureColor(
                        [MarshalAs(UnmanagedType.Interface), In()] StdPicture Picture, 
                        [In()] [ComAliasName("stdole.OLE_COLOR")] UInt32 FromColor, 
                        [In()] [ComAliasName("stdole.OLE_COLOR")] UInt32 ToColor);
        /// <summary>
        /// Arguments run in this order: destination DC, position and size, then source DC and
        /// origin, then the transparent color. All but the last are Int32, so a swapped argument
        /// compiles without complaint and only misbehaves at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        public virtual extern void DrawTransparent(
                        [In()] System.Int32 DestDC, 
                        [In()] System.Int32 DestX, 
                        [In()] System.Int32 DestY, 
                        [In()] System.Int32 Width, 
                        [In()] System.Int32 Height, 
                        [In()] System.Int32 SrcDC, 
                        [In()] System.Int32 SrcX, 
                        [In()] System.Int32 SrcY, 
                        [In()] [ComAliasName("stdole.OLE_COLOR")] UInt32 TransColor);
        /// <summary>
        /// hBmp and hPal are raw handles passed as Int32, and the result comes back as a StdPicture
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809346)]
        public virtual extern StdPicture PictureFromBitmap([In()] System.Int32 hBmp, [In()] System.Int32 hPal);
    }
    
    /// <summary>
    /// WorkMode is exposed as a property through explicit SpecialName get_ and set_ accessors that
    /// share DispId 1745027072, the same way COM property get and put methods share a single
    /// dispatch id.
    /// </summary>
    [TypeLibType(((System.Int16)(2)))]
    [Guid("6F4431CA-9D70-41E4-9E02-3E43B9DC4F63")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CInternetConnectionClass : _CInternetConnection, CInternetConnection {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        [DispId(1745027072)]
        public virtual extern EWorkMode get_WorkMode();
        /// <summary>
        /// The setter takes EWorkMode by ref with In and Out. C# callers must pass a variable
        /// rather than a literal, and whatever the COM side leaves in the parameter is copied back
        /// into that variable after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName()]
        [DispId(1745027072)]
        public virtual extern void set_WorkMode([In(), Out()] ref EWorkMode p0);
    }
}
