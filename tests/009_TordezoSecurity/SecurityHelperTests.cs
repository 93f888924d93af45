// The Security Center and the permissions dialog, opened through SecurityHelper as the ERP opens
// them, on the framework and SQL Server stand-ins; the dialogs are driven as a user would.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Tordezo.Tests;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tordezo.Security.Tests
{
    /// <summary>
    /// Tests in the assembly run one at a time, which the dialog driver needs, since it acts on
    /// whichever modal form of the process is active.
    /// </summary>
    public class SecurityHelperTests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public SecurityHelperTests(ErpFixture erp) { _erp = erp; }

        static IDbConnection Connection { get { return Foundation.Instances.Application.Database.Connection; } }

        /// <summary>
        /// Runs one statement on the company's connection and returns the first column of the first
        /// row, or null when there is none; inserts go through it too, their result ignored.
        /// </summary>
        internal static object Scalar(string sql)
        {
            IDbCommand command = Connection.CreateCommand();
            command.CommandText = sql;
            return command.ExecuteScalar();
        }

        /// <summary>
        /// Invokes the named private handler with the form as sender and empty event args, the
        /// arguments a click handler is called with.
        /// </summary>
        static void Click(Form form, string handler)
        {
            DialogDriver.Call(form, handler, form, EventArgs.Empty);
        }

        /// <summary>
        /// Setting Text directly raises TextChanged but no key events.
        /// </summary>
        static void Type(Form form, string textBox, string text)
        {
            DialogDriver.Field<TextBox>(form, textBox).Text = text;
        }

        /// <summary>The Security Center as the ERP opens it, with the company's data objects.</summary>
        bool ShowSecurityCenter(out bool loginRequired)
        {
            // The company's data objects are gathered from its business object information, so the
            // Security Center has them to list as securable sections.
            var dataObjects = new Tordezo.Stubs.Framework.CDataObjectsClass();
            foreach (RalleRix.CDataObjectInfo info in _erp.Application.BusinessObjectUtils.GetDataObjectsInfo())
                dataObjects.Add(info.GetDataObject());
            return new SecurityHelper().DisplaySecurityManagementForm(null, dataObjects, new Tordezo.Stubs.Framework.CDesignerObjectsClass(), out loginRequired);
        }

        /// <summary>True when a node of the tree is the securable section of that name.</summary>
        static bool Lists(TreeNodeCollection nodes, string section)
        {
            // Searched depth first; a node counts only when it carries a Tag, so an untagged
            // grouping node with the same text does not match.
            foreach (TreeNode node in nodes)
                if ((node.Tag != null && node.Text == section) || Lists(node.Nodes, section))
                    return true;
            return false;
        }

        [Fact]
        public void UsersAndRolesAreSavedAndReadBack()
        {
            bool loginRequired;
            // Each SecurityManagementForm step waits until the center is the active modal form
            // again, that is, after the user or role form it opened has closed.
            using (new DialogDriver()
                .On<SecurityManagementForm>(f => Click(f, "NewUserToolStripMenuItem_Click"))
                .On<UserForm>(f => { Type(f, "UserNameTextBox", "jdoe"); Type(f, "DisplayNameTextBox", "John Doe"); Type(f, "PasswordTextBox", "secret"); Type(f, "ConfirmPasswordTextBox", "secret"); Click(f, "SaveButton_Click"); })
                .On<SecurityManagementForm>(f => Click(f, "NewRoleToolStripMenuItem_Click"))
                .On<RoleForm>(f => { Type(f, "RoleNameTextBox", "Clerks"); Click(f, "SaveButton_Click"); })
                .On<SecurityManagementForm>(f => f.Close()))
                ShowSecurityCenter(out loginRequired);

            // The first user of a company is its administrator, and a login is then needed.
            Assert.True(loginRequired);
            var users = new Users();
            users.Load(Connection);
            // Single passes only if the one user made above is the company's only user.
            Entity user = Assert.Single(users.UsersList);
            Assert.Equal("John Doe", user.FullName);
            Assert.True(user.IsPowerUser);
            var roles = new Roles();
            roles.Load(Connection);
            // A role made with the role form is expected to be of type User.
            Assert.Contains(roles.RolesList, r => r.FullName == "Clerks" && r.RoleType == RoleType.User);

            // He opens the company with the password he was given, and is its administrator.
            string connectionString = _erp.Application.Database.Connection.ConnectionString;
            var protocol = SydeTor.NetworkProtocolEnum.npeDefault;
            RalleRix.CLoginInfo login = new RalleRix.CLoginInfoClass { UserName = "jdoe", Password = "wrong" };
            // The wrong password is refused first; the same login object, taken by reference, is
            // then retried with the right one.
            Assert.False(_erp.Application.Database.OpenDatabase("", "", "", "", ref protocol, 30, connectionString, ref login));
            login.Password = "secret";
            Assert.True(_erp.Application.Database.OpenDatabase("", "", "", "", ref protocol, 30, connectionString, ref login));
            Assert.Equal("jdoe", _erp.Application.Security.CurrentUser.UserName);
            Assert.True(_erp.Application.Security.CurrentUser.PowerUser);
        }

        [Fact]
        public void TheSecurityCenterListsTheCompanysDataObjects()
        {
            // listed is written inside the step, on the form's thread, and read after the center
            // has closed.
            bool loginRequired, listed = false;
            using (new DialogDriver()
                .On<SecurityManagementForm>(f => { listed = Lists(DialogDriver.Field<TreeView>(f, "SecurableObjectsTreeView").Nodes, "Cust"); f.Close(); }))
                ShowSecurityCenter(out loginRequired);
            Assert.True(listed);
        }

        [Fact]
        public void SecurityCenterShowsItsTexts()
        {
            string[] texts = null;
            bool loginRequired;
            using (new DialogDriver().On<SecurityManagementForm>(f =>
            {
                // The field names are used as they stand, the lower-case t in the second included.
                texts = new[] { "NewToolStripMenuItem", "NewUsertoolStripMenuItem", "ExpandAllToolStripMenuItem" }.Select(n => DialogDriver.Field<ToolStripItem>(f, n).Text).ToArray();
                f.Close();
            }))
                ShowSecurityCenter(out loginRequired);
            Assert.Equal(new[] { "Add", "User", "Expand all" }, texts);
        }

        [Fact]
        public void PermissionsAreSetAndExported()
        {
            // Fixed GUIDs let the exported file below be searched for this role and this form.
            string role = "{8E7C1D2A-0000-4000-8000-000000000001}", form = "{8E7C1D2A-0000-4000-8000-0000000000F1}";
            string view = new EvmeVio.CGlobalClass().PERMISSION_VIEW;
            Scalar("INSERT INTO DynaRoles (RoleGUID, RoleName, RoleType) VALUES ('" + role + "', 'Auditors', 0)");
            using (new DialogDriver()
                .On<PermissionsAssignmentForm>(f =>
                {
                    TreeView roles = DialogDriver.Field<TreeView>(f, "RolesAndUsersTreeView");
                    roles.SelectedNode = roles.Nodes["ROLE_ROOT_NODE"].Nodes[role];
                    // With the role selected, a denial is added for the permission the dialog was
                    // given, and OK saves it before the form is closed.
                    Click(f, "DenyAddButton_Click");
                    Click(f, "OKButton_Click");
                    f.Close();
                }))
                new SecurityHelper().DisplayPermissionsForm("Invoices", EvmeVio.SecurableObjectTypeEnum.sotDesignerObject, "", form, "", "", "", "", "", view);
            // Passing sotDesignerObject is expected to store type 3, with the form's GUID as the
            // securable object.
            Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM DynaRolesPermissions WHERE RoleGUID = '" + role + "' AND SecurableObjectType = 3 AND SecurableObjectGUID = '" + form + "' AND PermissionGUID = '" + view + "'")));

            // The export goes inside the work folder, which the fixture deletes with everything in
            // it.
            string file = Path.Combine(_erp.WorkFolder, "permissions.xml");
            bool loginRequired;
            using (new DialogDriver()
                .On<SecurityManagementForm>(f => Click(f, "ExportPermissionsToolStripMenuItem_Click"))
                .On<EntitiesSelectorForm>(f =>
                {
                    var entities = DialogDriver.Field<Tordezo.Common.Components.TreeViewEx>(f, "EntitiesTreeView");
                    entities.SetNodeCheckedState(entities.Nodes["ROLE_ROOT_NODE"].Nodes[role], System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal, true, false);
                    Click(f, "cmdExport_Click");
                })
                .On("DialogForm", f =>
                {
                    // The framework's file dialog form is found by class name; its private owner
                    // field is the FileDialog, whose file name box and save button stand in for
                    // typing the path and confirming.
                    var dialog = DialogDriver.Field<FileDialog>(f, "owner");
                    DialogDriver.Field<ComboBox>(dialog, "fileNameComboBox").Text = file;
                    DialogDriver.Field<Button>(dialog, "openSaveButton").PerformClick();
                })
                .On("MessageBoxForm", f => f.Close())
                .On<SecurityManagementForm>(f => f.Close()))
                ShowSecurityCenter(out loginRequired);

            var exported = new System.Xml.XmlDocument();
            exported.Load(file);
            // The export is expected to hold the role's denial as a Permission element under the
            // Role element keyed by the role's GUID.
            var denied = (System.Xml.XmlElement)exported.SelectSingleNode("/Permissions/Role[@GUID='" + role + "']/Permission");
            Assert.Equal(view, denied.GetAttribute("PermissionGUID"));
            Assert.Equal(form, denied.GetAttribute("SecurableObjectGUID"));
        }
    }
}
