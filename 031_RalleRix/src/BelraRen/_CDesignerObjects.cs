/*
 * Declares the COM view of a collection of designer objects, so managed code can call it through a
 * dual dispatch interface. The runtime forwards every call to the COM object, and nothing here has
 * a managed body. Count and the indexer read the collection, Add, Remove and Clear change it, and
 * GetEnumerator lets foreach walk it. The other methods take a designer object, and two of them
 * also take a section, and answer queries about that object.
 */
using System;
using System.Collections;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BelraRen
{
    [Guid("E2D67C17-4D00-44FA-A1B9-E78A0B0AE78F")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CDesignerObjects : IEnumerable
    {
        int Count { get; }
        /// <summary>
        /// The index is typed object, so it crosses as a VARIANT and the caller may pass any key
        /// kind the COM collection accepts.
        /// </summary>
        global::BelraRen._IDesignerObject this[object Index] { get; }
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        void Add([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref _IDesignerObject Item);
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030004)]
        void Remove([In] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new hides IEnumerable.GetEnumerator so that foreach
        /// reaches this COM entry.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVari" +
            "antMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken" +
            "=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030005)]
        void Clear();
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUniqueObjectName([In] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        _IDesignerObject ExtendForm([In] [MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030008)]
        bool HasRelatedForms([In] [MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection GetRelatedForms([In] [MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool StopAtFirst);
        
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(0x6003000A)]
        bool IsAvailable([In] [MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
    }
}
