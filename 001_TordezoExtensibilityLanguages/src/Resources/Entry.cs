/*
 * Represents one translatable string of a project: its id, its text, a revised flag and two
 * version numbers whose equality marks the entry as up to date. An entry is filled in one of three
 * ways: from a stored XML element alone, from a stored element matched to a system entry, or as a
 * new node built from a system entry. Serialize writes it back. In design processing, each change
 * to text, revised flag or version is reported to the owning language's WorkProgress as a +1 or -1
 * delta, except for entries flagged as duplicates. The first entry of a duplicate set forwards
 * every text change to the others.
 */
using System;
using System.Runtime.InteropServices;
using System.Xml;
using System.Collections.Generic;
using Tordezo.Resources.Languages;
using Tordezo.Common.Components;

namespace Tordezo.Extensibility.Languages.Resources
{
  [ComVisible(false)]
  class Entry : IEntry
  {
    private string _projectName;
    private string _key;
    /// <summary>
    /// Stays -1 until an id is read from XML or copied from a system entry.
    /// </summary>
    private int _id = -1;
    private string _text;
    private bool _isDuplicatedEntry;
    /// <summary>
    /// Created lazily by DuplicatedEntries; HasDuplicatedEntries relies on it staying null for
    /// entries that never gain duplicates.
    /// </summary>
    private List<Entry> _duplicatedEntries;

    /// <summary>
    /// Version the stored translation was made against; IsUpToDate compares it with the system
    /// version.
    /// </summary>
    int _addonResourceVersion;
    int _systemResourceVersion;
    bool _revised;

    /// <summary>
    /// Held weakly, so Project and Language return null once the owning project has been collected.
    /// </summary>
    WeakReference _parentWeakRef;
    Parameter _param;

    public Entry(Project parent, Parameter param)
    {
      _param = param;
      // The name is copied here, so later changes to the project's name are not reflected in
      // ProjectName.
      _projectName = parent.ProjectName;
      _parentWeakRef = new WeakReference(parent);
    }

    #region Internal API
    internal string Key
    {
      get
      {
        return _key;
      }
    }

    internal Project Project
    {
      get
      {
        return _parentWeakRef.IsAlive ? _parentWeakRef.Target as Project : null;
      }
    }

    internal Language Language
    {
      get
      {
        Project p = Project;
        return p == null ? null : p.Language;
      }
    }

    internal List<Entry> DuplicatedEntries
    {
      get
      {
        if (_duplicatedEntries == null)
        {
          _duplicatedEntries = new List<Entry>(); 
        }
        return _duplicatedEntries;
      }
    }

    internal bool HasDuplicatedEntries 
    {
      get
      {
        return _duplicatedEntries != null && _duplicatedEntries.Count > 0;
      }
    }

    internal bool IsDuplicated
    {
      get
      {
        return _isDuplicatedEntry;
      }
      set
      {
        _isDuplicatedEntry = value;
      }
    }
    #endregion

    /// <summary>
    /// Assigns through each duplicate's Text setter rather than its field; because duplicates have
    /// IsDuplicated set, they skip counting and version updates and only take the value.
    /// </summary>
    private void SetDuplicatedEntriesText(string value)
    {
      if (HasDuplicatedEntries)
      {
        foreach (Entry entry in _duplicatedEntries)
        {
          entry.Text = value;
        }
      }
    }

    /// <summary>
    /// Counts only the empty/non-empty transition: empty to "a" adds 1, "a" to empty subtracts 1,
    /// and "a" to "b" changes nothing. Runs only in design processing and only for non-duplicates,
    /// so each distinct key is counted once.
    /// </summary>
    internal void CountNotEmptyTranslation(string oldValue, string currentValue)
    {
      if (_param.TypeOfProcessing == ProcessingType.Design
          && !_isDuplicatedEntry)
      {
        if (string.IsNullOrEmpty(oldValue) && !string.IsNullOrEmpty(currentValue))
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfNotEmptyEntries, 1);
        else if (!string.IsNullOrEmpty(oldValue) && string.IsNullOrEmpty(currentValue))
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfNotEmptyEntries, -1);
      }
    }

    /// <summary>
    /// Same transition rule as the not-empty count, applied to the revised flag.
    /// </summary>
    internal void CountRevisedTranslation(bool oldValue, bool currentValue)
    {
      if (_param.TypeOfProcessing == ProcessingType.Design
          && !_isDuplicatedEntry)
      {
        if (!oldValue && currentValue)
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfRevisedEntries, 1);
        else if (oldValue && !currentValue)
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfRevisedEntries, -1);
      }
    }

    /// <summary>
    /// Same transition rule, applied to the up-to-date state.
    /// </summary>
    internal void CountUpToDateTranslation(bool oldValue, bool currentValue)
    {
      if (_param.TypeOfProcessing == ProcessingType.Design
          && !_isDuplicatedEntry)
      {
        if (!oldValue && currentValue)
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfUpToDateSourceEntries, 1);
        else if (oldValue && !currentValue)
          Language.WorkProgress.AddToCount(WorkProgessCountInfo.CountOfUpToDateSourceEntries, -1);
      }
    }

    internal int GetSysResourceVersion
    {
      get { return _systemResourceVersion; }
    }

    #region Serializable Implementation
    /// <summary>
    /// The empty flag is returned through the ref argument so Project.Serialize can count empty
    /// entries; the "empty" attribute is written only when the text is null or empty.
    /// </summary>
    public XmlElement Serialize(XmlElement element, ref bool empty)
    {
      empty = string.IsNullOrEmpty(_text);
      if (empty)
        element.SetAttribute("empty", empty.ToString());
      element.InnerText = _text;
      element.SetAttribute("id", _id.ToString());
      // With SaveMetaAttribute, "ver" holds the addon version, and "rev" is written only in design
      // processing.
      if (_param.SaveMetaAttribute)
      {
        if (_param.TypeOfProcessing == ProcessingType.Design)
          element.SetAttribute("rev", ConvertHelper.ToNumericString(_revised));
        element.SetAttribute("ver", _addonResourceVersion.ToString());
      }
      return element;
    }

    /// <summary>
    /// Builds an entry that has no stored counterpart. The addon version is set one below the
    /// system version (e.g. 5 gives 4), so IsUpToDate is false. The key is the English string for
    /// the id and is what Language uses to find duplicates. Project's resources must already be
    /// loaded.
    /// </summary>
    internal void NewEntryNode(Entry sysEntry)
    {
      _id = sysEntry.Id;
      _key = Project.EnglishResource.GetString(_id);
      _systemResourceVersion = sysEntry.GetSysResourceVersion;
      _addonResourceVersion = _systemResourceVersion - 1;
      _revised = false;
      if (_param.ProcessStructureOnly)
        _text = string.Empty;
      else
      {
        if (_param.UseSerializedContent)
          _text = string.Empty;
        else
        {
          Resource targetResource = Project.WorkingResource;
          if (targetResource != null)
            _text = targetResource.GetString(_id);
        }
      }
    }

    /// <summary>
    /// Reads a system or standalone entry. Convert.ToInt32 throws on a missing or non-numeric id.
    /// Both versions get the same "ver" value, so the entry starts up to date and revised.
    /// </summary>
    internal void Deserialize(XmlElement element)
    {
      _id = Convert.ToInt32(element.GetAttribute("id"));
      _text = element.InnerText;
      _revised = true;
      _systemResourceVersion = ConvertHelper.ToSafeInt32(element.GetAttribute("ver"));
      _addonResourceVersion = _systemResourceVersion;
    }

    /// <summary>
    /// The id and system version always come from the system entry. With CreateNewStructure the
    /// stored flags are ignored and the entry starts unrevised and up to date. Otherwise "rev" and
    /// "ver" come from the stored element, so a newer system version leaves the entry out of date.
    /// </summary>
    internal void Deserialize(XmlElement element, Entry sysEntry)
    {
      _id = sysEntry.Id;
      if (_param.TypeOfProcessing == ProcessingType.Design)
        _key = Project.EnglishResource.GetString(_id);

      _systemResourceVersion = sysEntry.GetSysResourceVersion;
      if (_param.CreateNewStructure)
      {
        _revised = false;
        _addonResourceVersion = _systemResourceVersion;
      }
      else
      {
        _revised = ConvertHelper.CompatibleParse(element.GetAttribute("rev"));
        _addonResourceVersion = ConvertHelper.ToSafeInt32(element.GetAttribute("ver"));
      }

      if (_param.ProcessStructureOnly)
          _text = string.Empty;
      else
      {
        if (_param.UseSerializedContent)
          _text = element.InnerText;
        else
        {
          Resource targetResource = Project.WorkingResource;
          if (targetResource != null) 
          {
            _text = Project.WorkingResource.GetString(_id);
            // A working-resource value of the form "*id*" (e.g. "*42*" for id 42) is treated as no
            // translation and stored as empty.
            if (string.Compare(_text, "*" + _id + "*") == 0)
              _text = string.Empty;
          }
        }
      }
    }
    #endregion

    #region IEntry Members
    public string Text
    {
      get { return _text;  }
      set 
      { 
        // Counting, revising and the version update all happen before the field changes, because
        // the count compares the old value with the new one. Even assigning an unchanged value
        // marks the entry revised.
        if (!IsDuplicated)
        {
          CountNotEmptyTranslation(_text, value);
          Revised = true;
          UpdateResourceVersion();
        }
        _text = value;
        SetDuplicatedEntriesText(value);
      }
    }

    public string ProjectName
    {
      get { return _projectName; }
      set { _projectName = value; }
    }

    public int Id
    {
      get { return _id; }
    }

    public bool Revised
    {
      get { return _revised;  }
      set 
      {
        // The delta is counted from the old flag before it is overwritten.
        CountRevisedTranslation(_revised, value);
        _revised = value; 
      }
    }

    public bool IsUpToDate
    {
      get 
      {
        return _addonResourceVersion == _systemResourceVersion; 
      }
    }

    /// <summary>
    /// If the entry is already up to date, the counter sees true to true and does not change.
    /// </summary>
    public void UpdateResourceVersion()
    {
      CountUpToDateTranslation(IsUpToDate, true);
      _addonResourceVersion = _systemResourceVersion;
    }
    #endregion

  }
}
