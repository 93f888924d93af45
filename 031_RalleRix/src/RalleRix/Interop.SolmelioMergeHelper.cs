/*
 * Declares a COM interface that merges one input into another. It takes either two MSXML DOM
 * documents passed as interface pointers, or two strings that yield a merged string. Calls go to
 * the COM object behind the reference.
 */
#pragma warning disable 108, 114, 1591

namespace RalleRix
{
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("42B2B0D9-5E3A-47D7-91E9-1EC0C886704C")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CMergeHelper
    {
        
        /// <summary>
        /// Returns nothing. Both documents cross as IXMLDOMDocument2 interface pointers, so the
        /// component acts on the same DOM objects the caller holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        void MergeDesignerObjects([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 SourceDocument, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 ToMergeDocument);
        
        /// <summary>
        /// Both inputs and the result are BSTR strings; the merged text is the return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string MergeDataObjects([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Source, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToMerge);
    }
}
