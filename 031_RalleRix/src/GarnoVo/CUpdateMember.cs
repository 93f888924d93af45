/*
 * Joins _CUpdateMember with _IXMLSerializable, _IAction and _IContext into one COM interface that
 * declares no members of its own.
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
    /// Because of CoClass, new CUpdateMember() instantiates CUpdateMemberClass.
    /// </summary>
    [CoClass(typeof(CUpdateMemberClass))]
    [Guid("1578ACE9-BF97-5BE0-8A04-394D659C0B5A")]
    [ComImport]
    public interface CUpdateMember : _CUpdateMember, _IXMLSerializable, _IAction, _IContext
    {
    }
}
