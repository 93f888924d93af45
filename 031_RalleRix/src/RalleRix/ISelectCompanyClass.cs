/*
 * Wraps a COM object that displays a company selection and returns the chosen option as a
 * SelectCompanyOptionEnum. It has separate calls to hide its form and to close it. The
 * ShowAsWelcome flag is passed straight through to the COM side.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("F8AE04B6-5370-4752-8C83-2E0005B0D19D")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISelectCompanyClass : _ISelectCompany, ISelectCompany
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        public virtual extern SelectCompanyOptionEnum Display(
            [In] bool ShowAsWelcome
        );

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        public virtual extern void HideForm();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        public virtual extern void CloseForm();
    }
}
