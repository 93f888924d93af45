using System;

using LormeVio;
using static Tordezo.Foundation.Instances;

namespace Tordezo.Extensibility.Languages
{
	/// <summary>
	/// Personalized language resource of the company.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class LanguageResource : LanguageInterface
	{
		#region members

		private Parameter _param;
		private Resources.Language _language;
		private string _guid;
		private DLRDatabaseHelper _dlrDatabaseHelper;


		#endregion

		#region constructors

		/// <summary>
		/// Constructor for opening a personalized language if exist
		/// </summary>
		public LanguageResource()
		{
			// A missing document means the company has no stored language, so opening fails
			// instead of starting an empty one.
			System.Xml.XmlDocument doc        = DatabaseHelper.GetDLRXmlDocument();
			
			//Check to see if the file exist then throw the error if there is no file.
			if (doc == null)
				throw new Exception ("There is not personalized language for this company.");

			_guid = doc.DocumentElement.GetAttribute("guid");

			_language		  = new Resources.Language(Addon.SetAddonParameter(AddonTypeOfAction.DesignOpenAddon), doc.DocumentElement);
		}

		/// <summary>
		/// Constructor for creating a new personalized language.
		/// </summary>
		/// <param name="culture">Culture of the new language</param>
		public LanguageResource(ICulture culture)
		{			
			System.Xml.XmlDocument doc = DatabaseHelper.GetDLRXmlDocument();

			//Check to see if the file is existing.
			if (doc != null)
				throw new Exception("There is already a personalized language for this company.");

			// The "b" format wraps the 32 hex digits and hyphens in braces, and ToUpper makes the
			// letters uppercase.
			_guid = System.Guid.NewGuid().ToString("b").ToUpper();

			_language = new Resources.Language(Addon.SetAddonParameter(AddonTypeOfAction.DesignCreateNewAddon), culture);
		}

		/// <summary>
		/// An import may replace the stored language only when both carry a guid and they match
		/// ignoring case, or when either guid is empty.
		/// </summary>
		public LanguageResource (System.Xml.XmlDocument doc)
		{
			System.Xml.XmlDocument existingDoc = DatabaseHelper.GetDLRXmlDocument();
			
			//Check to see if the file is existing.
			if (existingDoc != null)
			{
				string currentGUID = existingDoc.DocumentElement.GetAttribute("guid");
				string guid = doc.DocumentElement.GetAttribute("guid");
				if ((!string.IsNullOrEmpty(currentGUID)) && (!string.IsNullOrEmpty(guid)))
				{
					if (string.Compare(currentGUID, guid, true) != 0)
						throw new Exception("There is already a personalized language for this company.");
				}

			}

			_guid = doc.DocumentElement.GetAttribute("guid");			

			_language = new Resources.Language(Addon.SetAddonParameter(AddonTypeOfAction.DesignOpenAddon), doc.DocumentElement);			
		}


		/// <summary>
		/// Always returns true; the result carries no outcome from the helper.
		/// </summary>
		public bool Commit()
		{
			DatabaseHelper.SetDLRXmlDocument(this);
			return true;			
		}

		public bool Remove()
		{
			DatabaseHelper.TryDLRRemove(this);
			return true;
		}

		#endregion

		#region properties

		public string Guid
		{
			get { return _guid; }
		}
		#endregion
		
		#region methods
		public System.Xml.XmlDocument GetCurrentContents()
		{
			System.Xml.XmlDocument doc  = new System.Xml.XmlDocument();
			System.Xml.XmlElement  elem = _language.Serialize(doc.CreateElement("language"));
			// The guid is written on the root element so that the opening constructor reads it
			// back from the same place.
			elem.SetAttribute("guid", _guid);
			doc.AppendChild(elem);
			return doc;
		}


		public Resources.ILanguage Language
		{
			get { return _language; }
		}

		public string Key 
		{
			get
			{
				// The Lcid is followed directly by the guid, with no separator.
				return _language.Lcid + this._guid;
			}
		}

		private DLRDatabaseHelper DatabaseHelper
		{
			get 
			{
				// The helper is created on first use and kept for the lifetime of this instance.
				if (_dlrDatabaseHelper == null)
					_dlrDatabaseHelper = new DLRDatabaseHelper();
				return _dlrDatabaseHelper;
			}
		}
		#endregion
	}
}
