/*
 * Holds numeric resource IDs for translated UI text, grouped in regions by the screen that uses
 * them, plus two helpers that fetch the text through the shared Resources instance. The lookup is
 * keyed by both ID and project name, so an ID only makes sense with the project it belongs to.
 * GetText(id) always uses Project ("Common"), while the two-argument overload takes the project
 * explicitly; the entities selector form passes "Foundation" for the IDs it uses. Changing a
 * constant's value changes which resource text every caller shows.
 */
namespace Tordezo.Security
{
    static class Lang {
        /// <summary>
        /// Default project for the one-argument GetText.
        /// </summary>
        public const string Project = "Common";

        #region [Common Translations]
        public const int Database = 818;
        public const int Finish = 1071;
        public const int Processing = 802;
        public const int Success = 801;
        public const int Unassigned = 819;
        public const int Unavailable = 816;
        #endregion

        #region wfrmPartner

        public const int InheritedFromRoles = 1303;
        public const int TordezoSecurityCenter = 1304;
        public const int OtherDataObjects = 1305;
        public const int XMLFiles = 1306;
        public const int ImportFromFile = 1307;
        public const int ResetOverridePermissions = 1308;
        public const int AddToRole = 1309;
        public const int RemoveFromRole = 1310;
        public const int AddToUser = 1311;
        public const int RemoveFromUser = 1312;
        public const int QuestionResetAllPermissionsForUser = 1313;
        public const int QuestionDeleteRole = 1314;
        public const int QuestionDeleteUser = 1315;
        public const int Value = 1296;
        public const int Permission = 1316;
        public const int Categorized = 1317;
        public const int Alphabetical = 1318;
        public const int Overrides = 1319;
        public const int Permissions = 1320;
        public const int Reports = 588;
        public const int ReportsFor = 1321;
        public const int PermissionsForEntity = 1322;
        public const int OnObject = 1323;
        public const int QuestionResetAllPermissionsForObject = 1324;
        public const int WithChildren = 1325;
        public const int LoadingSecurityObjects = 1326;
        public const int CannotDeleteLastAdmin = 1327;
        public const int ExpandAll = 1328;
        public const int CollapseAll = 1329;
        public const int Edit = 486;
        public const int Delete = 105;
        #endregion

        #region wfrmCommons
        /// <summary>
        /// Same value the form code passes as a literal; the IDs in this region are read with this
        /// project, not with Project.
        /// </summary>
        public const string FoundationProject = "Foundation";
        public const int Screens = 334;
        public const int Allow = 213;
        public const int Deny = 214;
        public const int Save = 6;
        public const int Cancel = 2;
        public const int MustEnterUsername = 225;
        public const int MustEnterPassword = 227;
        public const int InvalidUsername = 229;
        public const int UserAlreadyExists = 230;
        public const int MustEnterFullName = 226;
        public const int NewAndConfirmationPasswordAreDifferent = 162;
        public const int GroupCantBeAdmin = 228;
        public const int New = 1521;
        public const int NeedAnAdmin = 224;
        public const int ChangePasswordCurrentUser = 235;
        public const int AdminFeesNote = 1630;
        public const int Others = 356;
        public const int SystemLevelSecurity = 290;
        public const int MustEnterRolename = 1658;
        public const int InvalidRolename = 1659;
        public const int RoleAlreadyExists = 1660;
        public const int SaveYouChanges = 205;
        public const int SecurityFor = 172;
        public const int CloneUser = 926;
        public const int CloneRole = 1663;
        public const int Users = 286;
        public const int Roles = 1666;
        public const int User = 676;
        public const int Role = 1670;
        public const int Add = 174;
        public const int Clone = 1671;
        public const int ExportPermissions = 1672;
        public const int ImportPermissions = 1673;
        public const int ImportSucceed = 1674;
        public const int ImportFailed = 1675;
        public const int ExportSucceed = 1676;
        public const int ExportFailed = 1677;
        public const int SaveTo = 1678;
        public const int UserName = 122;
        public const int RoleName = 1661;
        public const int ExportRelatedRoles = 1680;
        #endregion

        /// <summary>
        /// Uses the "Common" project; IDs from the Foundation region need the two-argument
        /// overload.
        /// </summary>
        public static string GetText(int id) {
            return Tordezo.Core.Resources.GetInstance().GetText(id, Project);
        }

        /// <summary>
        /// The ID and project go through unchanged; no fallback is applied here.
        /// </summary>
        public static string GetText(int id, string project) {
            return Tordezo.Core.Resources.GetInstance().GetText(id, project);
        }
    }
}
