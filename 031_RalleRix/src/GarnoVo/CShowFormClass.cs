/*
 * Binds a creatable COM class to a .NET type whose members are all extern calls into the native
 * object. The object saves and restores state through an MSXML element and runs as an action over
 * a CProperties set.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [ComImport]
    [ClassInterface((short)0)]
    [Guid("836C4427-6E32-4C2B-96E0-201ACE676F7B")]
    [TypeLibType((short)2)]
    public class CShowFormClass : _CShowForm, CShowForm, _IXMLSerializable, _IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        /// <summary>
        /// AutoCompleted is in/out with a default of false, and an omitted Properties arrives as a
        /// dispatch wrapper around null, so callers may pass neither argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
