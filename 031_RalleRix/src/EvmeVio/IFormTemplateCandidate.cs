/*
 * new IFormTemplateCandidate() creates an IFormTemplateCandidateClass with the members of
 * _IFormTemplateCandidate.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IFormTemplateCandidateClass))]
    [Guid("F369EEB4-03C4-44E7-8B22-060A3C2F7741")]
    [ComImport]
    public interface IFormTemplateCandidate : _IFormTemplateCandidate
    {
    }
}
