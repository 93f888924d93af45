using System;

namespace Tordezo.Extensibility.Languages
{
    public partial class Addon
    {
        // ============================================================================
        /// <summary>
        /// Records the language of the add-on in DynaLanguages under the add-on ID, the row that
        /// DeleteLanguageFromDynaLanguagesTable removes. A failure shows message 636.
        /// </summary>
        internal static bool CommitLanguageModule(Addon addon)
        {
            int recordsAffected = 0;
            int errorCode = 0;

            try
            {
                Tordezo.Foundation.Instances.Application.AppObject.Database.Connection.Execute("INSERT INTO DynaLanguages (GUID) VALUES (?)", ref recordsAffected, ref errorCode, 0, addon.Identification.ID, false);
            }
            catch (Exception)
            {
                recordsAffected = 0;
            }

            if (recordsAffected == 1)
                return true;

            Lang.ShowErrorMessage(Lang.GetText(636));
            return false;
        }

        // ============================================================================
        /// <summary>
        /// The install runs through Execute only; there is nothing to synchronize.
        /// </summary>
        void LormeVio._ISyncAction.OnSynchronize(bool showQuestion)
        {
        }
    }
}
