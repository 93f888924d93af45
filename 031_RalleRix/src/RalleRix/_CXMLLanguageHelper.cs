/*
 * COM contract for language-tagged XML text, with every string crossing as a BSTR. Callers send
 * text and get back extracted or converted text, validation results, or a language tag looked up
 * by ID, data location and project. Member order fixes the interface's slot layout, so reordering
 * members breaks calls into the COM object.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("F893E104-3B87-4B50-B199-2A29F1D3936F")]
    public interface _CXMLLanguageHelper
    {
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetTextFromComposedXML([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ConvertStringToValidXML([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool Validate([In, MarshalAs(UnmanagedType.BStr)] string Value, [In] bool ValidateWithDatabase = false);
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetLangTag([In] int ID, [In] DataLocationEnum Location, [In, MarshalAs(UnmanagedType.BStr)] string Project);
        /// <summary>
        /// Contrl is passed by reference as an IDispatch pointer, so the callee may hand back a
        /// different object in it.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        bool SetEmptyLangTag([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Contrl, [In] bool ReplaceOldXMLTag = false);
        /// <summary>
        /// The result comes back as a VARIANT, so callers must check its runtime type before using
        /// it.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object DoFullValidation([In, MarshalAs(UnmanagedType.BStr)] string Value, [In] bool UserMsgBox = true);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetValidXmlText([In, MarshalAs(UnmanagedType.BStr)] string Value);
    }
}
