/*
 * Lets new ISyncMultiStepActionEx() create ISyncMultiStepActionExClass; all members come from
 * _ISyncMultiStepActionEx.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISyncMultiStepActionExClass))]
    [Guid("483B5E79-BB06-45A3-8DFA-083501D034D6")]
    [ComImport]
    public interface ISyncMultiStepActionEx : _ISyncMultiStepActionEx
    {
    }
}
