/*
 * Static helpers used by the package code. They convert byte arrays to and from strings and
 * uncompress them, read an addon or a record's data object identity from package data, expand
 * placeholder tokens in install paths and check the results, check a package's signature, and
 * obtain developer data from licensing and a module prefix from the developer web service.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Xml;
using Tordezo.Foundation;
using Tordezo.Foundation.Security;
using System.Runtime.InteropServices;
using RalleRix;

namespace Tordezo.Extensibility.Packages
{
    public static class Utils
    {
        #region Data handling methods

        /// <summary>
        /// Skips a leading UTF-8 byte order mark (EF BB BF), then decodes the remaining bytes as
        /// UTF-16 when doubleByte is true and as the default encoding otherwise. The mark is
        /// skipped in both modes. For example, EF BB BF 41 with doubleByte false gives "A".
        /// </summary>
        public static string GetStringFromData(byte[] data, bool doubleByte)
        {
            int index                                             = 0;

            if (data.Length >= 3)
                if (data[0] == 0xEF && data[1] == 0xBB && data[2] == 0xBF)
                    index                                         = 3;
  
            if (doubleByte == true)
                return System.Text.Encoding.Unicode.GetString(data, index, data.Length - index);
            else
                return System.Text.Encoding.Default.GetString(data, index, data.Length - index);
        }

        /// <summary>
        /// No byte order mark is written. A round trip through GetStringFromData with doubleByte
        /// false keeps only characters the default encoding can represent.
        /// </summary>
        public static byte[] GetDataFromString(string value)
        {
            return System.Text.Encoding.Default.GetBytes(value);
        }

        /// <summary>
        /// The uncompressed bytes are always decoded as UTF-16.
        /// </summary>
        public static string GetStringFromCompressedData(byte[] data)
        {
            LormeVio.CUtils utils = new LormeVio.CUtilsClass();
            byte[] uncompressed = utils.UncompressData(ref data);
            string result = GetStringFromData(uncompressed, true);
            if (Marshal.IsComObject(utils)) Marshal.ReleaseComObject(utils);
            return result;
        }

        /// <summary>
        /// Returns null when uncompressing, parsing or building the addon fails; every exception is
        /// swallowed by the empty catch below.
        /// </summary>
        public static EvmeVio.IAddon GetAddonFromData(byte[] data)
        {
            LormeVio.CUtils lormeVioObj                         = new LormeVio.CUtilsClass();
            PelvaTix.CUtils dynClass                             = new PelvaTix.CUtilsClass();
            MSXML2.IXMLDOMDocument2 xmlDocument                   = Instances.Application.Utils.CreateXMLDocument();
            EvmeVio.IAddon addon                                 = null;
            string xmlData;
            
            try
            {
                xmlData = GetStringFromData(lormeVioObj.UncompressData(ref data), true);

                if (xmlDocument.loadXML(xmlData) == true)
                    addon                                         = dynClass.GetAddonFromDocument(xmlDocument);
            }
            catch
            {
                //returns null
            }
            finally
            {
                // The null check covers the case where CreateXMLDocument returned nothing.
                if (xmlDocument != null && Marshal.IsComObject(xmlDocument)) Marshal.ReleaseComObject(xmlDocument);

                if (Marshal.IsComObject(dynClass)) Marshal.ReleaseComObject(dynClass);
                if (Marshal.IsComObject(lormeVioObj)) Marshal.ReleaseComObject(lormeVioObj);
            }
 
            return addon;
        }

        /// <summary>
        /// Both outputs stay empty unless the root is exactly "Record" and has an
        /// ExportFileFormatVersion of at least 1.001. For example, "1.0" leaves them empty and
        /// "1.001" reads them. Malformed XML throws from LoadXml.
        /// </summary>
        public static void GetRecordInfoFromData(byte[] data, out string dataObjectID, out string  description)
        {
            LormeVio.CUtils util = new LormeVio.CUtilsClass();
            dataObjectID                                          = string.Empty;
            description                                           = string.Empty;

            XmlDocument document                                  = new XmlDocument();
            string documentData                                   = GetStringFromData(data, false);
            document.LoadXml(documentData);
            if (document.DocumentElement!=null)
            {
                if (String.Compare(document.DocumentElement.Name, "Record") == 0)
                {
                    XmlAttribute version                          = document.DocumentElement.Attributes.GetNamedItem("ExportFileFormatVersion") as XmlAttribute;
                    if (version != null)
                    {
                        if (util.ValDouble(util.ValString(version.Value)) >= 1.001)
                        {
                            // A Record of that version must carry DataObjectID; otherwise
                            // GetNamedItem returns null and this line throws.
                            dataObjectID                          = document.DocumentElement.Attributes.GetNamedItem("DataObjectID").Value;

                            // Without a database connection, the data object name cannot be looked
                            // up, so the localized unknown-record text is used as the description.
                            if (Instances.Application.Database.DatabaseObject.Connection != null)
                            {
                                CDataObject dataObject            = Instances.Application.BusinessObjectsUtils.GetDataObject(dataObjectID);
                                description                       = dataObject.Name;
                                if (Marshal.IsComObject(dataObject)) Marshal.ReleaseComObject(dataObject);
                            }
                            else
                                description                       = Lang.GetText(Lang.UnknownRecord);
                        }
                    }
                }
            }
        }

        public static Dictionary<string, string> GetRecordValuesFromData(byte[] data)
        {
            return null;
        }
        #endregion

        #region Path methods

        /// <summary>
        /// Replaces $app_path, $data_path and $doc_path with the application path, the data path
        /// and the Documents folder, each with trailing backslashes trimmed. In preview mode each
        /// value is wrapped in brackets. The replacement is ordinal and case-sensitive.
        /// Concatenating string.Empty lets a null data path take part.
        /// </summary>
        private static string Parse(string path, bool previewMode)
        {
            char[]
                replaceChars                                      = { '\\' };

            string[,] replacementValues = { {"$app_path", Instances.Application.Path.TrimEnd(replaceChars)}, 
                                          {"$data_path", (Instances.Application.Settings.DataPath + string.Empty).TrimEnd(replaceChars)},
                                          {"$doc_path", Environment.GetFolderPath(Environment.SpecialFolder.Personal).TrimEnd(replaceChars)}};
            
            for (int i = 0; i < replacementValues.GetLength(0); i++)
                if (previewMode == true)
                    path                                          = path.Replace(replacementValues[i, 0], "[" + replacementValues[i, 1] + "]");
                else
                    path                                          = path.Replace(replacementValues[i, 0], replacementValues[i, 1]);

            string previous;

            // String.Replace does not overlap matches, so a single pass is not enough. For
            // example, "C:\App\a\..\..\b" becomes "C:\App\a\..\b" and then "C:\App\a\b", and the
            // loop stops when a pass changes nothing.
            do
            {
                previous                                          = path;
                path                                              = path.Replace("\\..\\", "\\").Replace("/../", "/");// SP3 fix to avoid install packages outside app path.
            }
            while (path != previous);

            return path;
        }

        /// <summary>
        /// A segment counts as a parent reference when, after trimming whitespace, it has two or
        /// more characters that are all dots. For example, "a\..\b" and "a/ ... /b" return true,
        /// while "a\.\b" and "a..b" return false.
        /// </summary>
        private static bool HasParentSegment(string path)
        {
            foreach (string segment in path.Split('\\', '/'))
            {
                string trimmed                                    = segment.Trim();

                if (trimmed.Length > 1 && trimmed.Trim('.').Length == 0)
                    return true;
            }

            return false;
        }

        public static string ParsePath(string path)
        {
            return Parse(path, false);
        }
        
        public static string PreviewParsePath(string path)
        {
            return Parse(path, true);
        }

        /// <summary>
        /// Returns true only when GetFullPath succeeds and gives a non-empty result, the path has
        /// no invalid characters and no segment is made only of dots. Any exception, such as one
        /// for a null or empty path, gives false.
        /// </summary>
        public static bool ValidatePath(string path)
        {
            try
            {
                if (string.IsNullOrEmpty(System.IO.Path.GetFullPath(path)) == false)
                    if (path.IndexOfAny(System.IO.Path.GetInvalidPathChars()) == -1)
                        if (HasParentSegment(path) == false)// SP3 fix to avoid install packages outside app path.
                            return true;
            }
            catch 
            {
                return false;
            }

            return false;
        }
        #endregion

        #region Package methods

        /// <summary>
        /// Loads and parses the whole package first, and exceptions from loading are not caught.
        /// The signature check reserializes the package and can call the module service.
        /// </summary>
        public static bool IsPackageSigned(string path)
        {
            Package package = new Package(path);
            return package.Signed;
        }
        #endregion

        #region Dev methods

        /// <summary>
        /// On success, replaces developer with a new object that carries only DevCode; the public
        /// license key is discarded. On failure, developer is left untouched.
        /// </summary>
        public static bool GetDeveloperData(ref EvmeVio.IAddonDeveloper developer)
        {
            string devCode                                        = string.Empty;
            string pubLicenseKey                                  = string.Empty;

            if (LicensingHelper.GetDeveloperData(ref devCode, ref pubLicenseKey))
            {
                developer                                         = new PelvaTix.CAddonDeveloperClass();
                developer.DevCode                                 = devCode;
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// Returns true only when licensing data is available, the package developer has both a
        /// DevCode and a DevPrefix, and that DevCode equals the licensed one. A package without a
        /// Developer element gets one from licensing through the Developer getter, but with no
        /// prefix, so the result is false.
        /// </summary>
        public static bool ValidatePackageDeveloper(Package package)
        {
            string developerDevCode               = string.Empty;
            string developerPublicKey             = string.Empty;

            if (LicensingHelper.GetDeveloperData(ref developerDevCode, ref developerPublicKey))
                if (string.IsNullOrEmpty(package.Developer.DevCode) == false && string.IsNullOrEmpty(package.Developer.DevPrefix) == false)
                {
                    return package.Developer.DevCode == developerDevCode;
                }

            return false;
        }

        public static ServiceResult RetrieveModuleID(string devCode, string moduleName, ref string devPrefix)
        {
          Tordezo.Extensibility.Packages.TordezoAddOnService.DynaDevServ devModuleService        = new Tordezo.Extensibility.Packages.TordezoAddOnService.DynaDevServ();
          int result                                              = 0;

          if (string.IsNullOrEmpty(moduleName) == false)
          {
            // The module name is turned into its text for the default culture before it is sent.
            moduleName                                            = (string)(Instances.Application.Languages.GetLangFromXML(moduleName, Instances.Application.Languages.DefaultCulture));     
          }
          
          else
          {
            moduleName = string.Empty;  
          }

          devModuleService.Url = Instances.Application.GetRootURLSecured_dotCOM() + "/devsrv/DynaDevServ.asmx?WSDL";
          // devPrefix is overwritten whatever the result code, so callers should use it only when
          // the result is Success, as Package.XmlSerialize does.
          devPrefix                                               = devModuleService.RetrieveExtensionModulePrefix(devCode, moduleName, ref result);

          // The service's integer becomes a ServiceResult by a plain cast, so a code outside 0 to
          // 2 comes back as an unnamed enum value.
          return (ServiceResult)result;
        }
        #endregion

        /// <summary>
        /// Implicit numbering gives DevNotFound 1 and NoMoreFreeModuleId 2; these values must match
        /// the codes RetrieveExtensionModulePrefix returns.
        /// </summary>
        public enum ServiceResult
        {
            Success                          = 0,
            DevNotFound,
            NoMoreFreeModuleId,
        }
    }
}
