// The API as a program outside the ERP uses it: a company opened and closed by connection string,
// an API call by key, and the script handler, on the framework and SQL Server stand-ins.
using Tordezo.Tests;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tordezo.Accounting.API.Tests
{
    public class APITests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public APITests(ErpFixture erp) { _erp = erp; }

        [Fact]
        public void ACompanyIsOpenedByConnectionStringAndClosed()
        {
            string connectionString = _erp.Application.Database.Connection.ConnectionString;
            var api = new API();
            api.CloseConnection();
            Assert.False(api.Connected);
            Assert.Equal(string.Empty, api.ConnectionString);

            Assert.True(api.OpenConnectionString(connectionString));
            Assert.True(api.Connected);
            Assert.Contains("initial catalog=tordezo", api.ConnectionString.ToLowerInvariant());

            // A call whose key names no script of the API add-in is refused.
            string returnValue = "unchanged";
            Assert.ThrowsAny<APIException>(() => api.ProcessAPI("no such key", "data", ref returnValue, null));
            Assert.Null(returnValue);

            api.CloseConnection();
            Assert.False(api.Connected);
            Assert.True(api.OpenConnectionString(connectionString));
        }

        [Fact]
        public void AnAPICallRunsTheScriptStoredUnderItsKey()
        {
            // The API add-in's table in the company's parameters sheet, with the scripts its
            // developer stored.
            SysaFen.CConnection connection = _erp.Application.Database.Connection;
            connection.ExecuteScalar("CREATE TABLE x278344156_API (ID INTEGER PRIMARY KEY AUTOINCREMENT, IDKey NVARCHAR(100), ScriptData NTEXT)", null);
            connection.ExecuteScalar("INSERT INTO x278344156_API (IDKey, ScriptData) VALUES ('Greet', ?)", null, -1,
                Stored("ReturnValue = Greeting & \" \" & Data & \" from \" & Application.Title"));
            connection.ExecuteScalar("INSERT INTO x278344156_API (IDKey, ScriptData) VALUES ('Changed', ?)", null, -1, Stored("ReturnValue = 2", "ReturnValue = 1"));
            connection.ExecuteScalar("INSERT INTO x278344156_API (IDKey, ScriptData) VALUES ('Broken', ?)", null, -1, Stored("ReturnValue = Application.NoSuchMember"));

            var api = new API();
            var parameters = new LormeVio.CParametersClass();
            parameters.AddParameter("Greeting", "Hello");
            string returnValue = null;
            Assert.True(api.ProcessAPI("Greet", "World", ref returnValue, parameters));
            Assert.Equal("Hello World from " + _erp.Application.Title, returnValue);

            // A script changed since it was signed is not run, and an error inside a script
            // reaches the caller as a script error.
            Assert.Contains("No script to run", Assert.Throws<ScriptErrorException>(() => api.ProcessAPI("Changed", "World", ref returnValue, null)).Message);
            Assert.Contains("NoSuchMember", Assert.Throws<ScriptErrorException>(() => api.ProcessAPI("Broken", "World", ref returnValue, null)).Message);

            // The caller is done with the API: it lets go of what its calls used.
            api.Dispose();
        }

        /// <summary>
        /// A script as the API add-in's developer stores it (ScriptHandler.Save, behind the developer
        /// licence): its document signed with the encrypted hash of the document as it was signed,
        /// encrypted and in Base64.
        /// </summary>
        static string Stored(string script, string signedScript = null)
        {
            const string document = "<ScriptData version=\"1.0\"><Script><![CDATA[{0}]]></Script>{1}</ScriptData>";
            var encrypt = new NorriTo.CEncryptClass();
            string hash = encrypt.EncryptData(System.Text.Encoding.Unicode.GetString(new NorriTo.CHashClass().HashText(string.Format(document, signedScript ?? script, ""))), "SCRIPT_HASH_KEY_PLACEHOLDER", false, true);
            return new LormeVio.CBase64Class().Encode(encrypt.EncryptData(string.Format(document, script, "<Data>" + hash + "</Data>"), "SCRIPT_DATA_KEY_PLACEHOLDER", false, false));
        }

        [Fact]
        public void AScriptIsStoredOnlyByALicensedDeveloper()
        {
            var handler = new ScriptHandler();
            Assert.True(handler.CanEdit);
            handler.SetScript("ReturnValue = Data");

            // The stand-in's licensing has no developer licence, so nothing is saved.
            string stored = "before";
            Assert.False(handler.Save(ref stored));
            Assert.Equal("before", stored);

            // Nothing stored, nothing to run, also after a stored script was loaded.
            Assert.False(handler.Load(string.Empty));
            Assert.True(handler.Load(Stored("ReturnValue = Data")));
            Assert.False(handler.Load(string.Empty));
        }
    }
}
