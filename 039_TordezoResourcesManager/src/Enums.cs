using System;

namespace Tordezo.Resources.Manager
{
	/// <summary>
	/// Find Type enum
	/// </summary>
	enum FindTypeEnum
	{
		AllLanguages			= 0,
		SpecificLanguage		= 1,
		AllControls				= 2,
		TranslatedControlsOnly	= 3
	}
	/// <summary>
	/// Find option Flags
	/// </summary>
	[Flags, ]
	enum FindOptionEnum
	{
		/// <summary>
		/// StringMatch and StringReplace test exact combinations, not single bits.
		/// </summary>
		None				= 0,
		MatchCase			= 1,
		MatchWholeWord		= 2
	}
}
