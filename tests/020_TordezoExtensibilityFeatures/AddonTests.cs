// The feature add-on, created and loaded from its document as the ERP's add-on loader does, then
// installed, deactivated and uninstalled, on the framework and SQL Server stand-ins; features that
// depend on one another are switched together once the user agrees.
using System;
using System.Windows.Forms;
using EvmeVio;
using Tordezo.Tests;
using Xunit;

namespace Tordezo.Extensibility.Features.Tests
{
    /// <summary>
    /// The tests share one ErpFixture, which xUnit creates once for the class and hands to each
    /// instance. Each test loads add-on XML into an Addon, drives it through IAddon, and then
    /// checks the database rows it changed with Scalar.
    /// </summary>
    public class AddonTests : IClassFixture<ErpFixture>
    {
        /// <summary>
        /// The same GUID serves as the add-on's Identification ID and as the first feature's id, so
        /// the module row and the Feature_ parameter checked below are both looked up by it.
        /// </summary>
        const string Invoicing = "{F0000000-0000-4000-8000-000000000001}";

        // Two features: the second is hidden in the company's edition (its editions hold the
        // edition's bit), and the first's dependency on it is then dropped.
        const string Document =
            "<Addon Kind=\"3\" ProgId=\"Tordezo.Extensibility.Features.Addon.11\"><Details>" +
            "<Identification ID=\"" + Invoicing + "\" Name=\"Invoicing\" Version=\"1.0\"/><Developer/><Licensing/>" +
            "<Features><Feature id=\"" + Invoicing + "\" name=\"Invoicing\" editions=\"0\" version=\"1.0\">" +
            "<Dependencies><Dependency id=\"{F0000000-0000-4000-8000-000000000002}\" name=\"US payroll\"/></Dependencies></Feature>" +
            "<Feature id=\"{F0000000-0000-4000-8000-000000000002}\" name=\"US payroll\" editions=\"1\" version=\"1.0\"/></Features>" +
            "</Details><Signature Value=\"\"/></Addon>";

        readonly ErpFixture _erp;
        public AddonTests(ErpFixture erp) { _erp = erp; }

        /// <summary>
        /// Runs the SQL on the application's own connection and returns the first column of the
        /// first row as text. A COUNT(*) comes back as "1" or "0", and a missing row or a NULL
        /// value comes back as an empty string through Convert.ToString.
        /// </summary>
        static string Scalar(string sql)
        {
            var command = Foundation.Instances.Application.Database.Connection.CreateCommand();
            command.CommandText = sql;
            return Convert.ToString(command.ExecuteScalar());
        }

        [Fact]
        public void AFeatureIsInstalledDeactivatedAndUninstalled()
        {
            // The edition is set before the document is loaded, because the single feature and its
            // empty MissingDependencies asserted just below depend on it.
            Foundation.Instances.Application.Database.SetParam("CurrentFeatureEdition", "1", "DynaPhoenixParams");
            var feature = new Addon();
            var document = Foundation.Instances.Application.Utils.CreateXMLDocument();
            document.loadXML(Document);
            Assert.True(((IAddon)feature).Loader.LoadFromDocument(document));
            Assert.Empty(Assert.Single(feature.Features).MissingDependencies);

            // Install is given the company's currently installed add-ons as returned by
            // GetInstalledAddons.
            Assert.True(((IAddon)feature).Install(new PelvaTix.CUtilsClass().GetInstalledAddons(null), null));
            // After install there is one active module row for the feature, and its Feature_
            // parameter reads "1".
            Assert.Equal("1", Scalar("SELECT COUNT(*) FROM DynaExtensionModules WHERE ID = '" + Invoicing + "' AND IsActive = 1"));
            Assert.Equal("1", Scalar("SELECT ParamValue FROM DynaPhoenixParams WHERE ParamName = 'Feature_" + Invoicing + "'"));

            // Deactivate turns the parameter to "0" and IsActive off, but it leaves the module row
            // in place.
            Assert.True(((IAddon)feature).Deactivate(false));
            Assert.Equal("0", Scalar("SELECT ParamValue FROM DynaPhoenixParams WHERE ParamName = 'Feature_" + Invoicing + "'"));
            Assert.Equal("0", Scalar("SELECT COUNT(*) FROM DynaExtensionModules WHERE ID = '" + Invoicing + "' AND IsActive = 1"));

            // Uninstall deletes the row itself, which is why this count has no IsActive filter.
            Assert.True(((IAddon)feature).Uninstall(true, null));
            Assert.Equal("0", Scalar("SELECT COUNT(*) FROM DynaExtensionModules WHERE ID = '" + Invoicing + "'"));
        }

        /// <summary>
        /// Budgets and Forecasts are the pair for the dependency test; Forecasts declares Budgets
        /// as a dependency.
        /// </summary>
        const string Budgets = "{F0000000-0000-4000-8000-000000000003}", Forecasts = "{F0000000-0000-4000-8000-000000000004}";

        /// <summary>
        /// Parses the XML through the application's document factory and loads it into a new Addon,
        /// failing the test if the load returns false.
        /// </summary>
        static Addon Load(string xml)
        {
            var addon = new Addon();
            var document = Foundation.Instances.Application.Utils.CreateXMLDocument();
            document.loadXML(xml);
            Assert.True(((IAddon)addon).Loader.LoadFromDocument(document));
            return addon;
        }

        /// <summary>Each feature's Feature_ parameter and IsActive, Budgets' then Forecasts'.</summary>
        static string States()
        {
            // Concatenates three scalars. For example, "112" means both parameters are "1" and
            // both module rows are active, while "000" means both parameters are "0" and no row is
            // active.
            return Scalar("SELECT ParamValue FROM DynaPhoenixParams WHERE ParamName = 'Feature_" + Budgets + "'") + Scalar("SELECT ParamValue FROM DynaPhoenixParams WHERE ParamName = 'Feature_" + Forecasts + "'")
                + Scalar("SELECT COUNT(*) FROM DynaExtensionModules WHERE ID IN ('" + Budgets + "', '" + Forecasts + "') AND IsActive = 1");
        }

        /// <summary>
        /// Returns a driver that presses OK on the ViewFeatures window whenever it appears,
        /// agreeing to switch the dependent features. Each call is wrapped in using, so the driver
        /// lives only for that call.
        /// </summary>
        static DialogDriver AnswerOK()
        {
            return new DialogDriver().On<ViewFeatures>(f => DialogDriver.Field<Button>(f, "OKUIButton").PerformClick());
        }

        [Fact]
        public void DependentFeaturesAreSwitchedTogether()
        {
            // Both features have editions="0", so neither is hidden here.
            Foundation.Instances.Application.Database.SetParam("CurrentFeatureEdition", "1", "DynaPhoenixParams");
            var addon = Load("<Addon Kind=\"3\" ProgId=\"Tordezo.Extensibility.Features.Addon.11\"><Details>" +
                "<Identification ID=\"" + Budgets + "\" Name=\"Budgets\" Version=\"1.0\"/><Developer/><Licensing/><Features>" +
                "<Feature id=\"" + Budgets + "\" name=\"Budgets\" editions=\"0\" version=\"1.0\"/>" +
                "<Feature id=\"" + Forecasts + "\" name=\"Forecasts\" editions=\"0\" version=\"1.0\">" +
                "<Dependencies><Dependency id=\"" + Budgets + "\" name=\"Budgets\"/></Dependencies></Feature></Features>" +
                "</Details><Signature Value=\"\"/></Addon>");
            // The installed list is taken once and is reused for the later Activate call.
            var installed = new PelvaTix.CUtilsClass().GetInstalledAddons(null);
            using (AnswerOK())
                Assert.True(((IAddon)addon).Install(installed, null));
            // A single Install switched on both features.
            Assert.Equal("112", States());

            // Each feature is installed as its own add-on; Budgets goes off with Forecasts, which needs it.
            using (AnswerOK())
                Assert.True(((IAddon)Load(Scalar("SELECT Contents FROM DynaExtensionModules WHERE ID = '" + Budgets + "'"))).Deactivate(false));
            // Only Budgets' document was deactivated, yet Forecasts went off with it.
            Assert.Equal("000", States());

            using (AnswerOK())
                Assert.True(((IAddon)Load(Scalar("SELECT Contents FROM DynaExtensionModules WHERE ID = '" + Forecasts + "'"))).Activate(false, installed));
            // Activating only Forecasts also brought Budgets back on.
            Assert.Equal("112", States());
        }
    }
}
