// Framework stand-in: the company of the open database (RalleRix.CCompany): its name, which the
// database's company information (CieInfo) holds.
using System;

namespace Tordezo.Stubs.Framework
{
    public class CCompanyClass : RalleRix.CCompany
    {
        readonly CApplicationClass _application;

        internal CCompanyClass(CApplicationClass application)
        {
            _application = application;
        }

        /// <summary>The name in CieInfo; empty while no database is open or none is recorded.</summary>
        public string Name
        {
            get
            {
                var connection = (CConnectionClass)_application.Database.Connection;
                object name = connection == null ? null : connection.Scalar("SELECT Name FROM CieInfo");
                return name == null || name is DBNull ? "" : name.ToString();
            }
        }

        #region Declared by the interfaces, not called: they throw
        global::MSXML2.IXMLDOMElement global::LormeVio._IXMLSerializable.XMLSerialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._IXMLSerializable.XMLDeserialize(ref global::MSXML2.IXMLDOMElement Element) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCompany.Clear() { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CCompany.get_BackupPath(global::System.Boolean ShowMessage) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCompany.Load() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CCompany.Save() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
