/*
 * Although named like a plain interface, it is creatable: new IAutoTaskErrorCallBack() builds an
 * IAutoTaskErrorCallBackClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(IAutoTaskErrorCallBackClass))]
    [Guid("F3206A89-D28E-4B76-A71F-75682E3972CE")]
    [ComImport]
    public interface IAutoTaskErrorCallBack : _IAutoTaskErrorCallBack
    {
    }
}
