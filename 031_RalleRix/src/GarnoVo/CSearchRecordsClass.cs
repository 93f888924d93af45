/*
 * Lets .NET code create and call a native COM class, identified by the class's GUID, with every
 * call running inside that native object. The native object saves and restores itself against an
 * MSXML element through XMLSerialize and XMLDeserialize. It also acts as an action: Execute and
 * ShowEditor each take a CProperties set.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so callers reach these members
    /// only through the interfaces listed on the class.
    /// </summary>
    [ComImport]
    [TypeLibType((short)2)]
    [Guid("65011ABD-C8A6-4DB1-9435-890982092287")]
    [ClassInterface((short)0)]
    public class CSearchRecordsClass : _CSearchRecords, CSearchRecords, _IXMLSerializable, _IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
