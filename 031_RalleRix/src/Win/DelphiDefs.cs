using System.Windows.Forms;

namespace Win
{
	/// <summary>
	/// Flag set for the print dialog. Values are single bits meant to be OR-ed together, except
	/// PD_ALLPAGES, which is zero and so means no range bit is set.
	/// </summary>
	public enum EPrintDialog 
	{  
		PD_ALLPAGES					= 0x00000000,
		PD_SELECTION				= 0x00000001,
		PD_PAGENUMS					= 0x00000002,
		PD_NOSELECTION				= 0x00000004,
		PD_NOPAGENUMS				= 0x00000008,
		PD_COLLATE					= 0x00000010,
		PD_PRINTTOFILE				= 0x00000020,
		PD_PRINTSETUP				= 0x00000040,
		PD_NOWARNING				= 0x00000080,
		PD_RETURNDC					= 0x00000100,
		PD_RETURNIC					= 0x00000200,
		PD_RETURNDEFAULT			= 0x00000400,
		PD_SHOWHELP					= 0x00000800,
		PD_ENABLEPRINTHOOK			= 0x00001000,
		PD_ENABLESETUPHOOK			= 0x00002000,
		PD_ENABLEPRINTTEMPLATE		= 0x00004000,
		PD_ENABLESETUPTEMPLATE		= 0x00008000,
		PD_ENABLEPRINTTEMPLATEHANDLE= 0x00010000,
		PD_ENABLESETUPTEMPLATEHANDLE= 0x00020000,
		PD_USEDEVMODECOPIES			= 0x00040000,
		/// <summary>
		/// Shares the bit 0x00040000 with PD_USEDEVMODECOPIES, so the two names cannot be told
		/// apart once combined.
		/// </summary>
		PD_USEDEVMODECOPIESANDCOLLATE = 0x00040000,
		PD_DISABLEPRINTTOFILE		= 0x00080000,
		PD_HIDEPRINTTOFILE			= 0x00100000,
		PD_NONETWORKBUTTON			= 0x00200000
	}

	/// <summary>
	/// Flag set for the page-setup dialog. Several members are zero, so testing for them with a
	/// bitwise AND never succeeds.
	/// </summary>
	public enum EPageSetup 
	{
		PSD_DEFAULTMINMARGINS		= 0x00000000, // default (printer's)
		PSD_INWININIINTLMEASURE     = 0x00000000, // 1st of 4 possible
		PSD_MINMARGINS              = 0x00000001, // use caller's
		PSD_MARGINS                 = 0x00000002, // use caller's
		PSD_INTHOUSANDTHSOFINCHES   = 0x00000004, // 2nd of 4 possible
		PSD_INHUNDREDTHSOFMILLIMETERS = 0x00000008, // 3rd of 4 possible
		PSD_DISABLEMARGINS          = 0x00000010,
		PSD_DISABLEPRINTER          = 0x00000020,
		/// <summary>
		/// Bits marked "same as PD_*" must keep the print dialog's values, since both dialogs read
		/// them with the same meaning.
		/// </summary>
		PSD_NOWARNING               = 0x00000080, // must be same as PD_*
		PSD_DISABLEORIENTATION      = 0x00000100,
		PSD_RETURNDEFAULT           = 0x00000400, // must be same as PD_*
		/// <summary>
		/// Equals 0x200, which sits between PSD_DISABLEORIENTATION (0x100) and PSD_RETURNDEFAULT
		/// (0x400), despite the extra digit in the literal.
		/// </summary>
		PSD_DISABLEPAPER			= 0x000000200,
		PSD_SHOWHELP                = 0x00000800, // must be same as PD_*
		PSD_ENABLEPAGESETUPHOOK     = 0x00002000, // must be same as PD_*
		PSD_ENABLEPAGESETUPTEMPLATE = 0x00008000, // must be same as PD_*
		PSD_ENABLEPAGESETUPTEMPLATEHANDLE = 0x00020000, // must be same as PD_*
		PSD_ENABLEPAGEPAINTHOOK     = 0x00040000,
		PSD_DISABLEPAGEPAINTING     = 0x00080000 
	}
}
