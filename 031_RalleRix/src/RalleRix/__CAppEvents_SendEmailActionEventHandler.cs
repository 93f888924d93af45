/*
 * Handler type carrying a mail message's body, sender, recipients, copies, blind copies, subject,
 * attachments and HTML flag.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.Win32;
using System.Security.Permissions;
using System.Data;

namespace RalleRix
{
    /// <summary>
    /// All eight arguments are by reference, so a handler can rewrite any field and the caller sees
    /// the result once the call returns.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CAppEvents_SendEmailActionEventHandler([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Message, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailFrom, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailTo, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailCC, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MailBCC, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Subject, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Attachments, [In, Out] ref bool HTML);
}
