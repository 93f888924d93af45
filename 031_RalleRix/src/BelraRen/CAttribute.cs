/*
 * Declares the COM-imported CAttribute interface over _CAttribute and XML serialization; its
 * CoClass attribute makes `new CAttribute()` create CAttributeClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Microsoft.CSharp;

namespace BelraRen
{
    [CoClass(typeof(CAttributeClass))]
    [Guid("4248D766-19A4-5FD7-8128-444BF322B0DD")]
    [ComImport]
    public interface CAttribute : _CAttribute, LormeVio._IXMLSerializable
    {
    }
}
