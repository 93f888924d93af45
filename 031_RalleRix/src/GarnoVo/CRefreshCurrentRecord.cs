/*
 * COM interface uniting _CRefreshCurrentRecord, _IXMLSerializable and _IAction; it declares
 * nothing itself, and new CRefreshCurrentRecord() creates CRefreshCurrentRecordClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using BelraRen;
using RalleRix;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace GarnoVo
{
    [CoClass(typeof(CRefreshCurrentRecordClass))]
    [Guid("E795E433-6E78-5640-8F8C-A12B9BBE8A0F")]
    [ComImport]
    public interface CRefreshCurrentRecord : _CRefreshCurrentRecord, _IXMLSerializable, _IAction
    {
    }
}
