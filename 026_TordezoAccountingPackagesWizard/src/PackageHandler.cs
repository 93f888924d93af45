/*
 * Copies account-dependent settings from the current database into a package's string attributes
 * and writes them back into a target database when the package is installed. SetPackageAttributes
 * runs the Build methods, which read a settings table and a GLAcct recordset, turn internal
 * account ids (InGLAcctId) into account numbers (GLAcctId), and join the results into
 * semicolon-separated strings. Install processes the package components and then, if a template
 * record is being installed, calls ApplyPackageAttributes. That method parses each string, looks
 * each account number up in the target GLAcct to get the local InGLAcctId, and issues UPDATE
 * statements. The only instance state is _package, and each method opens and releases its own
 * recordsets.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Runtime.InteropServices;
using Tordezo.Foundation;
using Tordezo.Extensibility.Packages;
using Tordezo.Common;
using System.Windows.Forms;
using RalleRix;
using SysaFen;
using EvmeVio;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    class PackageHandler
    {
        /// <summary>
        /// Package whose Attributes dictionary is filled by SetPackageAttributes and read by
        /// ApplyPackageAttributes; it is set only by the constructor and used without a null check,
        /// so it must be non-null.
        /// </summary>
        private Package _package = null;

        public PackageHandler(Package package)
        {
            this._package = package;
        }

        public bool Install()
        {
            // If component processing fails, attributes are not applied and Install returns false.
            if(!_package.ProcessComponents(Instances.Application.Database.DatabaseObject.Connection))
                return false;

            // Settings are applied only when at least one component is a TemplateRecord with the
            // Install action; otherwise Install returns true without touching the settings tables.
            if(_package.Components.Find(c=>c.Type== Component.ComponentType.TemplateRecord && 
                c.Action==Component.ComponentAction.Install) != null)
                this.ApplyPackageAttributes();

            return true;
        }

        /// <summary>
        /// Each key is optional and handled on its own; the "accttypechart" attribute that
        /// SetPackageAttributes writes is not read here.
        /// </summary>
        public void ApplyPackageAttributes()
        {
            //Set attributes
            if (_package.Attributes.ContainsKey("dynaacctparamsindex"))
            {
                this.ConfigureDynaAcctParams(_package.Attributes["dynaacctparamsindex"]);
            }

            if (_package.Attributes.ContainsKey("cieinfoparams"))
            {
                // Config CiebInfo
                this.ConfigureCieInfoParams(_package.Attributes["cieinfoparams"]);
            }

            if (_package.Attributes.ContainsKey("worldcurrencyaccountsindex"))
            {
                this.ConfigureCurrencyAccounts(_package.Attributes["worldcurrencyaccountsindex"]);
            }
        }

        public void SetPackageAttributes() {           
            // Leaves Attributes untouched when Utils.PackageHasTemplateRecords is false.
            if (!Utils.PackageHasTemplateRecords(this._package)) return;
            //Collect attributes
            _package.Attributes["accttypechart"] = Utils.GetCieAcctTypeChart().ToString();

            // The DynaAcctParams and CieInfo strings are stored even when empty, but the currency
            // string is stored only when non-empty, so the ContainsKey check in
            // ApplyPackageAttributes then skips currencies entirely.
            _package.Attributes["dynaacctparamsindex"] = BuildDynaAcctParamsIndex();

            _package.Attributes["cieinfoparams"] = BuildCieInfoParams();

            string currencyAccounts = BuildCurrencyInfoAccountsIndex();
            if (!string.IsNullOrEmpty(currencyAccounts))
                _package.Attributes["worldcurrencyaccountsindex"] = currencyAccounts;
        }

        /// <summary>
        /// Builds one group per WorldCurrency row: the code, then a column;number pair for each
        /// account column whose id is found in GLAcct. For example, USD with ExGLAcctId and
        /// ExSuppAcctId found (numbers 1050 and 2100) and EUR with none gives
        /// "USD;ExGLAcctId;1050;ExSuppAcctId;2100;EUR" after trimming.
        /// </summary>
        private string BuildCurrencyInfoAccountsIndex() {
            StringBuilder indexBuilder = new StringBuilder(100);

            CRecordset rsCRI = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT CurrencyCode, ExGLAcctId, ExCustAcctId, ExSuppAcctId FROM WorldCurrency", OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault);

            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct", OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);
            // The one rsGLA recordset is reused for every lookup, and a lookup counts as found
            // when rsGLA is not at EOF after Find.
            while (!rsCRI.EOF)
            {
                indexBuilder.Append(rsCRI.Fields["CurrencyCode"].Value.ToString());
                indexBuilder.Append(";");
                
                rsGLA.Find("InGLAcctId=" + rsCRI.Fields["ExGLAcctId"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    indexBuilder.Append("ExGLAcctId;");
                    indexBuilder.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                    indexBuilder.Append(";");
                }

                rsGLA.Find("InGLAcctId=" + rsCRI.Fields["ExCustAcctId"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    indexBuilder.Append("ExCustAcctId;");
                    indexBuilder.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                    indexBuilder.Append(";");
                }
                
                rsGLA.Find("InGLAcctId=" + rsCRI.Fields["ExSuppAcctId"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    indexBuilder.Append("ExSuppAcctId;");
                    indexBuilder.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                    indexBuilder.Append(";");
                }
                
                rsCRI.MoveNext();
            }
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
            if (Marshal.IsComObject(rsCRI)) Marshal.ReleaseComObject(rsCRI);

            // Removes the single trailing ';' left by the last value appended; a currency without
            // any found accounts still leaves its bare code, which ConfigureCurrencyAccounts reads
            // as a group with no pairs.
            if (indexBuilder.Length > 0)
                indexBuilder.Remove(indexBuilder.Length - 1, 1);

            return indexBuilder.ToString();
        }

        /// <summary>
        /// Builds ParamName;GLAcctId pairs, such as "SalesAcct;4000;CashAcct;1000". A parameter
        /// whose ParamValue matches no InGLAcctId is dropped whole, so the string always holds
        /// complete pairs.
        /// </summary>
        private string BuildDynaAcctParamsIndex()
        {
            StringBuilder indexBuilder = new StringBuilder(200);

            CRecordset rsDAP = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT ParamName, ParamValue FROM DynaAcctParams", OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault);

            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct", OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);

            while (!rsDAP.EOF)
            {
                rsGLA.Find("InGLAcctId=" + rsDAP.Fields["ParamValue"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    indexBuilder.Append(rsDAP.Fields["ParamName"].Value.ToString());
                    indexBuilder.Append(";");
                    indexBuilder.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                    indexBuilder.Append(";");
                }
                rsDAP.MoveNext();
            }
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
            if (Marshal.IsComObject(rsDAP)) Marshal.ReleaseComObject(rsDAP);

            if (indexBuilder.Length > 0)
                indexBuilder.Remove(indexBuilder.Length - 1, 1);

            return indexBuilder.ToString();
        }

        /// <summary>
        /// Reads only the first CieInfo row and returns an empty string when there is none. Every
        /// pair but the first is written with a leading ';', so when the gain/loss account is not
        /// found the string starts with ';', as in
        /// ";ExGLAcctCurrencyId;1060;ExCurrencyId;CAD;StrgeCurrencyTrx;1".
        /// </summary>
        private string BuildCieInfoParams() {            
            StringBuilder cieInfoParams = new StringBuilder(200);

            CRecordset rsCOI = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT ExGLAcctIdGainLossERate, ExGLAcctCurrencyId, ExCurrencyId, StrgeCurrencyTrx FROM CieInfo",
                OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault);

            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct",
               OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);

            CRecordset rsCRI = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.OpenRS("SELECT InCurrencyId, CurrencyCode FROM WorldCurrency",
               OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);

            if (!rsCOI.EOF)
            {
                rsGLA.Find("InGLAcctId=" + rsCOI.Fields["ExGLAcctIdGainLossERate"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    cieInfoParams.Append("ExGLAcctIdGainLossERate;");
                    cieInfoParams.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                }

                rsGLA.Find("InGLAcctId=" + rsCOI.Fields["ExGLAcctCurrencyId"].Value.ToString());
                if (!rsGLA.EOF)
                {
                    cieInfoParams.Append(";ExGLAcctCurrencyId;");
                    cieInfoParams.Append(rsGLA.Fields["GLAcctId"].Value.ToString());
                }

                rsCRI.Find("InCurrencyId=" + rsCOI.Fields["ExCurrencyId"].Value.ToString());
                if (!rsCRI.EOF)
                {
                    cieInfoParams.Append(";ExCurrencyId;");
                    cieInfoParams.Append(rsCRI.Fields["CurrencyCode"].Value.ToString());
                }

                // StrgeCurrencyTrx is copied as its raw value whenever a CieInfo row exists,
                // without any lookup.
                cieInfoParams.Append(";StrgeCurrencyTrx;");
                cieInfoParams.Append(rsCOI.Fields["StrgeCurrencyTrx"].Value.ToString());
            }
            
            if (Marshal.IsComObject(rsCRI)) Marshal.ReleaseComObject(rsCRI);
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
            if (Marshal.IsComObject(rsCOI)) Marshal.ReleaseComObject(rsCOI);
            
            return cieInfoParams.ToString();
        }

        /// <summary>
        /// Walks the index two entries at a time and expects complete pairs, as
        /// BuildDynaAcctParamsIndex writes them. Each account number is mapped to the target's
        /// InGLAcctId and stored as ParamValue of the matching ParamName; pairs whose account
        /// number is missing in the target leave that parameter unchanged.
        /// </summary>
        private void ConfigureDynaAcctParams(string indexString)
        {
            if (string.IsNullOrEmpty(indexString)) return;
            string[] pList = indexString.Split(new char[] { ';' });
            int outD = 0, tid = 0; 

            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct", OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);
            for (int i = 0; i < pList.Length; i += 2)
            {
                // Here the account number is matched as a quoted string, while the Build methods
                // match InGLAcctId unquoted.
                rsGLA.Find("GLAcctId='" + pList[i + 1] + "'");
                if (!rsGLA.EOF)
                    Instances.Application.Database.DatabaseObject.Connection.
                        Execute("UPDATE DynaAcctParams SET ParamValue='" + QuoteSql(rsGLA.Fields["InGLAcctId"].Value.ToString()) + "' WHERE ParamName='" + QuoteSql(pList[i]) + "'",
                              ref outD, ref tid, (int)ExecuteOptionEnum.adExecuteNoRecords);
            }
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
        }
     
        /// <summary>
        /// Reads the currency index written by BuildCurrencyInfoAccountsIndex: a code followed by
        /// up to three column/account-number pairs, any of which may be missing.
        /// </summary>
        private void ConfigureCurrencyAccounts(string indexString)
        {
            if (string.IsNullOrEmpty(indexString)) return;
            string[] pList = indexString.Split(new char[] { ';' });
            int wasted1 = 0, wasted2 = 0;

            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct", OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);

            // Code of the group being read; it stays null until the first entry that is not a
            // column name, and no update runs while it is null.
            string currencyCode = null;
            for (int i = 0; i < pList.Length; i++)
            { 
                // Any entry that is not one of the three WorldCurrency account columns starts a
                // new currency group.
                if (!IsCurrencyAccountColumn(pList[i]) || i + 1 >= pList.Length)
                {
                    // A column name that is the last entry, with no number after it, is also taken
                    // as a code, so pList[i + 1] is never read past the end. For
                    // "USD;EUR;ExGLAcctId;1050", i=0 and i=1 set the code, and i=2 updates EUR.
                    currencyCode = pList[i];
                    continue;
                }

                // pList[i] is spliced into the SET clause as a column name, and it can only be one
                // of the three names IsCurrencyAccountColumn accepts.
                rsGLA.Find("GLAcctId='" + pList[i + 1] + "'");
                if (!rsGLA.EOF && currencyCode != null)
                    Instances.Application.Database.DatabaseObject.Connection.
                        Execute("UPDATE WorldCurrency SET " + pList[i] + "='" + QuoteSql(rsGLA.Fields["InGLAcctId"].Value.ToString()) + "'" +
                        " WHERE CurrencyCode='" + QuoteSql(currencyCode) + "'",
                        ref wasted2, ref wasted1, (int)ExecuteOptionEnum.adExecuteNoRecords);
                // Together with the loop increment, this skips the account number so it is never
                // read as a currency code, even when the lookup fails.
                i++;
            }
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
        }

        private void ConfigureCieInfoParams(string cieInfoParams)
        {
            // TrimStart removes the leading ';' that BuildCieInfoParams leaves when its first
            // lookup fails, so keys fall on even indexes again.
            string[] pList = cieInfoParams.TrimStart(';').Split(new char[] { ';' });
            int outD = 0, tid = 0;
            
            CRecordset rsGLA = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                OpenRS("SELECT InGLAcctId, GLAcctId FROM GLAcct", OpenModeEnum.omDefault, OpenOptionsEnum.ooDefault);

            CRecordset rsWCI = (CRecordset)Instances.Application.Database.DatabaseObject.Connection.
                BuildCommand("SELECT InCurrencyId, CurrencyCode FROM WorldCurrency", CommandTypeEnum.adCmdText).OpenRecordset();
            
            // Keys not listed in the switch are ignored. The UPDATE statements have no WHERE
            // clause, so they set the column on every CieInfo row.
            for (int i = 0; i < pList.Length; i += 2)
            {
                switch (pList[i])
                {
                    // Both GL account keys map an account number to the target's InGLAcctId, which
                    // is written unquoted.
                    case "ExGLAcctIdGainLossERate":
                        rsGLA.Find("GLAcctId='" + pList[i + 1] + "'");
                        if (!rsGLA.EOF)
                            Instances.Application.Database.DatabaseObject.Connection.
                                Execute("UPDATE CieInfo SET " + pList[i] + "=" + rsGLA.Fields["InGLAcctId"].Value.ToString(), ref tid, ref outD, (int)ExecuteOptionEnum.adExecuteNoRecords);
                        break;

                    case "ExGLAcctCurrencyId":
                        rsGLA.Find("GLAcctId='" + pList[i + 1] + "'");
                        if (!rsGLA.EOF)
                            Instances.Application.Database.DatabaseObject.Connection.
                                Execute("UPDATE CieInfo SET " + pList[i] + "=" + rsGLA.Fields["InGLAcctId"].Value.ToString(), ref tid, ref outD, (int)ExecuteOptionEnum.adExecuteNoRecords);
                        break;

                    // Maps a currency code to the target's InCurrencyId through rsWCI.
                    case "ExCurrencyId":
                        rsWCI.Find("CurrencyCode='" + pList[i + 1] + "'");
                        if (!rsWCI.EOF)
                            Instances.Application.Database.DatabaseObject.Connection.
                                Execute("UPDATE CieInfo SET " + pList[i] + "=" + rsWCI.Fields["InCurrencyId"].Value.ToString(), ref tid, ref outD, (int)ExecuteOptionEnum.adExecuteNoRecords);
                        break;

                    case "StrgeCurrencyTrx":
                        // The value is spliced into the SQL unquoted, so it is written only when
                        // IsPlainValue accepts it; otherwise the column keeps its current value.
                        if (IsPlainValue(pList[i + 1]))
                            Instances.Application.Database.DatabaseObject.Connection.
                                Execute("UPDATE CieInfo SET " + pList[i] + "=" + pList[i + 1], ref tid, ref outD, (int)ExecuteOptionEnum.adExecuteNoRecords);
                        break;
                }
            }
            if (Marshal.IsComObject(rsWCI)) Marshal.ReleaseComObject(rsWCI);
            if (Marshal.IsComObject(rsGLA)) Marshal.ReleaseComObject(rsGLA);
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a '...' SQL literal, so "a'b"
        /// becomes "a''b"; a null value throws.
        /// </summary>
        private static string QuoteSql(string value)
        {
            return value.Replace("'", "''");
        }

        /// <summary>
        /// Matches the three WorldCurrency account columns that BuildCurrencyInfoAccountsIndex
        /// writes; ConfigureCurrencyAccounts uses this both to tell a column from a currency code
        /// and to limit the column name it puts into SQL.
        /// </summary>
        private static bool IsCurrencyAccountColumn(string name)
        {
            return name == "ExGLAcctId" || name == "ExCustAcctId" || name == "ExSuppAcctId";
        }

        private static bool IsPlainValue(string value)
        {
            // Empty or null gives false; "12.5" and "-1" pass, while "1 0" fails because of the
            // space.
            return !string.IsNullOrEmpty(value) && value.All(c => char.IsLetterOrDigit(c) || c == '-' || c == '.');
        }
    }
}
