/*
 * Edits the user's culture list kept in usercultures.xml under a resources path, creating the
 * folder if needed and loading the file when it exists. Remove and Add return the same helper so
 * calls can be chained. Nothing reaches disk until Save writes the whole list.
 */
using System.IO;
using System.Runtime.InteropServices;
using LormeVio;

namespace Tordezo.Extensibility.Languages
{
  [ComVisible(false)]
  class SyncUserCultureHelper
  {
    private string _filename;
    private RalleRix.CCultures _cultures;

    /// <summary>
    /// Uses the application's user resources path.
    /// </summary>
    public SyncUserCultureHelper() : this(Tordezo.Foundation.Instances.Application.Languages.GetUserResourcesPath())
    {
    }

    public SyncUserCultureHelper(string path)
    {
      _filename = PrepareFile(path);
      _cultures = new RalleRix.CCulturesClass();
      if (File.Exists(_filename))
        _cultures.LoadFromFile(_filename, false);
    }
  
    /// <summary>
    /// An lcid that is not in the list is ignored.
    /// </summary>
    internal SyncUserCultureHelper Remove(string key)
    {
      if (_cultures.ContainsLcid(key))
        _cultures.Remove(key);
      return this;
    }
    
    /// <summary>
    /// Builds a culture from the arguments and hands it to Replace. The licence type is stored as
    /// returned by AddonHelper.EncryptLicenseType.
    /// </summary>
    internal SyncUserCultureHelper Add(string EnglishName, string DisplayName, string Name, int LCID, string LCIDHex, string AddonId,
                                       string ParentCulture, string FallbackCulture, string Version, string LicenseType, int OEMCodePage)
    {
      LormeVio.ICulture culture = new RalleRix.CCultureClass() as ICulture;
      culture.EnglishName = EnglishName;
      culture.DisplayName = DisplayName;
      culture.Name        = Name;
      culture.Lcid        = LCID;
      culture.LCIDHex     = LCIDHex;
      culture.AddonId     = AddonId;
      culture.ParentCulture = ParentCulture;
      culture.FallbackCulture = FallbackCulture;
      culture.Version     = Version;
      culture.OEMCodePage = OEMCodePage;
      culture.AddonLicenseType = AddonHelper.EncryptLicenseType(LicenseType);
      
      _cultures.Replace(culture);
      
      return this;
    }

    /// <summary>
    /// Serializes the full list into a "data" element of a new document and overwrites the file.
    /// </summary>
    internal void Save() 
    {
      IXMLSerializable serializableCultures = _cultures as IXMLSerializable;
      MSXML2.IXMLDOMDocument2 doc = Tordezo.Core.Utils.GetInstance().CreateXMLDocument();
      MSXML2.IXMLDOMElement el    = doc.createElement("data");
      doc.appendChild(serializableCultures.XMLSerialize(ref el));
      doc.save(_filename);
      serializableCultures = null;
      doc = null;
    }

    internal bool IsActive(string lcid)
    {
      return _cultures.ContainsLcid(lcid);
    }

    /// <summary>
    /// Creates the folder if it is absent and returns the full file path; the file itself is not
    /// created here.
    /// </summary>
    private string PrepareFile(string filePath)
    {
      if (!Directory.Exists(filePath))
        Directory.CreateDirectory(filePath);
      return Path.Combine(filePath, @"usercultures.xml");
    }
  }
}
