/*
 * COM contract for a company selection form. Display, which can show the form as a welcome screen,
 * returns a SelectCompanyOptionEnum value, and the form can also be hidden or closed.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("887D88D1-4F09-43B8-AA34-6DFA084596DF")]
    public interface _ISelectCompany
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        SelectCompanyOptionEnum Display([In] bool ShowAsWelcome);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        void HideForm();
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        void CloseForm();
    }
}
