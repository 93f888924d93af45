/*
 * Calls the add-on development web service over SOAP to get the module prefix for a developer code
 * and a module name. The proxy's URL comes from the application settings.
 */
namespace Tordezo.Extensibility.Languages.TordezoAddOnService {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    
    
    /// <remarks>
    /// Proxy of the add-on development server (DynaDevServ.asmx): hands out a developer's module
    /// prefix.
    /// </remarks>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DynaDevServSoap", Namespace="http://tempuri.org/")]
    public class DynaDevServ : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <remarks/>
        public DynaDevServ() {
            this.Url = global::Tordezo.Extensibility.Languages.Properties.Settings.Default.Tordezo_Extensibility_Languages_TordezoAddOnService_DynaDevServ;
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RetrieveExtensionModulePrefix", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string RetrieveExtensionModulePrefix(string devCode, string moduleName, ref int result) {
            // Invoke waits for the reply and throws on a SOAP fault or a network error. Because
            // result is ref, its current value goes out with the request.
            object[] results = this.Invoke("RetrieveExtensionModulePrefix", new object[] {
                        devCode,
                        moduleName,
                        result});
            // Invoke's array holds the return value first and then the ref value, so index 1 is
            // the result code the service sent back.
            result = ((int)(results[1]));
            return ((string)(results[0]));
        }
    }
}
