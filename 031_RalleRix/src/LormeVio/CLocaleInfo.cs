/*
 * new CLocaleInfo() creates a CLocaleInfoClass, used only through the inherited _CLocaleInfo
 * members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CLocaleInfoClass))]
    [Guid("3CAAC810-6FF5-4A5B-8982-4AA0212B84A2")]
    [ComImport]
    public interface CLocaleInfo : _CLocaleInfo
    {
    }
}
