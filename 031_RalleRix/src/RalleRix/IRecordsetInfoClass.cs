/*
 * Wraps a COM object with two calls forwarded by DispId. AutoLoad takes nothing and returns
 * nothing. OpenRecordsetFromStream takes an ADODB Stream as a COM interface pointer.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("757117FA-CB52-4AAB-B801-6394703B5529")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IRecordsetInfoClass : _IRecordsetInfo, IRecordsetInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        public virtual extern void AutoLoad();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern void OpenRecordsetFromStream(
            [In, MarshalAs(UnmanagedType.Interface)] ADODB.Stream Stream
        );
    }
}
