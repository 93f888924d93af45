/*
 * Declares the hidden dual COM interface exposed by the registry entries collection class. Its
 * members and dispatch ids match those of the class, so early-bound calls go through the vtable in
 * declaration order and late-bound calls go through these ids.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Collections;

namespace DynaRegistry
{
    [Guid("9696D14A-E220-4084-8F3D-C1AF9385C3BB"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [ComImport]
    public interface _CRegistryEntries : IEnumerable
    {
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRegistryEntry Add();

        /// <summary>
        /// Struct marshals the return value and the Index argument of Remove as VARIANTs.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object AddRegistryEntry([MarshalAs(UnmanagedType.Interface), In] CRegistryEntry RegistryEntry);

        [DispId(1610809349)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

        /// <summary>
        /// This method is redeclared with new so that its COM slot carries the standard enumerator
        /// dispatch id and the enumerator marshaler, instead of the plain IEnumerable signature.
        /// </summary>
        [TypeLibFunc((short)64), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
