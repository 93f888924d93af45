/*
 * COM interface over _CDataObjectInfo that declares nothing itself; its CoClass attribute makes
 * new CDataObjectInfo() create a CDataObjectInfoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CDataObjectInfoClass))]
    [Guid("FC2EFE02-0D7E-5222-89E3-D73F04DB6DC8")]
    [ComImport]
    public interface CDataObjectInfo : _CDataObjectInfo
    {
    }
}
