/*
 * Wraps a COM merge helper that takes a source and a second input, given either as two MSXML
 * documents or as two strings.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("5C93F7F9-AEF9-452B-B2AD-6E305CF90736")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMergeHelperClass : _CMergeHelper, CMergeHelper {
        
        /// <summary>
        /// Both documents are passed in only and nothing is returned, so the call reports nothing
        /// back beyond what the COM side does to the document objects it is given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        public virtual extern void MergeDesignerObjects(
                        [In()] [MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 SourceDocument, 
                        [In()] [MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 ToMergeDocument);
        
        /// <summary>
        /// The string form of MergeDesignerObjects: both inputs go in as BSTRs and the result comes
        /// back as a returned string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MergeDataObjects(
                        [In()] [MarshalAs(UnmanagedType.BStr)] string Source, 
                        [In()] [MarshalAs(UnmanagedType.BStr)] string ToMerge);
    }
}
