/*
 * Holds one language's loaded projects and, in design processing, a flat list of distinct entries
 * with a WorkProgress tracker. Deserialize reads the stored XML element either on the calling
 * thread or, when DelegateProcess is set, on a background thread that releases a semaphore when it
 * finishes; callers use Wait or IsLoaded before reading results. Design reading pairs each project
 * of the system language file with the stored project of the same name, merges entries that share
 * an English key so only the first is listed, and restores the last edited position. Resource
 * extraction reads the stored projects alone.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Runtime.InteropServices;
using System.Threading;
using RalleRix;
using LormeVio;
using Tordezo.Resources.Languages;
using Tordezo.Foundation;
using Tordezo.Core;
using Tordezo.Common.Components;
using System.IO;

namespace Tordezo.Extensibility.Languages.Resources
{
  [ComVisible(false)]
  class Language : ILanguage
  {
    internal const string DefaultCultureLcid = "0409";

    private string _lcid;
    private ICulture _culture;
    /// <summary>
    /// Maps an English key to the first entry seen with it; it is shared by all projects, so
    /// duplicates are found across projects.
    /// </summary>
    private Dictionary<string, Entry> _existingEntry = new Dictionary<string, Entry>();
    private List<IEntry> _listEntries;
    private List<Project> _listProjects;
    private XmlElement _serializedLanguage;
    /// <summary>
    /// Created with an initial count of 0 and a maximum of 1, and only when DelegateProcess is set.
    /// </summary>
    private Semaphore _loadingSemaphore;
    /// <summary>
    /// Non-null only while a background load runs; DoDeserialization clears it at the end, and
    /// IsLoaded reads it.
    /// </summary>
    private Thread _thread;
    private Parameter _param;
    private WorkProgress _workProgess;

    internal ICulture EnglishUSCulture = Instances.Application.Languages.Cultures[DefaultCultureLcid];

    /// <summary>
    /// Design processing gets a progress tracker and an entry list. CreateNewStructure together
    /// with ProcessStructureOnly uses the system language file itself as the stored element. The
    /// other constructors run this one first and may then replace _serializedLanguage.
    /// </summary>
    public Language(Parameter param)
    {
      _param = param;
      if (_param.TypeOfProcessing == ProcessingType.Design)
      {
        _workProgess = new WorkProgress();
        _listEntries = new List<IEntry>();

        if (_param.CreateNewStructure 
            && _param.ProcessStructureOnly)
          _serializedLanguage = LoadSystemLanguage().DocumentElement;
        
      }

      if (_param.DelegateProcess)
        _loadingSemaphore = new Semaphore(0, 1);
      
      _listProjects = new List<Project>();
    }

    /// <summary>
    /// With a culture, the system language serves as the stored element, and DoDesignRead takes the
    /// lcid from the culture.
    /// </summary>
    public Language(Parameter param, ICulture culture) : this(param)
    {
      _culture = culture;
      _serializedLanguage = LoadSystemLanguage().DocumentElement;
    }

    public Language(Parameter param, XmlElement XmlResource) : this(param)
    {
      _serializedLanguage = XmlResource;
    }

    /// <summary>
    /// Looks up the default culture's addon id and loads resource/&lt;id&gt;.xml under the user
    /// resources path. An empty id or any exception yields null, which DoDesignRead treats as
    /// having no system projects.
    /// </summary>
    private XmlDocument LoadSystemLanguage()
    {
      string sysFilename = null;
      XmlDocument xmlResource = null;
      try
      {
        sysFilename = Instances.Application.Languages.ResourcesHelper.LoadUserCulturesHelper().GetCultureAddonId(DefaultCultureLcid);
        if (sysFilename != string.Empty)
        {
          sysFilename = Path.Combine(Path.Combine(Instances.Application.Languages.GetUserResourcesPath(), @"resource"), sysFilename + @".xml");
          xmlResource = new XmlDocument();
          xmlResource.Load(sysFilename);
        }
        else
          xmlResource = null;
      }
      catch (Exception)
      {
        xmlResource = null;
      }
      return xmlResource;
    }

    internal List<Project> Projects
    {
      get
      {
        return _listProjects;
      }
    }

    /// <summary>
    /// Returns the entry already registered under the same key; otherwise it registers this one and
    /// returns null. The first entry met therefore owns all later duplicates.
    /// </summary>
    private Entry GetFirstDuplicatedEntry(Entry entry)
    {
      string key = entry.Key;
      Entry value = null;
      if (_existingEntry.TryGetValue(key, out value))
        return value;
      else
      {
        _existingEntry.Add(key, entry);
        return null;
      }
    }

    /// <summary>
    /// For example, keys A, B, A give two listed entries, with the second A flagged and attached to
    /// the first. Flags are set here, before ManageTranslationCount runs, so duplicates stay out of
    /// the counts.
    /// </summary>
    private void MergeEntries(List<IEntry> entries)
    {
      Entry currentEntry;
      Entry firstEntry;

      foreach (Entry entry in entries)
      {
        currentEntry = entry;
        firstEntry = GetFirstDuplicatedEntry(entry);
        if (firstEntry != null)
        {
          currentEntry.IsDuplicated = true;
          firstEntry.DuplicatedEntries.Add(currentEntry);
        }
        else
        {
          _listEntries.Add(currentEntry);
          currentEntry.IsDuplicated = false;
          SetCurrentEntryInfo(currentEntry);
        }
      }
    }

    /// <summary>
    /// A match means the same project name (ignoring case) and the same id. The entry's index in
    /// the merged list becomes the current index, and clearing CurrentEntryInfo stops any further
    /// match.
    /// </summary>
    private void SetCurrentEntryInfo(Entry entry)
    {
      if (_param.CurrentEntryInfo != null
          && string.Compare(_param.CurrentEntryInfo.ProjectName, entry.ProjectName, true) == 0
          && _param.CurrentEntryInfo.Id == entry.Id)
      {
        _param.CurrentEntryInfo = null;
        _workProgess.CurrentIndex = _listEntries.Count - 1;
      }
    }

    private void Notify()
    {
      try
      {
        if (_loadingSemaphore != null)
          _loadingSemaphore.Release(1);
      }
      catch(Exception)
      {
        // Suppress possible semaphore error
      }
    }

    #region ILanguage Members
    #region IXMLSerializable Members
    /// <summary>
    /// Projects are appended first, then the header attributes. In design processing, lastEntry
    /// records the current entry so DoDesignRead can restore it.
    /// </summary>
    public System.Xml.XmlElement Serialize(System.Xml.XmlElement element)
    {
      foreach (Project proj in _listProjects)
        element.AppendChild(proj.Serialize(element.OwnerDocument.CreateElement("project")));

      element.SetAttribute("schemaVersion", "2");
      element.SetAttribute("lcid", _lcid);
      element.SetAttribute("projectCount", _listProjects.Count.ToString());
      if (_param.TypeOfProcessing == ProcessingType.Design)
        element.SetAttribute("lastEntry", new CurrentEntryInfo(_listEntries[_workProgess.CurrentIndex]).ToString());
      return element;
    }

    public void SetXmlStructure(XmlElement element)
    {
      _serializedLanguage = element;
    }

    /// <summary>
    /// Serves either as a direct call or as the thread body. The finally block clears _thread and
    /// releases the semaphore only on that thread, so Wait returns even when reading throws.
    /// </summary>
    private void DoDeserialization()
    {
      try
      {
        if (string.Compare(_serializedLanguage.Name, "language", true) == 0)
        {
          switch (_param.TypeOfProcessing)
          {
            case ProcessingType.Design:
              DoDesignRead();
              break;
            case ProcessingType.ExtractResource:
              DoResourceRead();
              break;
          }
        }
      }
      finally
      {
        if (_thread != null && Thread.CurrentThread.Equals(_thread))
        {
          _thread = null;
          Notify();
        }
      }
    }

    /// <summary>
    /// With ProcessHeaderOnly, only the lcid is read, and HeaderProcessed makes Deserialize skip
    /// later reads. Otherwise each project child is read without a system element and the stored
    /// XML is dropped.
    /// </summary>
    private void DoResourceRead()
    {
      _lcid = _serializedLanguage.GetAttribute("lcid");

      if (_param.ProcessHeaderOnly)
        _param.HeaderProcessed = true;
      else
      {
        foreach (XmlElement element in _serializedLanguage.ChildNodes)
        {
          if (string.Compare(element.Name, "project", true) == 0)
          {
            Project proj = new Project(this, _param);
            _listProjects.Add(proj);
            proj.Deserialize(element);
          }
        }
        _serializedLanguage = null;
      }
    }

    /// <summary>
    /// The lcid and the last-entry marker are read only when more than the structure is processed,
    /// and the marker only when the stored structure is kept.
    /// </summary>
    private void DoDesignRead()
    {
      XmlDocument systemDocument = LoadSystemLanguage();
      XmlElement systemElement = systemDocument != null ? systemDocument.DocumentElement : null;
      if (!_param.ProcessStructureOnly)
      {
        if (_culture != null)
          _lcid = _culture.LCIDHex;
        else
          _lcid = _serializedLanguage.GetAttribute("lcid");

        if (!_param.CreateNewStructure)
          _param.CurrentEntryInfo = new CurrentEntryInfo(_serializedLanguage.GetAttribute("lastEntry"));
      }

      // Only projects present both in the system file and in the stored element are loaded, in
      // system file order.
      if (systemElement != null)
      foreach (XmlElement systemProjectElement in systemElement.ChildNodes)
      {
        if (string.Compare(systemProjectElement.Name, "project", true) == 0)
        {
          XmlElement addonProjectElement = (XmlElement)_serializedLanguage.SelectSingleNode(@"/language/project[@name='" + systemProjectElement.GetAttribute("name") + "']");
          if (addonProjectElement != null && string.Compare(addonProjectElement.Name, "project", true) == 0)
          {
            Project proj = new Project(this, _param);
            _listProjects.Add(proj);
            proj.Deserialize(addonProjectElement, systemProjectElement);
            // Order matters: the entries must exist before merging, and duplicates must be flagged
            // before counting.
            MergeEntries(proj.Entries);
            proj.ManageTranslationCount();
          }
        }
      }

      _serializedLanguage = null;
    }
    #endregion

    [ComVisible(false)]
    public List<IEntry> Entries
    {
      get 
      { 
        return _listEntries; 
      }
    }

    #region ILanguage Members
    public string Lcid
    {
      get
      {
        return _lcid;
      }
      set
      {
        _lcid = value;
      }
    }

    /// <summary>
    /// Each release lets one WaitOne through, and a load releases once, so one Wait returns per
    /// load.
    /// </summary>
    public void Wait()
    {
      if (_loadingSemaphore != null)
        _loadingSemaphore.WaitOne();
    }

    /// <summary>
    /// True when loading is synchronous or the background thread has finished.
    /// </summary>
    public bool IsLoaded
    {
      get
      {
        return !_param.DelegateProcess || _thread == null;
      }
    }

    public WorkProgress WorkProgress
    {
      get
      {
        return _workProgess;
      }
    }
    #endregion

    /// <summary>
    /// Does nothing once the stored element has been consumed, or in header-only mode once the
    /// header is read. With DelegateProcess, a thread starts only if none is already running.
    /// </summary>
    public void Deserialize()
    {
      if (_serializedLanguage != null)
      {
        bool allowDeserialization = true;
        if (_param.ProcessHeaderOnly)
          allowDeserialization = !_param.HeaderProcessed;

        if (allowDeserialization)
          if (_param.DelegateProcess)
          {
            if (_thread == null)
            {
              _thread = new Thread(DoDeserialization);
              _thread.Start();
            }
          }
          else
            DoDeserialization();
      }
    }

    public ICulture Culture
    {
      get { return _culture; }
    }
    #endregion
  }
}
