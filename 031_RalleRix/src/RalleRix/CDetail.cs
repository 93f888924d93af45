/*
 * COM interface uniting _CDetail with six more interfaces: section config, sub-section, event
 * source, section, recordset info and data set. new CDetail() creates a CDetailClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CDetailClass))]
    [Guid("3033034A-6F3B-546D-B142-5C1D1FC7BAB6")]
    [ComImport]
    public interface CDetail : _CDetail, EvmeVio._ISectionConfig, _ISubSection, _IEventSource, EvmeVio._ISection, _IRecordsetInfo, EvmeVio._IDataSet
    {
    }
}
