// Framework stand-in: PelvaTix.CAddonDeveloper, the developer of an add-on or package (code,
// module prefix, author, web site), written to and read from a Developer element's attributes.
// The encrypted code and prefix are those of NorriTo.CEncrypt under the developer key.
using System;
using System.Runtime.InteropServices;

namespace PelvaTix
{
    [ProgId("PelvaTix.CAddonDeveloper")]
    public class CAddonDeveloperClass : CAddonDeveloper, EvmeVio.IAddonDeveloper
    {
        const string DeveloperKey = "{DEVELOPER-CRYPT-KEY-PLACEHOLDER}";

        public string DevCode { get; set; }
        public string DevPrefix { get; set; }
        public string Author { get; set; }
        public string Website { get; set; }
        public string EncryptedDevCode { get { return new NorriTo.CEncryptClass().EncryptData(DevCode ?? "", DeveloperKey, false, true); } }
        public string EncryptedDevPrefix { get { return new NorriTo.CEncryptClass().EncryptData(DevPrefix ?? "", DeveloperKey, false, true); } }

        public MSXML2.IXMLDOMElement XMLSerialize(ref MSXML2.IXMLDOMElement Element)
        {
            Element.setAttribute("DevCode", EncryptedDevCode);
            Element.setAttribute("DevPrefix", EncryptedDevPrefix);
            Element.setAttribute("Author", Author ?? "");
            Element.setAttribute("Website", Website ?? "");
            return Element;
        }

        public void XMLDeserialize(ref MSXML2.IXMLDOMElement Element)
        {
            var encrypt = new NorriTo.CEncryptClass();
            DevCode = encrypt.DecryptData(Convert.ToString(Element.getAttribute("DevCode")), DeveloperKey, false, true);
            DevPrefix = encrypt.DecryptData(Convert.ToString(Element.getAttribute("DevPrefix")), DeveloperKey, false, true);
            Author = Convert.ToString(Element.getAttribute("Author"));
            Website = Convert.ToString(Element.getAttribute("Website"));
        }
    }
}
