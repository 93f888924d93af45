/*
 * COM interface joining _CDatabaseCleaner with LormeVio._ISyncAction; new CDatabaseCleaner()
 * creates a CDatabaseCleanerClass through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CDatabaseCleanerClass))]
    [Guid("2905AA65-17FC-59C7-A57B-BB8441A9C229")]
    [ComImport]
    public interface CDatabaseCleaner : _CDatabaseCleaner, LormeVio._ISyncAction
    {
    }
}
