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
        public void AScriptIsStoredOnlyByALicensedDeveloper()
        {
            var handler = new ScriptHandler();
            Assert.True(handler.CanEdit);
            handler.SetScript("ReturnValue = Data");

            // The stand-in's licensing has no developer licence, so nothing is saved.
            string stored = "before";
            Assert.False(handler.Save(ref stored));
            Assert.Equal("before", stored);

            // Nothing stored, nothing to run.
            Assert.False(handler.Load(string.Empty));
        }
    }
}
