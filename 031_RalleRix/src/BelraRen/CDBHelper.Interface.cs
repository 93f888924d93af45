/*
 * Declares the COM-imported CDBHelper interface; its CoClass attribute makes `new CDBHelper()`
 * create CDBHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CDBHelperClass))]
    [Guid("4A729405-0D21-44A7-8168-FB9D32EAAB00")]
    [ComImport]
    public interface CDBHelper : _CDBHelper
    {
    }
}
