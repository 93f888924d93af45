using System.Runtime.InteropServices;

namespace RalleRix
{
    /// <summary>
    /// Events the core sends to the suite's other running programs.
    /// </summary>
    [ComImport]
    [Guid("3C1E6F0A-7D42-4B8E-A1F3-5E9C2B7D4A60")]
    public interface CInterProcessEvents
    {
        void RaiseSXLUpdatedEvent([In, MarshalAs(UnmanagedType.BStr)] string Key);
    }
}
