/*
 * COM interface joining _CCustomSection with external-data, section, recordset-info and data-set
 * interfaces; new CCustomSection() creates a CCustomSectionClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ADODB;
using EvmeVio;

namespace RalleRix
{
    [CoClass(typeof(CCustomSectionClass))]
    [Guid("A268A8D6-1128-5966-82DA-85CC600222C9")]
    [ComImport]
    public interface CCustomSection : _CCustomSection, _IExternalData, _ISection, _IRecordsetInfo, _IDataSet
    {
    }
}
