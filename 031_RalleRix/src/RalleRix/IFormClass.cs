/*
 * Wraps a COM form object whose one call, QueryUnload, takes Cancel by reference so the COM side
 * can write back a value for the caller to read after the call.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("559D7E3B-A046-4533-8BFE-D526EE3F7B80")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IFormClass : _IForm, IForm
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern void QueryUnload([In, Out] ref short Cancel);
    }
}
