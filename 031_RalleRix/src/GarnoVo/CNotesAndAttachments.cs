/*
 * COM interface combining _CNotesAndAttachments with XML serialization and _IAction; new
 * CNotesAndAttachments() instantiates CNotesAndAttachmentsClass through the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CNotesAndAttachmentsClass))]
    [Guid("91FCC6A6-910F-5202-85EA-CE7609B2FCE7")]
    [ComImport]
    public interface CNotesAndAttachments : _CNotesAndAttachments, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
