/*
 * COM interface joining _CEvent with XML serialization; new CEvent() creates a CEventClass, and
 * that class's Clone returns another CEvent.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CEventClass))]
    [Guid("C0D4066D-09F2-4BA0-9D86-9238FABE174B")]
    [ComImport]
    public interface CEvent : _CEvent, LormeVio._IXMLSerializable
    {
    }
}
