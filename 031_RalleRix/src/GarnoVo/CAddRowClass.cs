/*
 * Declares the interop wrapper for a creatable COM object with the Guid below, usable as a
 * RalleRix._IAction and as a LormeVio._IXMLSerializable. No member has managed code; the runtime
 * forwards each call to the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [Guid("753B3CC1-C5C6-41B1-9DE2-066C5D988F7A")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAddRowClass : _CAddRow, CAddRow, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Element is passed by reference, so the object may replace the caller's element as well
        /// as read it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        #region "EVENT_CALLBACK_IMPL"

        /// <summary>
        /// Execute receives the property set in one direction only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
        #endregion
    }
}
