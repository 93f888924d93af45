/*
 * Wraps a creatable COM object, found by the Guid below, that acts as a RalleRix._IAction and can
 * be saved to and loaded from MSXML elements. Every member is extern InternalCall, so calls pass
 * straight to the COM object.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [Guid("2C89EAB1-EA00-4ECF-92A2-FB1B104BBBC7")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAddClass : _CAdd, CAdd, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        #region "EVENT_CALLBACK_IMPL"
        /// <summary>
        /// Properties is passed in only; the bool result is produced by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);

        /// <summary>
        /// AutoCompleted is read and written back, and it defaults to false when left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
        #endregion
    }
}
