/*
 * Holds the numeric message ids used by the language add-on, plus two helpers. GetText looks an id
 * up in the resource project named by LanguageProject. ShowErrorMessage shows a text in an OK box
 * with an exclamation icon, under the application title.
 */
using System.Windows.Forms;

using static Tordezo.Foundation.Instances;
using Application = Tordezo.Foundation.Application;

namespace Tordezo.Extensibility.Languages
{
	[System.Runtime.InteropServices.ComVisible(false)]
	class Lang
	{
		#region CONSTANTS

		/// <summary>
		/// Every id below is looked up under this project name by GetText, so the numbers only have
		/// meaning within that project.
		/// </summary>
		public const string LanguageProject = "Common";
		public const int MessageLcidUsedByAnotherLanguageAddon = 631;
		public const int MessageCannotDeleteLanguageFromDatabase = 633;
		public const int MessageLanguageNotFoundInDatabase = 634;
		public const int MessageLanguageAddonNotFoundInDatabase = 635;
		public const int MessageCannotAppendLanguageInformationsInDatabase = 636;
		public const int MessageCannotCreateLanguageFileOrAppendCultureInUserStockCultures = 637;
		public const int MessageInstallingAddon = 764;
		public const int MessageInsertingAddon = 765;
		public const int MessageCreatingUserLanguageFiles = 766;
		public const int MessageAddonInstallCancellation = 767;
		public const int PersonalizedLanguageLabel = 1186;
		public const int UninstallExistingDLR = 1117;
		public const int UnableToUninstallExistingDLR = 1118;
		public const int CannotImportAddonToDLR = 1119;
		public const int ImportDoneSuccessfull = 1201;
		public const int UseDLRNow = 1188;
		public const int WrongFileFormat = 1202;
		#endregion
		#region STATIC METHODS
		/// <summary>
		/// Passes LanguageProject as the project, so callers supply only one of the ids declared
		/// above.
		/// </summary>
		internal static string GetText(int id)
		{
			return Tordezo.Core.Resources.GetInstance().GetText(id, LanguageProject);
		}

		internal static void ShowErrorMessage(string msg)
		{
			Application.ShowMessage(msg, Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
		}
		#endregion
	}
}
