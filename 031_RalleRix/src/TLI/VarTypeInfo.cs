/*
 * IDispatch interface with two read-only properties, VarType at DispId 6 and TypeInfo at DispId 1;
 * they bind by those ids, not by declaration order.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    [ComImport, Guid("5D32E22C-6157-556C-8719-4F63C9F6748A"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface VarTypeInfo
    {
        [DispId(6)]
        TliVarType VarType { get; }
        [DispId(1)]
        TypeInfo TypeInfo { get; }
    }
}
