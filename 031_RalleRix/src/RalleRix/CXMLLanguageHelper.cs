/*
 * Lets new CXMLLanguageHelper() create a CXMLLanguageHelperClass instance whose members all come
 * from _CXMLLanguageHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CXMLLanguageHelperClass))]
    [Guid("F893E104-3B87-4B50-B199-2A29F1D3936F")]
    [ComImport]
    public interface CXMLLanguageHelper : _CXMLLanguageHelper
    {
    }
}
