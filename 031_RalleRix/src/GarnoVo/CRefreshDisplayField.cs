/*
 * Combines _CRefreshDisplayField with XML serialization and _IAction into one COM interface, so a
 * single reference reaches all three sets of members.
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
    /// <summary>
    /// CoClass makes new CRefreshDisplayField() create CRefreshDisplayFieldClass.
    /// </summary>
    [CoClass(typeof(CRefreshDisplayFieldClass))]
    [Guid("8B834C79-49E3-50F4-B1C6-F57578EC1070")]
    [ComImport]
    public interface CRefreshDisplayField : _CRefreshDisplayField, _IXMLSerializable, _IAction
    {
    }
}
