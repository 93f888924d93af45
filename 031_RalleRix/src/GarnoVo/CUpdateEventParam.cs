/*
 * COM interface for CUpdateEventParamClass, whose members all come from _CUpdateEventParam, XML
 * serialization and _IAction; it adds nothing itself.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Collections;
using System.Windows.Forms;
using RalleRix;
using BelraRen;
using MSXML2;
using LormeVio;
using EvmeVio;

namespace GarnoVo
{
    /// <summary>
    /// With CoClass, new CUpdateEventParam() creates the coclass and hands back this interface.
    /// </summary>
    [CoClass(typeof(CUpdateEventParamClass))]
    [Guid("381B6DE5-BA39-5EC2-A98E-027E35D331C9")]
    [ComImport]
    public interface CUpdateEventParam : _CUpdateEventParam, _IXMLSerializable, _IAction
    {
    }
}
