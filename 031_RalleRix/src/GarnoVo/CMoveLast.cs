/*
 * Joins _CMoveLast with XML serialization and _IAction so one reference reaches all three; new
 * CMoveLast() creates CMoveLastClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CMoveLastClass))]
    [Guid("A4847C88-D762-5403-8ABA-24F52ED3114D")]
    [ComImport]
    public interface CMoveLast : _CMoveLast, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
