/*
 * COM interface that holds login data: a user name, a password, a flag for whether that password
 * is already hashed, and a user type. new CLoginInfo() creates a CLoginInfoClass, and both strings
 * cross as BSTRs.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [CoClass(typeof(CLoginInfoClass))]
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("7D77235A-94DE-587F-B189-8EBC556B6B2A")]
    public interface CLoginInfo
    {
        string UserName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string Password { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        bool PasswordIsHashed { get; set; }
        UserTypeEnum UserType { get; set; }
    }
}
