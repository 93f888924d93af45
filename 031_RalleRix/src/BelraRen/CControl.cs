/*
 * Declares the COM-imported CControl interface. It combines _CControl with event-listener,
 * property-bag callback and XML-serialization interfaces, so one reference reaches all of them.
 * Its CoClass attribute makes `new CControl()` create CControlClass.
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
    [CoClass(typeof(CControlClass))]
    [Guid("1E8AE9DF-34E9-4FE4-9899-9AD7A5CCF55F")]
    [ComImport]
    public interface CControl : _CControl, _IEventListener, IPropertyBagWrapperCallback, _IXMLSerializable
    {
    }
}
