// The Security Center as a user works it under Mono, on a company of its own: a permission chosen
// with the keyboard, a right-click on another user, a user's delete, a user with no administrator
// row, edits kept when the permissions dialog switches permission, and the login and the
// system-level count that follow from the permissions it writes.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Tordezo.Tests;
using Xunit;

namespace Tordezo.Security.Tests
{
    /// <summary>
    /// xUnit makes one ErpFixture for this class and shares it among its tests, so every test here
    /// works on the same company; users are therefore made with fresh GUIDs and found by GUID.
    /// </summary>
    public class SecurityCenterInputTests : IClassFixture<ErpFixture>
    {
        readonly ErpFixture _erp;
        public SecurityCenterInputTests(ErpFixture erp) { _erp = erp; }

        /// <summary>
        /// The login permission's GUID; rows with SecurableObjectType 0 under it are the
        /// system-level login rights these tests write and read back.
        /// </summary>
        static string Login { get { return Foundation.Instances.Application.Security.PERMISSION_LOGIN_GUID; } }

        /// <summary>A user as the user dialog saves him: his row, then his Administrator box.</summary>
        static string NewUser(string name, bool administrator)
        {
            string guid = Guid.NewGuid().ToString();
            // The row has no password, and its GUID becomes the user node's key in the Security
            // Center tree, which is how WithUser finds him.
            SecurityHelperTests.Scalar("INSERT INTO DynaUsers (UserGUID, UserName, DisplayName, UserType) VALUES ('" + guid + "', '" + name + "', '" + name + "', 1)");
            // AUserWithNoAdministratorRowIsListed leaves out this second write to get a user with
            // no such row.
            Foundation.Instances.Application.Security.SetSystemAccess(Foundation.Instances.Application.Security.PERMISSION_POWER_USER, administrator, guid);
            return guid;
        }

        /// <summary>Opens the Security Center, selects the user as his click does, and runs the step.</summary>
        static void WithUser(string user, Action<SecurityManagementForm, TreeView> step, params Action<Form>[] dialogs)
        {
            // The user node is found by its GUID key anywhere in the tree; if none matches, [0]
            // throws inside the step and the driver rethrows that when disposed.
            var driver = new DialogDriver().On<SecurityManagementForm>(f =>
            {
                TreeView users = DialogDriver.Field<TreeView>(f, "UsersAndRolesTreeView");
                users.SelectedNode = users.Nodes.Find(user, true)[0];
                step(f, users);
            });
            // Message box answers are queued after the main step in the order given, each used for
            // the next message box the step raises.
            foreach (var dialog in dialogs)
                driver.On("MessageBoxForm", dialog);
            bool loginRequired;
            // The driver must exist before the call, since the Security Center is shown modally
            // and the call returns only once the queued close step has run; leaving the using
            // block fails the test if a step threw or never ran.
            using (driver.On<SecurityManagementForm>(f => f.Close()))
                new SecurityHelper().DisplaySecurityManagementForm(null, new Stubs.Framework.CDataObjectsClass(), new Stubs.Framework.CDesignerObjectsClass(), out loginRequired);
        }

        /// <summary>Selects the system level, the first of the securable objects, as its click does.</summary>
        static TreeNode SystemLevel(Form form)
        {
            TreeView objects = DialogDriver.Field<TreeView>(form, "SecurableObjectsTreeView");
            // The assignment yields the node itself, so callers can select the system level and
            // pass its node on in one go.
            return objects.SelectedNode = objects.Nodes[0];
        }

        [Fact]
        public void APermissionChosenWithTheKeyboardIsSaved()
        {
            string user = NewUser("keys", false);
            WithUser(user, (f, users) =>
            {
                SystemLevel(f);
                var selector = DialogDriver.Field<Control>(f, "PermissionsListView").Controls.OfType<PermissionSelector>().First(s => s.PermissionGUID == Login);
                // The arrow keys move the list's index; Mono raises no SelectionChangeCommitted for them.
                ((ComboBox)selector.Controls[0]).SelectedIndex = 2;
            });
            // Scalar returns an object, so this passes only if the column comes back as a boxed
            // false; an integer 0 would not be equal.
            Assert.Equal(false, SecurityHelperTests.Scalar("SELECT PermissionValue FROM DynaUsersPermissions WHERE UserGUID = '" + user + "' AND SecurableObjectType = 0 AND PermissionGUID = '" + Login + "'"));
        }

        [Fact]
        public void TheSystemLevelCountsTheOverridesListed()
        {
            string user = NewUser("counted", false);
            // One own override, a login denial, exists before the Security Center opens, so
            // exactly one selector should show something other than Inherited.
            SecurityHelperTests.Scalar("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectType, PermissionGUID, PermissionValue) VALUES ('" + user + "', 0, '" + Login + "', 0)");
            int count = -1, listed = -1;
            WithUser(user, (f, users) =>
            {
                // MethodInfo.Invoke copies a by-ref result back into the argument array, so
                // args[2] holds the handler's count after the call.
                var args = new object[] { null, SystemLevel(f), 0 };
                DialogDriver.Call(f, "SecurableObjectsTreeView_NodeHightlightEval", args);
                count = (int)args[2];
                listed = DialogDriver.Field<Control>(f, "PermissionsListView").Controls.OfType<PermissionSelector>().Count(s => s.Selection != PermissionSelection.Inherited);
            });
            Assert.Equal(1, listed);
            Assert.Equal(listed, count);
        }

        [Fact]
        public void TheContextMenuIsTheOneOfTheUserUnderTheMouse()
        {
            string administrator = NewUser("ann", true), user = NewUser("bob", false);
            TreeNode selected = null;
            WithUser(user, (f, users) =>
            {
                TreeNode node = users.Nodes.Find(administrator, true)[0];
                // The real mouse cursor is put two pixels inside the administrator's node while
                // the other user is selected; the Opening handler is expected to go by the node
                // under the cursor, not by the selection.
                Cursor.Position = users.PointToScreen(new Point(node.Bounds.X + 2, node.Bounds.Y + 2));
                DialogDriver.Call(f, "UsersAndRolesContextMenu_Opening", DialogDriver.Field<ContextMenuStrip>(f, "UsersAndRolesContextMenu"), new CancelEventArgs());
                selected = users.SelectedNode;
            });
            // Node names are user GUIDs, so this checks that the node selected after opening is
            // the administrator's.
            Assert.Equal(administrator, selected.Name);
        }

        [Fact]
        public void AUserIsDeletedAfterTheQuestion()
        {
            string user = NewUser("gone", false);
            // Setting DialogResult on the modal question box closes it with Yes; only then is the
            // delete expected to reach the database.
            WithUser(user, (f, users) => DialogDriver.Call(f, "DeleteToolStripMenuItem_Click", f, EventArgs.Empty),
                box => box.DialogResult = DialogResult.Yes);
            // Convert.ToInt32 accepts whichever integer type COUNT(*) comes back as.
            Assert.Equal(0, Convert.ToInt32(SecurityHelperTests.Scalar("SELECT COUNT(*) FROM DynaUsers WHERE UserGUID = '" + user + "'")));
        }

        [Fact]
        public void AUserWithNoAdministratorRowIsListed()
        {
            // Inserted without SetSystemAccess, so no administrator row exists; loading the users
            // must still list him, with IsPowerUser false.
            string user = Guid.NewGuid().ToString();
            SecurityHelperTests.Scalar("INSERT INTO DynaUsers (UserGUID, UserName, DisplayName, UserType) VALUES ('" + user + "', 'fay', 'fay', 1)");
            var users = new Users();
            users.Load(Foundation.Instances.Application.Database.Connection);
            Assert.False(users.FindUser(user).IsPowerUser);
        }

        [Fact]
        public void EditsAreSavedUnderThePermissionTheyWereMadeFor()
        {
            var global = new EvmeVio.CGlobalClass();
            string role = Guid.NewGuid().ToString();
            SecurityHelperTests.Scalar("INSERT INTO DynaRoles (RoleGUID, RoleName, RoleType) VALUES ('" + role + "', 'Checkers', 0)");
            using (new DialogDriver()
                .On<PermissionsAssignmentForm>(f =>
                {
                    TreeView roles = DialogDriver.Field<TreeView>(f, "RolesAndUsersTreeView");
                    roles.SelectedNode = roles.Nodes["ROLE_ROOT_NODE"].Nodes[role];
                    // The denial is added for the permission first shown; switching to index 1
                    // then brings up the save question, which the queued message box step answers
                    // Yes.
                    DialogDriver.Call(f, "DenyAddButton_Click", f, EventArgs.Empty);
                    // Another permission is chosen, and the edits are saved when asked.
                    DialogDriver.Field<ComboBox>(f, "PermissionsComboBox").SelectedIndex = 1;
                })
                .On("MessageBoxForm", box => box.DialogResult = DialogResult.Yes)
                .On<PermissionsAssignmentForm>(f => f.Close()))
                new SecurityHelper().DisplayPermissionsForm("Invoices", EvmeVio.SecurableObjectTypeEnum.sotDesignerObject, "", Guid.NewGuid().ToString(), "", "", "", "", "", global.PERMISSION_VIEW + "|" + global.PERMISSION_EDIT);
            // The permissions offered are view then edit, joined by '|'; the role's row must hold
            // view, the permission the edit was made under, not the one switched to.
            Assert.Equal(global.PERMISSION_VIEW, SecurityHelperTests.Scalar("SELECT PermissionGUID FROM DynaRolesPermissions WHERE RoleGUID = '" + role + "'"));
        }

        [Fact]
        public void AUserDeniedLogInIsRefused()
        {
            // Each login reopens this same company through the fixture's Application with the
            // given name and an empty password, and returns whether it was accepted.
            string company = _erp.Application.Database.Connection.ConnectionString;
            Func<string, bool> logIn = name =>
            {
                var protocol = SydeTor.NetworkProtocolEnum.npeDefault;
                RalleRix.CLoginInfo login = new RalleRix.CLoginInfoClass { UserName = name, Password = "" };
                return _erp.Application.Database.OpenDatabase("", "", "", "", ref protocol, 30, company, ref login);
            };
            // carl is denied by his own row, dave only through his role, and erin has no row at
            // all, so only erin gets in at first.
            string user = NewUser("carl", false), clerk = NewUser("dave", false), role = Guid.NewGuid().ToString();
            NewUser("erin", false);
            SecurityHelperTests.Scalar("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectType, PermissionGUID, PermissionValue) VALUES ('" + user + "', 0, '" + Login + "', 0)");
            // A user with no value of his own takes his roles', which store denials.
            SecurityHelperTests.Scalar("INSERT INTO DynaUsersRoles (UserGUID, RoleGUID) VALUES ('" + clerk + "', '" + role + "')");
            SecurityHelperTests.Scalar("INSERT INTO DynaRolesPermissions (RoleGUID, SecurableObjectType, PermissionGUID, PermissionValue) VALUES ('" + role + "', 0, '" + Login + "', 0)");
            Assert.False(logIn("carl"));
            Assert.False(logIn("dave"));
            Assert.True(logIn("erin"));
            // Setting carl's own value to 1 lets him in on the next login, so the value is read
            // again at each login.
            SecurityHelperTests.Scalar("UPDATE DynaUsersPermissions SET PermissionValue = 1 WHERE UserGUID = '" + user + "' AND PermissionGUID = '" + Login + "'");
            Assert.True(logIn("carl"));
        }
    }
}
