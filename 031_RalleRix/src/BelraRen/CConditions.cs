/*
 * Declares the COM-imported CConditions collection interface. It adds context and
 * XML-serialization interfaces, and because it inherits IEnumerable, foreach can iterate it. Its
 * CoClass attribute makes `new CConditions()` create CConditionsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.CodeDom.Compiler;
using System.Collections;
using System.ComponentModel;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Security.Permissions;
using System.Windows.Forms;
using EvmeVio;
using LormeVio;
using MSXML2;
using Win;
using VelviDex;
using RalleRix;
using EvlaRio;
using olelib;

namespace BelraRen
{
    [CoClass(typeof(CConditionsClass))]
    [Guid("28BAF67A-E81E-4A0F-8F3B-757DD862B4BD")]
    [ComImport]
    public interface CConditions : _CConditions, _IContext, _IXMLSerializable, IEnumerable
    {
    }
}
