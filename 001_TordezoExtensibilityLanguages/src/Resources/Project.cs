/*
 * Holds the entries of one named project and the English and working resources used to fill them.
 * Deserialize takes the stored project element and, in design reading, the matching system project
 * element. With a system element, entries follow the system file and are matched to stored entries
 * by id; without one, the stored entries are read as they are. Serialize writes back the entries
 * that SaveEmptyEntry allows, together with count attributes. Language calls
 * ManageTranslationCount after merging duplicates to seed the progress counters.
 */
using System;
using System.Runtime.InteropServices;
using System.Xml;
using System.Collections.Generic;
using LormeVio;
using Tordezo.Resources.Languages;
using Tordezo.Common.Components;

namespace Tordezo.Extensibility.Languages.Resources
{
  [ComVisible(false)]
  class Project
  {
    private List<IEntry> _listEntries;
    /// <summary>
    /// Held weakly; Language returns null once the parent is collected.
    /// </summary>
    private WeakReference _parentWeakRef;
    
    private string _projectName;
    private Resource _englishResource;
    private Resource _workingResource;
    private Parameter _param;

    public Project(Language parent, Parameter param)
    {
      _param = param;
      _parentWeakRef = new WeakReference(parent);
      _listEntries = new List<IEntry>();
    }

    #region ILanguage Members
    public List<IEntry> Entries
    {
      get
      {
        return _listEntries;
      }
    }

    public string ProjectName
    {
      get 
      { 
        return _projectName; 
      }
    }

    internal Language Language
    {
      get
      {
        if (_parentWeakRef.IsAlive)
          return _parentWeakRef.Target as Language;
        else return null;
      }
    }

    internal Resource EnglishResource
    {
      get
      {
        return _englishResource;
      }
    }

    internal Resource WorkingResource
    {
      get
      {
        return _workingResource;
      }
    }
    #endregion

    /// <summary>
    /// Treats each non-duplicate entry as moving from empty, unrevised and out of date to its
    /// current state, so it adds 1 to each counter it now qualifies for.
    /// </summary>
    internal void ManageTranslationCount()
    {
      Entry entry;
      foreach (Entry bentry in _listEntries)
      {
        entry = bentry;
        if (!entry.IsDuplicated)
        { 
          entry.CountNotEmptyTranslation(string.Empty, entry.Text);
          entry.CountRevisedTranslation(false, entry.Revised);
          entry.CountUpToDateTranslation(false, entry.IsUpToDate);
        }
      }
    }

    /// <summary>
    /// Entries with empty text are written only when SaveEmptyEntry is set.
    /// </summary>
    private bool ProcessEntry(Entry entry)
    {
      return _param.SaveEmptyEntry || !string.IsNullOrEmpty(entry.Text);
    }

    #region ISerializable Members
    /// <summary>
    /// The count covers written entries only, and the "empty" attribute appears only when some
    /// written entry had empty text.
    /// </summary>
    public XmlElement Serialize(XmlElement element)
    {
      Entry entry;
      int count = 0;
      int emptyCount = 0;
      bool empty = false;
      foreach (Entry bentry in _listEntries)
      {
        entry = bentry;
        if (ProcessEntry(entry))
        {
          element.AppendChild(entry.Serialize(element.OwnerDocument.CreateElement("entry"), ref empty));
          count++;
          if (empty)
            emptyCount++;
        }
      }
      element.SetAttribute("name", ProjectName);
      element.SetAttribute("count", count.ToString());
      if (emptyCount > 0)
        element.SetAttribute("empty", emptyCount.ToString());
      return element;
    }

    public void Deserialize(XmlElement addonElement)
    {
      Deserialize(addonElement, null);
    }

    /// <summary>
    /// The English resource, which supplies the keys, loads only when the framework is loaded. The
    /// working resource loads only when content does not come from XML and the language has a
    /// culture. Both must be set before entries are read, because Entry reaches them through
    /// Project.
    /// </summary>
    public void Deserialize(XmlElement addonElement, XmlElement systemElement)
    {
      _projectName = addonElement.GetAttribute("name");

      if (_param.IsFrameworkLoaded)
      {
        ICulture culture = Language.EnglishUSCulture;
        _englishResource = Core.Resources.GetInstance().ResourcesManager.GetResource(_projectName, culture.LCIDHex, culture.AddonId);
      }

      if (!_param.UseSerializedContent)
      {
        ICulture culture = Language.Culture;
        if (culture != null)
          _workingResource = Core.Resources.GetInstance().ResourcesManager.GetResource(_projectName, culture.LCIDHex, culture.AddonId);
      }

      if (systemElement != null)
        DoSystemDeserialize(addonElement, systemElement);
      else
        DoAddonDeserialization(addonElement);
    }

    /// <summary>
    /// Stored entries are indexed by id, and a repeated id makes Dictionary.Add throw. Each system
    /// entry then yields exactly one entry, so the list has the system file's order and length.
    /// </summary>
    private void DoSystemDeserialize(XmlElement addonElement, XmlElement systemElement)
    {
      int id;
      Dictionary<int, XmlElement> items = new Dictionary<int, XmlElement>();
      foreach (XmlElement child in addonElement.ChildNodes)
      {
        if (string.Compare(child.Name, "entry", true) == 0)
          items.Add(Convert.ToInt32(child.GetAttribute("id")), child);
      }

      XmlElement xmlEntry;
      Entry entry;
      Entry sysEntry;
      foreach (XmlElement sysChild in systemElement.ChildNodes)
      {
        // Ticks when the entry count is a multiple of 1000, e.g. 0, 1000 or 2000.
        if (Entries.Count % 1000 == 0)
          StatusAgent.TickSingleProgressBar("LoadResourceEntry", "Loading...");
        if (string.Compare(sysChild.Name, "entry", true) == 0)
        {
          sysEntry = new Entry(this, _param);
          entry = new Entry(this, _param);
          sysEntry.Deserialize(sysChild);
          xmlEntry = null;
          id = sysEntry.Id;
          // Matched entries keep their saved flags; unmatched ones start as new, out-of-date
          // nodes.
          if (items.TryGetValue(id, out xmlEntry))
            entry.Deserialize(xmlEntry, sysEntry);
          else
            entry.NewEntryNode(sysEntry);

          _listEntries.Add(entry);
        }
      }
    }

    /// <summary>
    /// Each stored entry starts up to date and revised, as set by Entry.Deserialize(XmlElement).
    /// </summary>
    private void DoAddonDeserialization(XmlElement addonElement)
    {
      Entry entry;
      foreach (XmlElement child in addonElement.ChildNodes)
      {
        if (string.Compare(child.Name, "entry", true) == 0)
        {
          entry = new Entry(this, _param);
          _listEntries.Add(entry);
          entry.Deserialize(child);
        }
      }
    }
    #endregion
  }
}
