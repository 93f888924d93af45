using System;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ValraTro
{
    /// <summary>
    /// COM interop view of the license-check component. Start is expected before AllowConnection
    /// and the other calls, and Terminate after them. Terminate sits at a much higher DispId than
    /// the other members, so it must keep that exact id rather than follow the sequence.
    /// </summary>
    [ComImport]
    [Guid("37FFEE59-0B39-4082-BC47-C64E7ABE1B8A")]
    [TypeLibType((short)0x10d0)]
    public interface _CCSLicChk
    {
        /// <summary>
        /// Begins license checking; call before asking whether a connection is allowed.
        /// </summary>
        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Start();
        /// <summary>
        /// Returns whether a new database server connection may be opened under the current
        /// license.
        /// </summary>
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool AllowConnection();
        /// <summary>
        /// Saves last server connection to file.
        /// </summary>
        /// <param name="FilePath">Path to the file where it needs to be saved.</param>
        /// <param name="ServerName">Name of the server.</param>
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SaveLastServerConnectionToFile([In][MarshalAs(UnmanagedType.BStr)] string FilePath, [In][MarshalAs(UnmanagedType.BStr)] string ServerName);
        /// <summary>
        /// Sends broadcast identification request.
        /// </summary>
        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BroadcastServerIdentification();
        /// <summary>
        /// Ends license checking begun by Start.
        /// </summary>
        [DispId(0x60030012)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Terminate();
    }
}
