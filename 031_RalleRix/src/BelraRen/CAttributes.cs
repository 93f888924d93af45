/*
 * Declares the COM-imported CAttributes collection interface. Because it inherits IEnumerable,
 * foreach can walk it, and it also exposes XML serialization. Its CoClass attribute makes `new
 * CAttributes()` create CAttributesClass.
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
    [CoClass(typeof(CAttributesClass))]
    [Guid("778623FF-5817-400C-B171-E9C70BDEB9AF")]
    [ComImport]
    public interface CAttributes : _CAttributes, _IXMLSerializable, IEnumerable
    {
    }
}
