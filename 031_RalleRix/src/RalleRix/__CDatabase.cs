/*
 * Declares the managed view of a COM dispatch interface whose ten members report connection,
 * creation, opening and update steps of a database, followed by delegate types for five of those
 * members. The interface is imported, not implemented here. The runtime routes each call through
 * IDispatch by its DispId. The delegates repeat the matching parameter lists, including the ref
 * bool parameters whose assigned value is copied back to the COM caller.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid and every DispId must equal those in the COM type library, because late-bound
    /// dispatch finds members by these numbers and not by their names or their order here.
    /// </summary>
    [ComImport, Guid("42CC251A-DCC3-4048-B15D-8C00EBBFDFD5"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CDatabase
    {
        /// <summary>
        /// PreserveSig together with InternalCall leaves the body to COM interop. Cancel is
        /// marshaled in and out, so a value the handler assigns reaches the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void BeforeConnectionClosed([In, Out] ref bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ConnectionOpened([In, Out] ref bool Result, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CLoginInfo LoginInfo);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void ConnectionClosed([MarshalAs(UnmanagedType.BStr), In] string DatabaseID);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void AfterConnectionClosed();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void Connecting([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string ServerName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void ConnectionFailed([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string ServerName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void DatabaseCreated();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void BeforeCreateDatabase([In, Out] ref bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void BeforeOpenDatabase([In, Out] ref bool Cancel, [MarshalAs(UnmanagedType.BStr), In] string ConnectionString);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void BeforeUpdateDatabase([In, Out] ref bool Cancel, [In, Out] ref bool Silent);
    }

    [ComVisible(false)]
    public delegate void __CDatabase_AfterConnectionClosedEventHandler();

    [ComVisible(false)]
    public delegate void __CDatabase_BeforeConnectionClosedEventHandler([In, Out] ref bool Cancel);

    [ComVisible(false)]
    public delegate void __CDatabase_BeforeCreateDatabaseEventHandler([In, Out] ref bool Cancel);

    /// <summary>
    /// Both flags are passed by reference, so one handler can change either value or both.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CDatabase_BeforeUpdateDatabaseEventHandler([In, Out] ref bool Cancel, [In, Out] ref bool Silent);

    [ComVisible(false)]
    public delegate void __CDatabase_DatabaseCreatedEventHandler();
}
