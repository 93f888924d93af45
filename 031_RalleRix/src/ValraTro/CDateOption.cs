using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
    /// <summary>
    /// A date period that the filter utilities offer: its value in the date list and its name.
    /// </summary>
    [ComImport]
    [Guid("6E1B2C47-9A3D-4F58-8C21-3D7B5E9A0F14")]
    [TypeLibType(4304)]
    public interface CDateOption
    {
        SyraLia.DateListEnum DateOption { get; }
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
