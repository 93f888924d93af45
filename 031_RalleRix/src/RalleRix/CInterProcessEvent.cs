/*
 * COM interface over _CInterProcessEvent that declares no members itself; the CoClass attribute
 * makes new CInterProcessEvent() create a CInterProcessEventClass instance.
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
    [CoClass(typeof(CInterProcessEventClass))]
    [Guid("CFA79C34-11A1-4A03-B76E-5614A6022219")]
    [ComImport]
    public interface CInterProcessEvent : _CInterProcessEvent
    {
    }
}
