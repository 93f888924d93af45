/*
 * Declares the COM dispatch contract of the API class and its outgoing event interface. Late-bound
 * clients call members by these DispId values, so changing one changes what those clients invoke.
 * IAPIEvents is dispatch-only, which lets script clients receive the two initialization events.
 */
using System.Runtime.InteropServices;

namespace Tordezo.Accounting.API
{
    [GuidAttribute("F4060CB8-1348-4529-9455-70A84A2B6A78")]
    public interface IAPI
    {
        #region methods
        /// <summary>
        /// Exposed so COM clients, which have no using block, can release the cached Phoenix
        /// application object.
        /// </summary>
        [DispId(1)]
        void                              Dispose();

        [DispId(2)]
        bool                              OpenConnection(SysaFen.DBMSEnum dbms, string server, string database, string userID, string password, SydeTor.NetworkProtocolEnum networkProtocol);

        [DispId(3)]
        bool                              OpenConnectionString(string connectionString);

        [DispId(4)]
        void       CloseConnection();

        [DispId(5)]
        bool                              Connected { get; }

        [DispId(6)]
        bool                              ProcessAPI(string key, string data, ref string returnValue, LormeVio.CParameters parameters);
        #endregion methods

        #region properties
        [DispId(7)]
        string                            UserName { get; set; }

        [DispId(8)]
        string                            Password { get; set; }

        [DispId(9)]
        RalleRix.UserTypeEnum             UserType { get; set; }

       
        /// <summary>
        /// This is a method even though it sits in the properties region; its DispId simply
        /// continues the sequence.
        /// </summary>
        [DispId(10)]
        bool                              OpenDBMSDatabaseSelector(SysaFen.DBMSEnum dbms);

        [DispId(11)]
        bool                                   OpenGeneralDatabaseSelector();
        [DispId(12)]
        string                            ConfigPath { get; set; }

        [DispId(13)]
        string                            ConnectionString { get; }

        [DispId(14)]
        RalleRix.IEventHandler      FrameworkEventHandler { get; set; }

        #endregion properties
    }
    #region events
    /// <summary>
    /// Member names must match the API class's events, which ComSourceInterfaces on API ties to
    /// this interface.
    /// </summary>
    [GuidAttribute("87179409-0E5D-4e9e-A42E-6209459603B1")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IAPIEvents
    {
        [DispId(1)]
        void     OnInitializationSuccess();

        [DispId(2)]
        void     OnInitializationFailure();
    }
    #endregion events
}
