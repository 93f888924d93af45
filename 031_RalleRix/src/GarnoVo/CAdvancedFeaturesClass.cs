/*
 * Gives .NET access to a creatable COM object, identified by the Guid below, through its action
 * and XML serialization interfaces. ClassInterfaceType.None means no class interface is generated,
 * so callers use the listed interfaces. Every extern InternalCall member forwards to the COM
 * object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("946771A5-0077-4A39-8427-2196DCFF7B36")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAdvancedFeaturesClass : _CAdvancedFeatures, CAdvancedFeatures, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// The element is passed by reference in both directions, and an element is also returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        #region "EVENT_CALLBACK_IMPL"
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);

        /// <summary>
        /// Both parameters are optional for late-bound callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);

        #endregion
    }
}
