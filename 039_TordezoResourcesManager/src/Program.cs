/*
 * Starts the application by choosing the French or English string table, from a command-line LCID
 * or the current culture, and then runs ManagerView inside a handler that shows any exception in a
 * message box. The remaining static helpers are shared across the forms. StringMatch and
 * StringReplace read FindOptionEnum in the same four ways. SuspendDrawing and ResumeDrawing are
 * meant to be called as a pair around redraw-heavy work. GetCultureInfoDisplayName and other
 * callers of ResourceManager depend on Main having set it first.
 */
using System;
using System.Windows.Forms;
using Tordezo.Resources.XmlManagement;
using System.Resources;
using System.Globalization;
using System.Runtime.InteropServices;
namespace Tordezo.Resources.Manager
{
	static class Program
	{
		#region Private constant
		/// <summary>
		/// Windows message that toggles a window's redraw flag: wParam false stops painting and
		/// true restarts it.
		/// </summary>
		private const int WM_SETREDRAW = 11;
		#endregion
		#region Public members
		public static string	XmlFilePath;
		/// <summary>
		/// String table for the UI language, set once in Main to either text_fr or text_en.
		/// </summary>
		public static ResourceManager	ResourceManager; 
		#endregion
		#region DllImport
		[DllImport("user32.dll")] public static extern int SendMessage(System.IntPtr hWnd, int wMsg,bool wParam, int lParam);
		#endregion
		/// <summary>
		/// Point d'entrée principal de l'application.
		/// </summary>
		[STAThread]
		static void Main(string[] args)
		{
			try 
			{
				CultureInfo	culture;

				// Exactly one argument is read as a numeric LCID; no arguments or several fall
				// back to the current culture.
				if( args.Length == 1 )
				{
					int LCID;

					// A non-numeric argument leaves LCID at 0 instead of failing here, so
					// CultureInfo decides whether that value is accepted.
					int.TryParse(args[0],out LCID);

					// The rethrown exception carries the raw argument text and ends in the outer
					// catch, which shows it and ends the program.
					try { culture = new CultureInfo(LCID); } 
					catch (ArgumentException) 
					{ throw new ArgumentException(string.Format("Unrecognized language for passed argument ({0})",args[0])); }

				}
				else
					culture	= CultureInfo.CurrentCulture;

				// Only French gets its own strings; any other language, for example LCID 1031,
				// uses the English table.
				if ( culture.TwoLetterISOLanguageName == "fr" )
					ResourceManager = text_fr.ResourceManager;
				else
					ResourceManager = text_en.ResourceManager;

				Application.EnableVisualStyles();
				Application.SetCompatibleTextRenderingDefault(false);
				Application.Run(new ManagerView());
			}
			catch( Exception exp )
			{
				MessageBox.Show("Error Occured: " + exp.ToString(),"Error Occured",MessageBoxButtons.OK);
			}
		}

		/// <summary>
		/// Do string comparison based on option passed in parameters
		/// </summary>
		/// <param name="textA">Text to compare with</param>
		/// <param name="textB">Text to find</param>
		/// <param name="findOption">FindOption</param>
		/// <returns></returns>
		public static bool	StringMatch(string textA,string textB,FindOptionEnum findOption)
		{
			// A null or empty source matches only a null or empty search text.
			if( string.IsNullOrEmpty(textA) )
				return string.IsNullOrEmpty(textB);

			// Whole word here means the whole string. Both flags need exact case-sensitive
			// equality, MatchCase alone needs a case-sensitive substring, MatchWholeWord alone
			// needs equality ignoring case, and None needs a case-insensitive substring. For textA
			// "Save File" and textB "file", only None matches.
			if( findOption == (FindOptionEnum.MatchCase | FindOptionEnum.MatchWholeWord) )
				return string.Compare(textA,textB,StringComparison.InvariantCulture) == 0;
			else if(findOption == FindOptionEnum.MatchCase )
				return textA.IndexOf(textB,StringComparison.InvariantCulture) >= 0;
			else if(findOption == FindOptionEnum.MatchWholeWord )
				return string.Compare(textA,textB,StringComparison.InvariantCultureIgnoreCase) == 0;
			else
				return textA.IndexOf(textB,StringComparison.InvariantCultureIgnoreCase) >= 0;
		}

		/// <summary>
		/// Reads the options the same way as StringMatch, but returns the text with the match
		/// replaced. The whole-string modes swap out the entire text, and when nothing matches
		/// textInitial comes back unchanged.
		/// </summary>
		public static string	StringReplace(string textInitial,string textToReplace,string textToReplaceBy,FindOptionEnum findOption)
		{
			int	index;

			if( string.IsNullOrEmpty(textInitial) )
				return textInitial;

			if( findOption == (FindOptionEnum.MatchCase | FindOptionEnum.MatchWholeWord) )
			{
				if( string.Compare(textInitial,textToReplace,StringComparison.InvariantCulture) == 0)
					return textToReplaceBy;
			}
			else if(findOption == FindOptionEnum.MatchCase )
			{
				index	= textInitial.IndexOf(textToReplace,StringComparison.InvariantCulture);
				if( index >= 0 )
					return textInitial.Substring(0,index) + textToReplaceBy + textInitial.Substring(index + textToReplace.Length);
			}
			else if(findOption == FindOptionEnum.MatchWholeWord )
			{
				if( string.Compare(textInitial,textToReplace,StringComparison.InvariantCultureIgnoreCase) == 0)
					return textToReplaceBy;
			}
			else
			{
				// Only the first occurrence is replaced. For "Open file", "FILE" and "document",
				// index is 5, which gives "Open " + "document" + "" = "Open document".
				index	= textInitial.IndexOf(textToReplace,StringComparison.InvariantCultureIgnoreCase);
				if( index >= 0 )
					return textInitial.Substring(0,index) + textToReplaceBy + textInitial.Substring(index + textToReplace.Length);
			}

			return textInitial;
		}

		public static void SuspendDrawing(Control parent)
		{
			// Stops the control from repainting until ResumeDrawing is called; reading Handle
			// creates the handle if the control has none yet.
			SendMessage(parent.Handle,WM_SETREDRAW,false,0);
		}
 
		public static void ResumeDrawing( Control parent)
		{
			SendMessage(parent.Handle, WM_SETREDRAW, true, 0);
			// Refresh is needed because nothing was painted while redraw was off.
			parent.Refresh(); 
		}

		/// <summary>
		/// Get the CultureInfo.DisplayName from the passed LCID
		/// </summary>
		/// <param name="lcid"></param>
		/// <returns></returns>
		public static string GetCultureInfoDisplayName(int LCID)
		{
			// An unknown LCID gives the localized UnrecognizedLanguage format with the number in
			// place of {0}.
			try
			{ return CultureInfo.GetCultureInfo(LCID).DisplayName; }
			catch (ArgumentException) 
			{ return string.Format(Program.ResourceManager.GetString("UnrecognizedLanguage"),LCID); }
		}
	}
}
