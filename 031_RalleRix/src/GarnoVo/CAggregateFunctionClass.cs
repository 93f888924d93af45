/*
 * Wraps a creatable COM object, located by the Guid below, that serves as an EvmeVio._IExpression
 * and can be stored in MSXML elements. The extern InternalCall members run in the COM object, not
 * in managed code.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("7A3820FE-0CF9-4E17-9928-825D385289E0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CAggregateFunctionClass : _CAggregateFunction, CAggregateFunction, EvmeVio._IExpression, LormeVio._IXMLSerializable
    {
        #region "EVENT_CALLBACK_IMPL"
        /// <summary>
        /// The result is marshaled as a VARIANT, so the caller gets a boxed value whose type
        /// depends on the object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Evaluate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// Both section arguments are passed in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);

        #endregion

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

}
