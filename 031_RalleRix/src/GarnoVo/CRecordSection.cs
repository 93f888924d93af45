/*
 * Empty COM interface over _CRecordSection and _IXMLSerializable, with no _IAction; new
 * CRecordSection() creates CRecordSectionClass via the CoClass attribute.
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
    [CoClass(typeof(CRecordSectionClass))]
    [Guid("934098E7-5683-5180-8274-78B5CE2D0BD3")]
    [ComImport]
    public interface CRecordSection : _CRecordSection, _IXMLSerializable
    {
    }
}
