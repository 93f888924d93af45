/*
 * Drives publishing of an add-on through a hosted WebBrowser page. Navigate opens the publish page
 * for an add-on and remembers it. PreparePublishingData asks a handler for a package file through
 * RequestFileName, then stores a description XML filled with data from the page's file inputs.
 * PublishPlugIn merges that stored description and the add-on's identity into the publish XML,
 * sends it to a web service and navigates to a completed or failed page. It relies on Navigate and
 * PreparePublishingData having run first, since it reads _addon, _document and _filename.
 * RetrieveModuleID separately asks a development service for a module prefix.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Xml;

using static Tordezo.Foundation.Instances;
using Application = Tordezo.Foundation.Application;

namespace Tordezo.Extensibility.Languages.Publishing
{
	[System.Runtime.InteropServices.ProgId("Tordezo.Extensibility.Languages.Publishing.11")]
	[System.Runtime.InteropServices.Guid("9263EDB3-81CE-4A37-86FD-A8AAF07EFF62")]
	[System.Runtime.InteropServices.ComVisible(true)]
	public class Helper
	{
		#region publish urls

		/// <summary>
		/// Navigate fills the placeholders in this order: EncryptedPrivateKey, display culture LCID
		/// in hex, customer number, add-on kind as an int, and the add-on language LCID.
		/// </summary>
		private const string PublishUrl = "/webservices/plugins/publish.aspx?pk={0}&lang={1}&custid={2}&kind={3}&pilang={4}";
		private const string PublishCompleteUrl = "/webservices/plugins/PublishCompleted.aspx?pk={0}&kind={1}&lang={2}";
		/// <summary>
		/// errcode is either the text returned by the publish service or the fixed code 3, used
		/// when the publish data could not be built.
		/// </summary>
		private const string PublishFailedUrl = "/webservices/plugins/publishfailed.aspx?errcode={0}&kind={1}&lang={2}";
		private const string PublishWebServiceUrl = "/webservices/plugins/PublishService.asmx?WSDL";
		private const string AddOnDevCodeServiceUrl = "/devsrv/DynaDevServ.asmx?WSDL";

		#endregion

		#region private variables
		
		private Addon _addon;
		private string _filename;
		/// <summary>
		/// Because this is a weak reference, the Helper does not keep the browser alive, and
		/// Browser returns null once the control has been collected.
		/// </summary>
		private WeakReference _browser;
		/// <summary>
		/// Description XML loaded by PreparePublishingData; GeneratePublishData later walks its
		/// child elements to fill the publish document.
		/// </summary>
		private System.Xml.XmlDocument _document;
		#endregion

		#region events

		/// <summary>
		/// Raised by OnRequestFileName; a handler supplies the package file path or cancels the
		/// preparation.
		/// </summary>
		public event EventHandler<FileNameEventArgs> RequestFileName;

		#endregion

		#region private methods

		/// <summary>
		/// Compose final url.
		/// </summary>
		private string GetUrl(string url)
		{
			// The relative path is appended as is, which is why every path constant begins with a
			// slash.
			return Foundation.Instances.Application.GetRootURL_dotCOM() + url;
		}

		#endregion

		#region constructors

		/// <summary>
		/// Default constructor.
		/// </summary>
		public Helper(WebBrowser browser)
		{
			_browser = new WeakReference(browser);
		}

		#endregion

		#region properties

		public WebBrowser Browser
		{
			get { return (WebBrowser)_browser.Target; }
		}

		#endregion

		#region public methods

		/// <summary>
		/// Navigate to publisher page.
		/// </summary>
		public void Navigate(Addon addon)
		{
			string pilock = ((EvmeVio._IAddonId)addon.Identification).EncryptedPrivateKey;
			string lang   = ((LormeVio._ICulture)((RalleRix._CLanguages)Application.Languages).DisplayCulture).LCIDHex;
			string custid = System.Convert.ToString(((RennoVel._CProductInfo)((RennoVel._CLicensing)Application.Licensing).ProductInfo).Customer);
			string pilang = addon.Language.Lcid;
			string url    = string.Format(GetUrl(PublishUrl), pilock, lang, custid, Convert.ToInt32(addon.Kind), pilang);
			
			// Kept for PublishPlugIn, which builds its result URLs from it, and for CloseWindow,
			// which reopens this page.
			_addon = addon;

			this.Browser.Navigate(url);
		}

		/// <summary>
		/// Prepare all publishing data.
		/// </summary>
		public bool PreparePublishingData(string xml)
		{
			// If the request is cancelled, false is returned and _document keeps its previous
			// contents.
			if (OnRequestFileName())
			{
				_document = new XmlDocument();
				// With no resolver, LoadXml does not fetch external resources such as DTDs
				// referenced by the XML.
				_document.XmlResolver = null;

				try
				{
					_document.LoadXml(xml);
				}
				catch (Exception ex)
				{
					Application.ShowMessage(ex.ToString());
					return false;
				}

				// Each child's id is looked up among the current page's elements. Matching file
				// inputs supply their path and attributes, while other filebrowser entries lose
				// their value. A false result from PrepareFileBrowserData stops the loop and the
				// method.
				foreach(XmlElement element in _document.DocumentElement.ChildNodes)
				{
					HtmlElement htmlElement = this.Browser.Document.GetElementById(element.GetAttribute("id"));
					if ((htmlElement != null) && IsFileInputElement(htmlElement))
					{
						if (!PrepareFileBrowserData(element, htmlElement))
						{
							return false;
						}
					}
					else if (string.Compare(element.GetAttribute("type"), "filebrowser", true) == 0)
					{
						// File paths are only taken from the file input elements of the page.
						element.RemoveAttribute("value");
					}
				}

				return true;
			}

			return false;
		}

		/// <summary>
		/// Decomposes file and call method to perform publishing.
		/// </summary>
		public void PublishPlugIn(string xml)
		{
			// GeneratePublishData rewrites xml in place; if it fails, the failure page is shown
			// with code 3.
			if (GeneratePublishData(ref xml))
			{
				com.tordezo.www.PublishService ws = new com.tordezo.www.PublishService();
				string result = string.Empty;

				ws.Url = GetUrl(PublishWebServiceUrl);
				result = ws.PublishPlugIn(xml);

				// An empty reply from the service counts as success, and any other text is passed
				// on as the error code.
				if (string.IsNullOrEmpty(result))
				{
					Browser.Navigate(string.Format(GetUrl(PublishCompleteUrl), ((EvmeVio._IAddonId)_addon.Identification).EncryptedPrivateKey, Convert.ToInt32(_addon.Kind), ((LormeVio._ICulture)((RalleRix._CLanguages)Application.Languages).DisplayCulture).LCIDHex));
				}
				else
				{
					Browser.Navigate(string.Format(GetUrl(PublishFailedUrl), result, Convert.ToInt32(_addon.Kind), ((LormeVio._ICulture)((RalleRix._CLanguages)Application.Languages).DisplayCulture).LCIDHex));
				}
			}
			else
			{
				Browser.Navigate(string.Format(GetUrl(PublishFailedUrl), "3", Convert.ToInt32(_addon.Kind), ((LormeVio._ICulture)((RalleRix._CLanguages)Application.Languages).DisplayCulture).LCIDHex));
			}
		}

		/// <summary>
		/// Retrieve developement module prefix from add-on development server.
		/// </summary>
		/// <param name="devCode">Registered developer code.</param>
		/// <param name="moduleName">Module name, e.g. PurchaseOrder, SalesOrder.</param>
		/// <param name="devPrefix">Development prefix of corresponding module.</param>
		/// <returns>A boolean value indicates if hand-shaking is successful.</returns>
		public bool RetrieveModuleID(string devCode, string moduleName, ref string devPrefix)
		{
			Tordezo.Extensibility.Languages.TordezoAddOnService.DynaDevServ ws = new Tordezo.Extensibility.Languages.TordezoAddOnService.DynaDevServ();
			Helper.ServiceResult serviceResult = ServiceResult.Success;
			int result = 0;

			ws.Url = GetUrl(AddOnDevCodeServiceUrl);
			// The service returns the prefix and writes a status number into result, which is then
			// cast to ServiceResult.
			devPrefix = ws.RetrieveExtensionModulePrefix(devCode, moduleName, ref result);
			serviceResult = (Helper.ServiceResult)result;

			// The status is only checked when a prefix came back; an empty prefix shows a single
			// message whatever the status. Status numbers outside the enum reach default and
			// return false silently.
			if (!string.IsNullOrEmpty(devPrefix))
			{
				switch (serviceResult)
				{
					case ServiceResult.Success:
						return true;
					case ServiceResult.DevNotFound:
						Application.ShowMessage(Tordezo.Foundation.Instances.Resources.GetText(864, "Designer"));
						return false;
					case ServiceResult.NoMoreFreeModuleId:
						Application.ShowMessage(Tordezo.Foundation.Instances.Resources.GetText(865, "Designer"));
						return false;
					default:
						return false;
				}
			}
			else
			{
				Application.ShowMessage(Tordezo.Foundation.Instances.Resources.GetText(955, "Designer"));
			}
			return false;
		}

		public void CloseWindow()
		{
			// Reopens the publish page for the add-on passed to the last Navigate call.
			Navigate(_addon);
		}

		#endregion

		#region private methods

		/// <summary>
		/// Copies the input's path into element's value, then fills each child by its
		/// readAttribute. "value" gets only the file name part, "action" gets the possibly changed
		/// action, and any other name gets that attribute of the input. For example, path
		/// C:\pkg\a.sxm with action "delete" gives a.sxm and "update". Both branches end with
		/// result true.
		/// </summary>
		private bool PrepareFileBrowserData(XmlElement element, HtmlElement inputElement)
		{
			string action = inputElement.GetAttribute("action");
			string value = inputElement.GetAttribute("value");
			bool result = false;

			if (string.IsNullOrEmpty(value))
			{
				result = true;				
			}
			else
			{
				//Always set result true.
				result = true;

				//Change action if a value is set.
				if (string.Compare(action, "delete", true) == 0)
				{
					// A chosen file turns a pending delete into an update.
					action = "update";
				}
			}

			if (result)
			{
				element.SetAttribute("value", value);

				foreach (XmlElement childElement in element.ChildNodes)
				{
					string readAttribute = childElement.GetAttribute("readAttribute");

					if (0 == string.Compare(readAttribute, "value", true))
					{
						childElement.SetAttribute("value", Path.GetFileName(value));
					}
					else if (0 == string.Compare(readAttribute, "action", true))
					{
						childElement.SetAttribute("value", action);
					}
					else
					{
						childElement.SetAttribute("value", inputElement.GetAttribute(readAttribute));
					}
				}
			}

			return result;
		}

		private bool GeneratePublishData(ref string xml)
		{
			XmlDocument doc = new XmlDocument();
			XmlElement elem = null;
			doc.XmlResolver = null;
			
			try
			{
				doc.LoadXml(xml);
			}
			catch (Exception ex)
			{
				Application.ShowMessage(ex.ToString());
				return false;
			}

			// Stamps the add-on identity, developer codes and framework version range onto
			// /publish/data.
			elem = (XmlElement)doc.SelectSingleNode("/publish/data");

			elem.SetAttribute("guid", ((EvmeVio._IAddonId)_addon.Identification).EncryptedId);
			elem.SetAttribute("privateKey", ((EvmeVio._IAddonId)_addon.Identification).EncryptedPrivateKey);
			elem.SetAttribute("devPrefix", ((EvmeVio._IAddonDeveloper)_addon.Developer).EncryptedDevPrefix);
			elem.SetAttribute("devCode", ((EvmeVio._IAddonDeveloper)_addon.Developer).EncryptedDevCode);
			elem.SetAttribute("frameworkversion", ((EvmeVio._IAddonId)_addon.Identification).FrameworkVersion);
			elem.SetAttribute("frameworkminversion", ((EvmeVio._IAddonId)_addon.Identification).FrameworkMinVersion);
			elem.SetAttribute("frameworkmaxversion", ((EvmeVio._IAddonId)_addon.Identification).FrameworkMaxVersion);

			// If the template has an sxm element, the file from RequestFileName is embedded in it
			// as Base64 with its bare name; without a file name the whole build fails.
			elem = (XmlElement)doc.SelectSingleNode("/publish/data/sxm");
			if (elem != null)
			{
				if (string.IsNullOrEmpty(_filename))
				{
					return false;
				}
				elem.SetAttribute("filename", Path.GetFileName(_filename));
				elem.InnerText = Convert.ToBase64String(File.ReadAllBytes(_filename));
			}

			// Each description entry carries an xpath into the publish document. Matches receive
			// its data through SetElementData, and entries whose path finds nothing are skipped.
			foreach (XmlElement inputElement in _document.DocumentElement.ChildNodes)
			{
				elem = (XmlElement)doc.SelectSingleNode(inputElement.GetAttribute("xpath"));

				if (elem != null)
				{
					SetElementData(inputElement, elem);
				}
			}

			xml = doc.InnerXml;
			return true;
		}

		private bool ValidateFileSize(string filename, int maxFileSize)
		{
			System.IO.FileInfo fileInfo = new System.IO.FileInfo(filename);
			int size = 0;
			
			try
			{
				// Integer division by 1024 truncates, so 2047 bytes count as 1 KB when compared
				// with maxFileSize. A missing file throws here when Length is read.
				size = Convert.ToInt32(fileInfo.Length / 1024);
			}
			catch (System.IO.FileNotFoundException)
			{
				Application.ShowMessage(string.Format(Foundation.Instances.Resources.GetText(367, "Designer"), filename));
				return false;
			}
			
			if (size > maxFileSize)
			{
				Application.ShowMessage(string.Format(Foundation.Instances.Resources.GetText(917, "Designer"), filename, maxFileSize));
				return false;
			}
			return true;
		}

		private bool IsFileInputElement(HtmlElement element)
		{
			// Matches only INPUT elements of type file, ignoring case in both.
			return ((string.Compare(element.TagName, "INPUT", true) == 0) && (string.Compare(element.GetAttribute("type"), "file", true) == 0 ));
		}

		private void SetElementData(XmlElement source, XmlElement target)
		{
			// Only filebrowser entries change the target. The file is embedded as Base64 only if
			// it exists. Each child's attribute/value pair is still copied onto the target as an
			// attribute.
			if (string.Compare(source.GetAttribute("type"), "filebrowser", true) == 0)
			{
				string path = source.GetAttribute("value");
				if (File.Exists(path))
				{
					target.InnerText = Convert.ToBase64String(File.ReadAllBytes(path));
				}
				foreach (XmlElement element in source.ChildNodes)
				{
					target.SetAttribute(element.GetAttribute("attribute"), element.GetAttribute("value"));
				}
			}
		}

		private bool OnRequestFileName()
		{
			FileNameEventArgs e = new FileNameEventArgs();
			
			// With no handler, Filename stays empty and Cancel false, so preparation goes on
			// without a file.
			if (RequestFileName != null)
				RequestFileName(this, e);

			_filename = e.Filename;
			return !e.Cancel;
		}

		#endregion

		/// <summary>
		/// Status numbers written by the development service in RetrieveModuleID.
		/// </summary>
		private enum ServiceResult : int
		{
			Success = 0,
			DevNotFound = 1,
			NoMoreFreeModuleId = 2
		}
	}
}
