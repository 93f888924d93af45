/*
 * Declares a dual COM interface for a parameter-editor parameter. It offers yes-or-no checks for
 * disconnected availability, edition, product and DBMS, a call to revert a change, a call to add a
 * value-list item from a value and a description, and four read-only properties.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [ComImport, Guid("9BD88567-C4CF-5B2A-BEFC-FE106DBFC82A"), TypeLibType(4304)]
    public interface _CParamEditorParameter
    {
        /// <summary>
        /// Explicit DispIds fix the numbers that late-bound callers use. They are not consecutive,
        /// so they must stay as written rather than be renumbered.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsAvailableDisconnected();
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RevertChange();
        /// <summary>
        /// Edition, product and DBMS checks each take one BStr and return a bool; how the string is
        /// matched is decided by the COM implementation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool HasEdition([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Edition);
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool HasProduct([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Product);
        [System.Runtime.InteropServices.DispIdAttribute(1610809390)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool HasDBMS([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string DBMS);
        /// <summary>
        /// Value and Description are passed as BStr strings by value, so the COM side cannot change
        /// the caller's strings.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddValueListItem([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Value, [In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Description);
        /// <summary>
        /// The four properties are get-only, so .NET code can read but not set them, and their
        /// vtable slots follow the methods above in declaration order. SourceValue and Value come
        /// back as object and need a type check.
        /// </summary>
        RalleRix.DataLocationEnum DataLocation { get; }
        RalleRix.ParameterSourceTypeEnum SourceType { get; }
        object SourceValue { get; }
        object Value { get; }
    }
}
