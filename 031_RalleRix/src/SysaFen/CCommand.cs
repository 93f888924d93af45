using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
    /// <summary>
    /// A command built on a connection (CConnection.BuildCommand); OpenRecordset runs it.
    /// </summary>
    [ComImport()]
    [Guid("7D41A9C2-5B3E-4F0A-9E62-3C8B1F4D2A70")]
    public interface CCommand
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecordset OpenRecordset();
    }

    /// <summary>How a command's text is read (the ADO values).</summary>
    public enum CommandTypeEnum
    {
        adCmdText = 1,
    }

    /// <summary>Options of CConnection.Execute (the ADO values).</summary>
    public enum ExecuteOptionEnum
    {
        adExecuteNoRecords = 128,
    }
}
