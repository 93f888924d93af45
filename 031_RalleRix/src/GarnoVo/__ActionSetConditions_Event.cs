/*
 * Empty interface kept out of COM; implementers owe it no members.
 */
using System;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ActionSetConditions_Event
    {
    }
}
