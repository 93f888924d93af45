/*
 * Enumerates base cultures with explicit values. bcUnknown is 0, so an unset value reads as
 * unknown.
 */
namespace LormeVio
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("d638cb1c-1fed-4518-9057-9183e0795a23")]
    public enum BaseCultureEnum
    {
        bcEnglish = 1,
        bcFrench = 2,
        bcSpanish = 3,
        bcUnknown = 0
    }
}
