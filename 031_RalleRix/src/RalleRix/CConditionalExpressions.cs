/*
 * Makes new CConditionalExpressions() create a CConditionalExpressionsClass, usable as its own
 * interface, as XML-serializable and as an EvmeVio._IConditionalExpressions.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CConditionalExpressionsClass))]
    [Guid("24591F61-203E-5AA9-90EC-7DAEFAF4C777")]
    [ComImport]
    public interface CConditionalExpressions : _CConditionalExpressions, LormeVio._IXMLSerializable, EvmeVio._IConditionalExpressions
    {
    }
}
