/*
 * Receives the calls of the __CDatabase interface and passes each one to the matching delegate
 * field, if one has been set. Code in the same assembly creates the helper through its internal
 * constructor and fills the public delegate fields; the helper holds no other logic and keeps no
 * state between calls. Each method tests its own field, so an unset field makes that call do
 * nothing and leaves any ref arguments as the caller passed them. The m_dwCookie field is stored
 * here and set to zero at construction.
 */
#pragma warning disable 1591

namespace RalleRix
{

    /// <summary>
    /// ClassInterfaceType.None means COM is given no generated class interface, only the interfaces
    /// the class implements, such as __CDatabase; FHidden marks the type as hidden in the type
    /// library.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __CDatabase_SinkHelper : __CDatabase
    {
        /// <summary>
        /// Public and only zeroed in this class; any other reads or writes come from code outside
        /// it.
        /// </summary>
        public int m_dwCookie;

        public __CDatabase_BeforeConnectionClosedEventHandler m_BeforeConnectionClosedDelegate;

        public __CDatabase_ConnectionOpenedEventHandler m_ConnectionOpenedDelegate;

        public __CDatabase_ConnectionClosedEventHandler m_ConnectionClosedDelegate;

        public __CDatabase_AfterConnectionClosedEventHandler m_AfterConnectionClosedDelegate;

        public __CDatabase_ConnectingEventHandler m_ConnectingDelegate;

        public __CDatabase_ConnectionFailedEventHandler m_ConnectionFailedDelegate;

        public __CDatabase_DatabaseCreatedEventHandler m_DatabaseCreatedDelegate;

        public __CDatabase_BeforeCreateDatabaseEventHandler m_BeforeCreateDatabaseDelegate;

        public __CDatabase_BeforeOpenDatabaseEventHandler m_BeforeOpenDatabaseDelegate;

        public __CDatabase_BeforeUpdateDatabaseEventHandler m_BeforeUpdateDatabaseDelegate;

        /// <summary>
        /// Starts with every delegate unset and the cookie at zero, so each event method is a no-op
        /// until a delegate is assigned.
        /// </summary>
        internal __CDatabase_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeConnectionClosedDelegate = null;
            m_ConnectionOpenedDelegate = null;
            m_ConnectionClosedDelegate = null;
            m_AfterConnectionClosedDelegate = null;
            m_ConnectingDelegate = null;
            m_ConnectionFailedDelegate = null;
            m_DatabaseCreatedDelegate = null;
            m_BeforeCreateDatabaseDelegate = null;
            m_BeforeOpenDatabaseDelegate = null;
            m_BeforeUpdateDatabaseDelegate = null;
        }

        #region EventHandlers

        /// <summary>
        /// The bool is passed by ref, so a value the handler writes reaches the caller of this
        /// method; with no handler it stays unchanged.
        /// </summary>
        public void BeforeConnectionClosed(ref bool param0)
        {
            if (m_BeforeConnectionClosedDelegate != null)
            {
                m_BeforeConnectionClosedDelegate(ref param0);
            }
        }
        
        /// <summary>
        /// Both arguments are ref, so the handler may replace the bool and the CLoginInfo reference
        /// that the caller sees afterwards.
        /// </summary>
        public void ConnectionOpened(ref bool param0, ref CLoginInfo param1)
        {
            if (m_ConnectionOpenedDelegate != null)
            {
                m_ConnectionOpenedDelegate(ref param0, ref param1);
            }
        }

        /// <summary>
        /// The string goes to the handler by value, so nothing is returned to the caller.
        /// </summary>
        public void ConnectionClosed(string param0)
        {
            if (m_ConnectionClosedDelegate != null)
            {
                m_ConnectionClosedDelegate(param0);
            }
        }

        public void AfterConnectionClosed()
        {
            if (m_AfterConnectionClosedDelegate != null)
            {
                m_AfterConnectionClosedDelegate();
            }
        }

        public void Connecting(string param0, string param1)
        {
            if (m_ConnectingDelegate != null)
            {
                m_ConnectingDelegate(param0, param1);
            }
        }

        public void ConnectionFailed(string param0, string param1)
        {
            if (m_ConnectionFailedDelegate != null)
            {
                m_ConnectionFailedDelegate(param0, param1);
            }
        }

        /// <summary>
        /// Takes no arguments and returns nothing; a no-op when no delegate is assigned.
        /// </summary>
        public void DatabaseCreated()
        {
            if (m_DatabaseCreatedDelegate != null)
            {
                m_DatabaseCreatedDelegate();
            }
        }

        public void BeforeCreateDatabase(ref bool param0)
        {
            if (m_BeforeCreateDatabaseDelegate != null)
            {
                m_BeforeCreateDatabaseDelegate(ref param0);
            }
        }

        /// <summary>
        /// Only the bool can flow back to the caller; the string is passed in by value.
        /// </summary>
        public void BeforeOpenDatabase(ref bool param0, string param1)
        {
            if (m_BeforeOpenDatabaseDelegate != null)
            {
                m_BeforeOpenDatabaseDelegate(ref param0, param1);
            }
        }

        /// <summary>
        /// Both bools are ref, so the handler can change either or both for the caller.
        /// </summary>
        public void BeforeUpdateDatabase(ref bool param0, ref bool param1)
        {
            if (m_BeforeUpdateDatabaseDelegate != null)
            {
                m_BeforeUpdateDatabaseDelegate(ref param0, ref param1);
            }
        }
        #endregion
    }
}
