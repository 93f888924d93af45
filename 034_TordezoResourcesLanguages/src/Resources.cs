using System;
using System.Runtime.InteropServices;
using System.IO;
using System.Text;
using System.Collections.Generic;
using LormeVio;
using Tordezo.Resources.Languages.Properties;

namespace Tordezo.Resources.Languages
{
    /// <summary>
    /// Resources class: internal use
    /// Resources is the main class used for accessing string
    /// resources in Tordezo systems. 
    /// This class will be used by all Tordezo VB & Tordezo C# 
    /// applications, let it be GUI or service component (ASP.Net or COM+/.Net)
    /// </summary>
    public class Resources : LormeVio.IResources
    {
        // 
        // Constants and members property
        // 
        private const string DefaultUserResourceFolder = "resource";
        /// <summary>
        /// Always ends in a backslash once set through PathUserResources.
        /// </summary>
        private string _pathUserResources;
        private string _pathSystemResources;

        // 
        // Events definition 
        // 
        
        /// <summary>
        /// Fired whenever a culture file has been not found 
        /// in user directory. You can then copy the required
        /// lcid xml file into users folder and initiate an
        /// unload / reload of resources.
        /// For performance loading / unloading resources
        /// is not the best way to cache them, but its
        /// going to be easier to do it this way then
        /// restarting everything when adding a new
        /// language file to users folder.  
        /// </summary>
        /// <param name="lcid"></param>
        public delegate void ResourcesFileNotFoundEventHandler(string lcid);
        /// <summary>
        /// Raised when no addon id is known for an LCID, or when the user resource file is missing.
        /// A handler may copy the file in place, because the file's existence is checked again
        /// afterwards.
        /// </summary>
        public event ResourcesFileNotFoundEventHandler ResourcesFileNotFound;
        
        /// <summary>
        /// Fired whenever resources needs to request a GUID for
        /// a culture defined in DLRS file.
        /// </summary>
        /// <param name="lcid"></param>
        /// <param name="addonId"></param>
        public delegate void RequestResourcesAddonIdEventHandler(string lcid, ref string addonId);
        /// <summary>
        /// A handler may fill addonId by ref. Leaving it empty means no addon id is known.
        /// </summary>
        public event RequestResourcesAddonIdEventHandler RequestResourcesAddonId;
        
        /// <summary>
        /// Fired whenever resources needs to request a DLR file 
        /// contents (as binary string !) 
        /// </summary>
        public delegate void RequestDLRContentsEventHandler(string key, ref string contents);
        /// <summary>
        /// key is the LCID followed directly by the addon id. The handler returns the XML text by
        /// ref, and empty means not provided.
        /// </summary>
        public event RequestDLRContentsEventHandler RequestDLRContents;

        /// <summary>
        /// Specify the culture to lookup resources. This culture will
        /// be used for example to lookup string when displaying a listview
        /// </summary>
        public LormeVio.ICulture DisplayLcid
        {
            get
            {
                return DisplayCulture;
            }
            set
            {
                DisplayCulture = value;
            }
        }

        /// <summary>
        /// Specify the default culture to lookup resources. This culture will
        /// be used for example to lookup string when displaying generic message box 
        /// </summary>
        public LormeVio.ICulture DefaultLcid
        {
            get
            {
                return DefaultCulture;
            }
            set
            {
                DefaultCulture = value;
            }
        }

        /// <summary>
        /// Specify the current lcid 
        /// </summary>
        public LormeVio.ICulture DisplayCulture
        {
            get
            {
                return _displayCulture;
            }
            // Stores the culture's LCID and addon id as plain strings, because every lookup uses
            // those strings. Null clears both to empty, which sends lookups to the LCID-based
            // addon search.
            set
            {
                _displayCulture = value;
                if (_displayCulture != null)
                {
                    _displayLcidHex = _displayCulture.LCIDHex;
                    _displayAddonId = _displayCulture.AddonId;
                }
                else
                {
                    _displayLcidHex = string.Empty;
                    _displayAddonId = string.Empty;
                }
            }
        }
        
        /// <summary>
        /// Specify the current lcid 
        /// </summary>
        public LormeVio.ICulture DefaultCulture
        {
            get
            {
                return _defaultCulture;
            }
            // Null clears the default LCID to empty. After that, the default-language fallback
            // only finds resources already keyed with an empty LCID.
            set
            {
                _defaultCulture = value;
                if (_defaultCulture != null)
                {
                    _defaultLcidHex = _defaultCulture.LCIDHex;
                    _defaultAddonId = _defaultCulture.AddonId;
                }
                else
                {
                    _defaultLcidHex = string.Empty;
                    _defaultAddonId = string.Empty;
                }
            }
        }

        /// <summary>
        /// Specify a path where to lookup users defined resources
        /// </summary>
        public string PathUserResources
        {
            get
            {
                return _pathUserResources;
            }
            // Throws on null. A trailing backslash is added so the combined paths always have a
            // separator.
            set
            {
                _pathUserResources = value;
                if (!_pathUserResources.EndsWith(@"\"))
                {
                    _pathUserResources += @"\";
                }
            }
        }
        
        /// <summary>
        /// Specify the path where to lookup system defined resources
        /// </summary>
        public string PathSystemResources
        {
            get
            {
                return _pathSystemResources;
            }
            set
            {
                _pathSystemResources = value;
                
            }
        }

        #region Private variables 

        private string _displayLcidHex;
        
        private string _displayAddonId;
        
        private LormeVio.ICulture _displayCulture;
        
        private LormeVio.ICulture _defaultCulture;
        
        /// <summary>
        /// Used as the first fallback LCID until DefaultCulture is set.
        /// </summary>
        private string _defaultLcidHex = "0409";
        
        private string _defaultAddonId = string.Empty;
        
        /// <summary>
        /// Keys built by GetResourceKey, sorted case-insensitively. These run parallel to
        /// _resources, and each key selects one project's Resource.
        /// </summary>
        private string[] _index = new string[1];

        private Resource[] _resources = new Resource[1];

        private string[] _loadedLcid = new string[1];

        private AddonIndex _addonIdent = new AddonIndex();

        /// <summary>
        /// Shows whether _index holds real entries, or only the single placeholder slot.
        /// </summary>
        private bool _hasVectorInitialized = false;
        
        private bool _hasFirstLcidLoaded = false;
        #endregion 
        #region Memory recovery 
        /// <summary>
        /// Recover memory by unloading a specific resource
        /// </summary>
        /// <remarks>
        /// Will lookup resources to see if a Addon Id matches the culture one
        /// then it will remove this resource from memory cache
        /// </remarks>
        /// <param name="culture">Culture whose Addon Id is unloaded</param>
        public bool UnloadResource(LormeVio.ICulture culture)
        {
            // Removes every key that starts with the culture's addon id and returns false in all
            // cases. Note that GetResourceKey puts the addon id first.
            int idx, first, last, i;

            idx = 0;
            first = -1;
            last = _index.Length - 1;
            string strAddonID = culture.AddonId;

            for (i = 0; i <= last; ++i)
            {
                // Keys shorter than the addon id make Substring throw. The shift below assumes the
                // matches form one block, which holds because the keys are sorted.
                if (string.Compare(strAddonID, _index[i].Substring(0, strAddonID.Length), true) == 0)
                {
                    if (first == -1)
                    {
                        first = i;
                    }
                    idx = idx + 1;
                }
            }
            if (first != -1)
            {
                for (i = first; i <= last - idx; ++i)
                {
                    _index[i] = _index[i + idx];
                    _resources[i] = _resources[i + idx];
                }
                Array.Resize(ref _index, last - idx + 1);
                Array.Resize(ref _resources, last - idx + 1);
                // Falls back to the placeholder state when the block removed was the whole index.
                if (last - idx + 1 == 0)
                {
                    _index = new string[1];
                    _resources = new Resource[1];
                    _hasVectorInitialized = false;
                }
                _addonIdent.Remove(culture.LCIDHex, culture.AddonId);
                return false;
            }
            return false;
        }

        #endregion 

        /// <summary>
        /// Returns a localized string taking resource id and project name as argument.
        /// Current language is used to localize this string and will fallback to default 
        /// language if the string can't be found in users defined resources
        /// </summary>
        /// <param name="id">RessourceId to lookup</param>
        /// <param name="projectName">A project name like "Customer", "Interop", "Common"</param>
        /// <returns>Returns a localized string</returns>
        public string GetString(int id, string projectName)
        {
            return GetString(id, projectName, _displayLcidHex, _displayAddonId);
        }

        /// <summary>
        /// Returns a localized string taking resource id as argument and using
        /// the "Common" project. Each application should have its own project
        /// resource file and the Common project should only contains messages
        /// generic to all applications
        /// </summary>
        /// <param name="id"></param>
        /// <returns></returns>
        public string GetString(int id)
        {
            return GetString(id, "Common");
        }

        /// <summary>
        /// Returns a localized string taking resource id and project name as argument.
        /// Users defined culture is used to localize this string.
        /// </summary>
        /// <param name="id">RessourceId to lookup</param>
        /// <param name="projectName">A project name like "Customer", "Interop", "Common"</param>
        /// <param name="culture">lcid to use to localize this resource</param>
        /// <returns>Returns a localized string</returns>
        public string GetString(int id, string projectName, LormeVio.ICulture culture)
        {
            if (culture == null)
            {
                return GetString(id, projectName, _displayLcidHex, _displayAddonId);
            }
            else
            {
                return GetString(id, projectName, culture.LCIDHex, culture.AddonId);
            }
        }

        /// <summary>
        /// Returns a localized string taking resource id and project name as argument.
        /// </summary>
        /// <param name="id">RessourceId to lookup</param>
        /// <param name="projectName">A project name like "Customer", "Interop", "Common"</param>
        /// <param name="culture">Culture to use, display culture when null</param>
        /// <returns>Returns a localized string</returns>
        public string GetString(int id, string projectName, Culture culture)
        {
            if (culture == null)
            {
                return GetString(id, projectName, _displayLcidHex, _displayAddonId);
            }
            else
            {
                return GetString(id, projectName, culture.LcidHex, culture.AddonId);
            }
        }

        /// <summary>
        /// An empty lcid means the display LCID. An empty addonId means the first addon loaded for
        /// that LCID. If the string is missing, the default LCID is tried next, then the system
        /// file.
        /// </summary>
        public string GetString(int id, string projectName, string lcid, string addonId)
        {
            Resource loadedResource;
            int idx;
            if (string.IsNullOrEmpty(lcid))
            {
                lcid = _displayLcidHex;
            }
            if (string.IsNullOrEmpty(addonId))
            {
                addonId = _addonIdent.GetAddonIdent(lcid);
            }
            projectName = GetProject(projectName);

            loadedResource = GetResource(projectName, lcid, addonId);
            if (loadedResource != null)
            {
                idx = loadedResource.GetIndex(id);
                if (idx == -1)
                {
                    return TryGetString(id, projectName, FindWorkingLcidEnum.fwlDefaultLcid, lcid);
                }
                else
                {
                    return loadedResource.GetStringAt(idx);
                }
            }
            else
            {
                return TryGetString(id, projectName, FindWorkingLcidEnum.fwlDefaultLcid, lcid);
            }
        }

        /// <summary>
        /// Runs the fallback chain. From the default LCID it goes on to the system resources, and
        /// when those also fail it logs the error and returns "*id*".
        /// </summary>
        private string TryGetString(int id, string projectName, FindWorkingLcidEnum tryLcid, string lcid)
        {
            Resource loadedResource = null;
            string proposedLcid = string.Empty;
            string proposedAddonId = string.Empty;
            switch (tryLcid)
            {
                case FindWorkingLcidEnum.fwlDefaultLcid:
                    proposedLcid = _defaultLcidHex;
                    // The default addon id is looked up once and then cached. After that it is
                    // reused even if more addons load for the same LCID.
                    if (string.IsNullOrEmpty(_defaultAddonId) && !string.IsNullOrEmpty(proposedLcid))
                    {
                        _defaultAddonId = _addonIdent.GetAddonIdent(proposedLcid);
                    }
                    proposedAddonId = _defaultAddonId;
                    tryLcid = FindWorkingLcidEnum.fwlSystemResources;
                    break;
                case FindWorkingLcidEnum.fwlSystemResources:
                    tryLcid = FindWorkingLcidEnum.fwlLcidNotFound;
                    break;
            }
            loadedResource = GetResource(projectName, proposedLcid, proposedAddonId);
            if (loadedResource != null)
            {
                // A resource that lacks the id counts as not found, so the system file gets a
                // chance.
                if (loadedResource.GetIndex(id) == -1)
                {
                    loadedResource = null;
                }
            }

            if (loadedResource == null && tryLcid == FindWorkingLcidEnum.fwlSystemResources)
            {
                loadedResource = GetSystemResource(projectName);
            }

            if (loadedResource != null)
            {
                return loadedResource.GetString(id);
            }
            else
            {
                LogError("Language tag not found. Culture lcid : " + lcid + ", project name : " + projectName + ", tag #" + id);
                return "*" + id + "*";
            }
        }

        /// <summary>
        /// Writes through a COM object made for each call. It is released in finally so the COM
        /// reference does not outlive the call.
        /// </summary>
        private void LogError(string message)
        {
            LormeVio.CUtils utils = new LormeVio.CUtilsClass();
            try
            {
                utils.LogError(96, "Tordezo.Resources.Languages", message, 0, false);
            }
            finally
            {
                if (utils != null && Marshal.IsComObject(utils))
                {
                    Marshal.ReleaseComObject(utils);
                }
            }
        }

        /// <summary>
        /// The system LCID and addon id are read from defaultlanguage.xml on first use.
        /// </summary>
        private string _systemLcid;
        
        private string _systemGuid;
        
        private bool _systemResourceTried;

        private Resource GetSystemResource(string projectName)
        {
            //
            // Test for system resource availability. 
            // System resources are defined in a xml file
            // named "defaultlanguage.xml"
            //
            string filename;
            string key;
            int idx;
            // The file is tried only once, whether or not it exists or loads. After a failed
            // attempt, the system fallback stays off until the object is recreated.
            if (string.IsNullOrEmpty(_systemLcid) && !_systemResourceTried)
            {
                filename = Path.Combine(_pathSystemResources, "defaultlanguage.xml");
                if (File.Exists(filename))
                {
                    if (LoadNewResource(ref _systemLcid, ref _systemGuid, filename, true))
                    {
                        _addonIdent.Add(_systemLcid, _systemGuid);
                    }
                }
                _systemResourceTried = true;
            }
            if (!string.IsNullOrEmpty(_systemLcid))
            {
                key = GetResourceKey(_systemGuid, _systemLcid, projectName);
                idx = ArraySearch.BinarySearch(key, ref _index);
                if (idx != -1)
                {
                    return _resources[idx];
                }
            }
            return null;
        }

        /// <summary>
        /// Retrieves resources based on addonId (guid) and lcid 
        /// </summary>
        /// <remarks>
        /// GUID and LCID is necessary to look for a specific resource
        /// because various culture are store in a large list.
        /// </remarks>
        /// <param name="projectName">Project Name</param>
        /// <param name="lcid">Language</param>
        /// <param name="addonId">Addon (module) unique id</param>
        /// <returns>Resource that matched</returns>
        public Resource GetResource(string projectName, string lcid, string addonId)
        {
            int idx;
            //
            // If addon Id is empty, we're requesting a GUID for this culture
            //
            if (addonId == null || addonId.Length <= 0)
            {
                // Fills in the first addon already indexed for this LCID. This can stay null, and
                // the key then starts with "+".
                addonId = _addonIdent.GetAddonIdent(lcid);
            }
            //
            // Identify string based on this project 
            // and culture 
            //
            idx = ArraySearch.BinarySearch(GetResourceKey(addonId, lcid, projectName), ref _index);
            //
            // When culture is available, return it. 
            // If culture is not available, we need to load it from disk 
            // or by revaluating subscriber events
            //
            if (idx != -1)
            {
                return _resources[idx];
            }
            else
            {
                // A miss triggers a load from events or disk, so a plain lookup can raise events
                // and read files.
                return AddResources(lcid, projectName, addonId);
            }
        }

        /// <summary>
        /// Used to load resources. 
        /// </summary>
        /// <param name="lcid">Current lcid for this culture</param>
        /// <param name="projectName">Current project name</param>
        /// <param name="addonId">Current module id</param>
        /// <returns>Returns a loaded resource</returns>
        private Resource AddResources(string lcid, string projectName, string addonId)
        {
            string key;
            int idx;
            string contentFile;
            string contentStream;
            bool loadOk;

            key = GetResourceKey(addonId, lcid, projectName);
            idx = ArraySearch.BinarySearch(key, ref _index);
            if (idx == -1)
            {
                if (!_addonIdent.IsLoaded(lcid, addonId))
                {
                    contentFile = null;
                    contentStream = null;
                    loadOk = false;
                    GetResources(lcid, ref addonId, ref contentFile, ref contentStream);
                    // Content supplied by an event handler wins over a file on disk.
                    if (!string.IsNullOrEmpty(contentStream))
                    {
                        loadOk = LoadNewResource(ref lcid, ref addonId, contentStream, false);
                    }
                    else
                    {
                        if (!string.IsNullOrEmpty(contentFile))
                        {
                            loadOk = LoadNewResource(ref lcid, ref addonId, contentFile, true);
                        }
                    }
                    if (loadOk)
                    {
                        // The LCID and addon id may have been overwritten from the XML header, so
                        // the key is built again from those values.
                        _addonIdent.Add(lcid, addonId);
                        key = GetResourceKey(addonId, lcid, projectName);
                        idx = ArraySearch.BinarySearch(key, ref _index);
                        if (idx != -1)
                        {
                            return _resources[idx];
                        }
                    }
                }
                return null;
            }
            else
            {
                return _resources[idx];
            }
        }

        private List<Resource> LoadResourceContent(ref string addonId, ref string lcid, string xmlFileOrContents, bool isFile)
        {
            bool result = false;
            XmlResourcesReader reader = new XmlResourcesReader();
            if (isFile)
            {
                result = reader.LoadResourceFromXmlFile(xmlFileOrContents);
            }
            else
            {
                result = reader.LoadResourceFromXml(xmlFileOrContents);
            }
            if (result)
            {
                lcid = reader.Lcid;
                addonId = reader.Guid;
                return reader.Resources;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Appends every project in the XML under the keys addon+lcid+project and then re-sorts the
        /// whole index. If the content yields no entries this throws, and the throw passes up
        /// through GetString.
        /// </summary>
        private bool LoadNewResource(ref string lcid, ref string guid, string xmlFileOrContents, bool isFile)
        {
            List<Resource> Entries = LoadResourceContent(ref guid, ref lcid, xmlFileOrContents, isFile);
            if (Entries != null && Entries.Count > 0)
            {
                int i, c;
                if (_hasVectorInitialized)
                {
                    // Appends after the existing slots. For example, with 3 keys and 2 entries, i
                    // starts at 3 and c is 4, giving 5 slots.
                    i = _index.GetUpperBound(0) + 1;
                    c = (_index.GetUpperBound(0) + (Entries.Count));
                    Array.Resize(ref _index, c + 1);
                    Array.Resize(ref _resources, c + 1);
                }
                else
                {
                    // The first load overwrites the placeholder slot instead of appending after
                    // it.
                    _hasVectorInitialized = true;
                    i = 0;
                    c = (Entries.Count - 1) + (i);
                    Array.Resize(ref _index, c + 1);
                    Array.Resize(ref _resources, c + 1);
                }
                foreach (Resource loadResource in Entries)
                {
                    // Uses the lcid and guid from the XML file, not the ones that were requested.
                    _index[i] = GetResourceKey(guid, lcid, loadResource.ProjectName);
                    _resources[i] = loadResource;
                    i++;
                }
                //
                // And sort the index for quick speed research
                // Sorting resources limit the overhead of the Resources  
                // object when looking for words
                // 
                ArraySearch.QuickSort(0, c, ref _index, ref _resources);
                return true;
            }
            else
            {
                throw new Exception("Unexpected error, cannot deserialize languages xml file!");
            }
        }
        
        /// <summary>
        /// Used to retrieve resources and send them back to Resource object.
        /// This method will lookup resources in user defined path and
        /// will try to fire distant method for resources provider. For example, 
        /// user can request resources to an external schema based database or a DLR file
        /// </summary>
        /// <param name="lcid">Lcid to lookup</param>
        /// <param name="addonId">Guid of addon to lookup</param>
        /// <param name="filename">filename, if resources cached in a file</param>
        /// <param name="contents">resource stream, if resources cached other than on a file</param>
        private void GetResources(string lcid, ref string addonId, ref string filename, ref string contents)
        {
            bool fileNotFoundRaised;
            //
            // Prevent recursive call 
            //
            if (_isInGetResources)
            {
                // Handlers may call back into Resources, and a nested call here returns with the
                // values left unchanged.
                return;
            }
            _isInGetResources = true;
            try
            {
				fileNotFoundRaised = false;
				filename = string.Empty;
				contents = string.Empty;
                //
                // Try getting a GUID based on the LCID. A GUID based on an LCID is a UserID. 
                // This could be used with the DLRS library to send a CultureUserId to 
                // localize a culture. Its nice being an LCID for different typed culture
                // also known as module culture. This module has its 
                // own culture defined in the .xml file.
                //
				if (string.IsNullOrEmpty(addonId))
				{
					if (RequestResourcesAddonId != null)
					{
						RequestResourcesAddonId(lcid, ref addonId);
					}
                    //
                    // If no GUID provided, then assume this is the default culture,
                    // this could be a culture provided with the module if the module
                    // is shipped as is. In such case, its culture somes with the module
                    // and is different than default system culture. To be able to trace
                    // if it hasn't been found in the module, then the default culture was
                    // expected, we must always test for module culture before falling back
                    // to a default culture id, this is done below. The flag fileNotFoundRaised
                    // is to make this assertion.    
                    //
                    if (string.IsNullOrEmpty(addonId))
					{
						// Records that ResourcesFileNotFound has already been raised on this pass,
						// so it is not raised a second time below.
						fileNotFoundRaised = true;
						if (ResourcesFileNotFound != null)
						{
							ResourcesFileNotFound(lcid);
						}
						if (RequestResourcesAddonId != null)
						{
							RequestResourcesAddonId(lcid, ref addonId);
						}
					}
				}
				//
				// ----------------------------------------------------------
				// With a GUID, we can try to locate a file either by requesting 
				// from an external source like a database or a tordezo resource 
				// file. GUID is nice because 2 culture may own the same LCID. 
				// ----------------------------------------------------------
				//
				if (!string.IsNullOrEmpty(addonId))
				{
					if (RequestDLRContents != null)
					{
						//
						// With GUID search in distant object using GUID key
						// Test for contents 
						//
						RequestDLRContents(lcid + addonId, ref contents);
					}
                    //
                    // ----------------------------------------------------------
                    // If no stream was found by distant object. Try to get a 
                    // file based system, this can be used as app.config setting
                    // for locating a different path where resources are located
                    // ----------------------------------------------------------
                    //
                    if (string.IsNullOrEmpty(contents))
                    {
                        filename = Path.Combine(Path.Combine(_pathUserResources, DefaultUserResourceFolder), addonId + ".xml");
                        if (!File.Exists(filename))
						{
							//
							// ------
							// Fallback to cultures not yet defined as a module, have been defined
							// in the config directory (in scope), but have not been yet loaded. 
							// Notify that the file could not be found and check if the external
							// loader found the resource. Doing this in each cycle will assure that
							// we stay fully dynamic to the environnement and dont get stucked if
							// the GUID of the master culture is missing
							// ------
							//
							if (!fileNotFoundRaised)
							{
								if (ResourcesFileNotFound != null)
								{
									ResourcesFileNotFound(lcid);
								}
								// Checks the file again after the event, because a handler may
								// have created it.
								if (!File.Exists(filename))
								{
									filename = string.Empty;
								}
							}
							else
							{
								filename = string.Empty;
							}
						}
					}
				}
            }
            finally
            {
                _isInGetResources = false;
            }
        }
        /// <summary>
        /// Flag to test for recursion in GetResources function.  
        /// </summary>
        private bool _isInGetResources = false;
        private enum FindWorkingLcidEnum
        {
            fwlLcidNotFound = 0,
            fwlDefaultLcid = 1,
            fwlSystemResources = 2
        }

        /// <summary>
        /// Format: guid+lcid+project. An empty guid gives a key such as "+0409+Common".
        /// </summary>
        private static string GetResourceKey(string guid, string lcid, string projectName)
        {
            return guid + "+" + lcid + "+" + projectName;
        }

        private string GetProject(string projectName)
        {
            // Only an empty string maps to "Common"; null passes through unchanged.
            if (string.Compare(projectName, "") == 0)
            {
                return "Common";
            }
            else
            {
                return projectName;
            }
        }
    }
}
