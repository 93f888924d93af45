/*
 * new CCancel() creates a CCancelClass; the interface also inherits _IAction and
 * _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCancelClass))]
    [Guid("2F779B81-087C-5FD9-8A93-F8CD84E0899B")]
    [ComImport]
    public interface CCancel : _CCancel, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
