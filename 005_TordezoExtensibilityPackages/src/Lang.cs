/*
 * Collects the numeric text ids and project names used to look up localized messages, and wraps
 * the lookup on the shared resource instance, which takes both an id and a project.
 */
namespace Tordezo.Extensibility.Packages
{
    static class Lang
    {
        /// <summary>
        /// Project used by the one-argument GetText, so every id passed to that overload is
        /// resolved in this project.
        /// </summary>
        public const string                       Project                        = "Common";
        #region Utils
        public const int                          FailedToDeleteFile             = 768;
        public const int                          FileDoesNotExist               = 769;
        public const int                          CannotUninstallRecords         = 770;
        public const int                          FailedToUninstallAddon         = 771;
        public const int                          FailedToDecryptData            = 772;
        public const int                          FailedToCreateDirectory        = 773;
        public const int                          FileAlreadyExist               = 774;
        public const int                          FailedToWriteFileContent       = 775;
        public const int                          FailedToInstallAddon           = 776;
        public const int                          UnknownRecord                  = 822;
        #endregion

        #region Package
        public const int                          SubComponentsError             = 1095;
        #endregion
        #region Autotask
        public const int                          CannotUninstallSystemAutoTask  = 1253;
        /// <summary>
        /// The ids in this region sit beside their own project name; reading them through
        /// GetText(id) would search Common instead.
        /// </summary>
        public const string                       AutoTaskProject                = "AutoTask";
        public const int                          AutoTaskDoesNotExist           = 192;
        public const int                          DontHaveRequiredPrivilegesToImport = 118;
        public const int                          AutoTaskUnknownDataObject      = 117;
        #endregion
        #region Static methods

        /// <summary>
        /// Resolves the id in Project ("Common"); Utils uses this for UnknownRecord.
        /// </summary>
        public static string GetText(int id)
        {
            return Core.Resources.GetInstance().GetText(id, Lang.Project);
        }

        /// <summary>
        /// Use this overload when the id has to be looked up in a project other than Common, such
        /// as AutoTaskProject.
        /// </summary>
        public static string GetText(int id, string project)
        {
            return Core.Resources.GetInstance().GetText(id, project);
        }
        #endregion
    }
}
