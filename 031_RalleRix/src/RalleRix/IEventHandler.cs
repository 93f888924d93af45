/*
 * Declares a COM error and message handling contract with no CoClass, so new IEventHandler()
 * cannot be written and an implementing object has to be supplied. Member order fixes the vtable
 * slots.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("488498BB-CC5B-5DB7-88E8-6128C330E66E")]
    public interface IEventHandler
    {
        string EmailAddress { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string EmailFromAddress { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        System.Diagnostics.EventLog EventLog { get; set; }
        /// <summary>
        /// Passes the error number, its description and source location plus the line, and answers
        /// with an ErrorActionEnum value.
        /// </summary>
        ErrorActionEnum HandleError([In] int ErrorNumber, [In, MarshalAs(UnmanagedType.BStr)] string ErrorDescription, [In, MarshalAs(UnmanagedType.BStr)] string Project, [In, MarshalAs(UnmanagedType.BStr)] string Module, [In, MarshalAs(UnmanagedType.BStr)] string Procedure, [In] int ErrorLine);
        /// <summary>
        /// Omitted arguments send vbOKOnly, a null Title and an empty MessageGUID; the
        /// VbMsgBoxResult comes from the implementation.
        /// </summary>
        VBA.VbMsgBoxResult HandleMessage([In, MarshalAs(UnmanagedType.BStr)] string Prompt, [In] VBA.VbMsgBoxStyle Buttons = VBA.VbMsgBoxStyle.vbOKOnly, [In, MarshalAs(UnmanagedType.BStr)] string Title = null, [In, MarshalAs(UnmanagedType.BStr)] string MessageGUID = "");
    }
}
