using System.Collections.Generic;

namespace Tordezo.Extensibility.Languages.Resources
{
  /// <summary>
  /// A language's entries and progress, as Language implements them.
  /// </summary>
  public interface ILanguage
  {
    List<IEntry> Entries { get; }
    string Lcid { get; set; }
    void Wait();
    bool IsLoaded { get; }
    WorkProgress WorkProgress { get; }
    void Deserialize();
    LormeVio.ICulture Culture { get; }
  }

  /// <summary>
  /// One text of a language, as Entry implements it.
  /// </summary>
  public interface IEntry
  {
    string Text { get; set; }
    string ProjectName { get; set; }
    int Id { get; }
    bool Revised { get; set; }
    bool IsUpToDate { get; }
    void UpdateResourceVersion();
  }
}
