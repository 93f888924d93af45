/*
 * COM interface uniting _CHeader with eight more interfaces: section, view, event source,
 * recordset info, sub-section, section config, external data and data set. new CHeader() creates a
 * CHeaderClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using ADODB;
using MSXML2;
using EvmeVio;

namespace RalleRix
{
    [CoClass(typeof(CHeaderClass))]
    [Guid("9ED39825-8CF4-526B-928B-4F70F39B0009")]
    [ComImport]
    public interface CHeader : _CHeader, _ISection, _IView, _IEventSource, _IRecordsetInfo, _ISubSection, _ISectionConfig, _IExternalData, _IDataSet
    {
    }
}
