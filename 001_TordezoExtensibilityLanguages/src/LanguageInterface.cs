namespace Tordezo.Extensibility.Languages
{
	/// <summary>
	/// A language the Translator edits: a language add-on (Addon) or the company's personalized
	/// language (LanguageResource).
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public interface LanguageInterface
	{
		Resources.ILanguage Language { get; }
	}

	/// <summary>
	/// What an add-on is built for; Addon.SetAddonParameter gives each one its parameter set.
	/// </summary>
	public enum AddonTypeOfAction
	{
		ResourceExtract,
		DesignCreateNewEmptyAddon,
		DesignCreateNewAddon,
		DesignOpenAddon,
		DesignCreateSxl
	}

	/// <summary>
	/// Design reads a language for editing against the English file; ExtractResource reads it as
	/// plain resources.
	/// </summary>
	public enum ProcessingType
	{
		Design,
		ExtractResource
	}

	/// <summary>
	/// The counters of WorkProgress.
	/// </summary>
	public enum WorkProgessCountInfo
	{
		CountOfNotEmptyEntries,
		CountOfUpToDateSourceEntries,
		CountOfRevisedEntries
	}
}
