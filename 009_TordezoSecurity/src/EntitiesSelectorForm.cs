/*
 * Lets the user tick roles and users in a checkbox tree and export their permissions to an XML
 * file. Initialize fills the tree under two root nodes keyed by fixed strings, keeps each Entity
 * in its node's Tag, and stores the connection for later role lookups. On Export,
 * AreRelatedRolesSelected checks whether every listed role of each ticked user is also ticked; if
 * not, the user can have IncludeRoles tick them, go on without them, or stop. The ticked GUIDs are
 * then passed to the security object's ExportPermissions. Without Initialize the tree is empty and
 * the stored connection is null.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using RalleRix;
using Tordezo.Common.Components;

namespace Tordezo.Security {
    public partial class EntitiesSelectorForm : Form {
        /// <summary>
        /// Tree keys for the two top-level nodes, used later with Nodes[...] and ContainsKey to
        /// find each group again.
        /// </summary>
        private const string ROLE_ROOT_NODE = "ROLE_ROOT_NODE";
        private const string USER_ROOT_NODE = "USER_ROOT_NODE";
        /// <summary>
        /// Set by Initialize and used by IncludeRoles and AreRelatedRolesSelected to query each
        /// user's roles.
        /// </summary>
        private IDbConnection _connection;
        private bool _export;

        public bool Export {
            get { return _export; }
            set { _export = value; }
        }

        List<string> users = new List<string>();
        List<string> roles = new List<string>();

        public EntitiesSelectorForm() {
            InitializeComponent();
        }

        /// <summary>
        /// Each root node is created lazily, so a group with no entries has no root node, and later
        /// code checks for the key before reading it.
        /// </summary>
        public void Initialize(Users users, Roles roles, IDbConnection connection) {
            TreeNode roleRoot = null;
            TreeNode userRoot = null;
            TreeNode node = null;
            _connection = connection;
            foreach (Entity role in roles.RolesList) {
                // SystemDefault roles are left out of the tree, so they are never exported and
                // never counted by the related-role checks.
                if (role.RoleType != RoleType.SystemDefault) {
                    if (roleRoot == null) {
                        roleRoot = EntitiesTreeView.Nodes.Add(ROLE_ROOT_NODE, Lang.GetText(Lang.Roles, "Foundation"), "role", "role");
                    }

                    // The node key is the entity GUID and the Tag holds the Entity, which is what
                    // the export and role checks read back.
                    node = roleRoot.Nodes.Add(role.Guid, role.FullName, "role", "role");
                    node.Tag = role;
                }
            }

            foreach (Entity user in users.UsersList) {
                if (userRoot == null) {
                    userRoot = EntitiesTreeView.Nodes.Add(USER_ROOT_NODE, Lang.GetText(Lang.Users, "Foundation"), "user", "user");
                }

                node = userRoot.Nodes.Add(user.Guid, user.FullName, "user", "user");
                node.Tag = user;
            }
            // ExpandAll makes every child checkbox visible at once.
            EntitiesTreeView.ExpandAll();
        }


        /// <summary>
        /// Exports happen only when the save dialog returns OK; cancelling it leaves the form open
        /// with its ticks intact.
        /// </summary>
        private void cmdExport_Click(object sender, EventArgs e) {
            SaveFileDialog dialog = new SaveFileDialog();
            try {
                string[] users = new string[0];
                string[] roles = new string[0];                
                // Default button is Button2 (No). Yes ticks the missing roles and goes on, No goes
                // on without them, and Cancel or any other result ends the click with nothing
                // written.
                if (!AreRelatedRolesSelected()) {
                    DialogResult includeRoles = Tordezo.Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ExportRelatedRoles, "Foundation"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                    if (includeRoles == DialogResult.Yes) {
                        IncludeRoles();
                    }
                    else if (includeRoles != DialogResult.No)
                        return;
                }
                

                dialog.Filter = "xml files (*.xml)|*.xml";
                dialog.Title = Lang.GetText(Lang.SaveTo, "Foundation");

                // The GUID arrays are filled only here, after the role prompt, so roles ticked by
                // IncludeRoles are included.
                if (dialog.ShowDialog() == DialogResult.OK) {
                    if (EntitiesTreeView.Nodes[ROLE_ROOT_NODE] != null) {
                        foreach (TreeNode node in EntitiesTreeView.Nodes[ROLE_ROOT_NODE].Nodes) {
                            // Only CheckedNormal counts; any other checkbox state leaves the node
                            // out.
                            if (EntitiesTreeView.GetNodeCheckedState(node) == System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal) {
                                // The array grows by one per ticked node; for three ticked roles
                                // it goes from length 0 to 3.
                                Array.Resize<string>(ref roles, roles.Length + 1);                                
                                roles[roles.Length - 1] = (node.Tag as Entity).Guid;
                            }
                        }
                    }

                    if (EntitiesTreeView.Nodes.ContainsKey(USER_ROOT_NODE)) {
                        foreach (TreeNode node in EntitiesTreeView.Nodes[USER_ROOT_NODE].Nodes) {
                            if (EntitiesTreeView.GetNodeCheckedState(node) == System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal) {
                                Array.Resize<string>(ref users, users.Length + 1);                                
                                users[users.Length - 1] = (node.Tag as Entity).Guid;
                            }
                        }
                    }
                    // Both arrays may be empty, for example when nothing is ticked; they are
                    // passed by ref as the method requires.
                    if ((Tordezo.Foundation.Instances.Application.Security as LormeVio._CSecurity).ExportPermissions(dialog.FileName, ref users, ref roles)) {
                        Tordezo.Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ExportSucceed, "Foundation") + " '" + dialog.FileName + "'", Tordezo.Foundation.Instances.Application.Title);
                    }
                    else {
                        Tordezo.Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ExportFailed, "Foundation") + " '" + dialog.FileName + "'", Tordezo.Foundation.Instances.Application.Title);
                    }
                    // The form closes after either outcome message, so a failed export needs a new
                    // open of the form to retry.
                    Close();
                }
            }
            catch (Exception ex) {
                // Errors from the dialog, role lookups or export are shown as a plain message and
                // the form stays open.
                MessageBox.Show(ex.Message);
            }
        }
        
        private void cmdCancel_Click(object sender, EventArgs e) {
            Close();
        }

        private void EntitiesSelectorForm_Load(object sender, EventArgs e) {
            Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");
        }

        private void IncludeRolesButton_Click(object sender, EventArgs e) {
            IncludeRoles();
        }

        /// <summary>
        /// Looks up the roles of each ticked user in the database and ticks every matching role
        /// node; roles not in the tree, such as SystemDefault ones, are ignored.
        /// </summary>
        private void IncludeRoles() {
            List<Entity> roles = new List<Entity>();
            // Despite its name, this list collects role GUIDs, each kept once.
            List<string> users = new List<string>();

            // Does nothing unless both root nodes exist, since there would be no users to read or
            // no roles to tick.
            if (EntitiesTreeView.Nodes.ContainsKey(USER_ROOT_NODE) && EntitiesTreeView.Nodes.ContainsKey(ROLE_ROOT_NODE)) {
                foreach (TreeNode node in EntitiesTreeView.Nodes[USER_ROOT_NODE].Nodes) {
                    if (EntitiesTreeView.GetNodeCheckedState(node) == System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal) {
                        // One database query per ticked user, using the connection stored by
                        // Initialize.
                        roles = Common.GetRoles((node.Tag as Entity).Guid, _connection);
                        foreach (Entity role in roles) {
                            if (!users.Exists(guid => guid == role.Guid))
                                users.Add(role.Guid);
                        }
                    }
                }
                foreach (TreeNode node in EntitiesTreeView.Nodes[ROLE_ROOT_NODE].Nodes) {
                    if (users.Exists(guid => guid == (node.Tag as Entity).Guid)) {
                        EntitiesTreeView.SetNodeCheckedState(node, System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal, true, false);
                    }
                }
                EntitiesTreeView.Refresh();

            }


        }

        /// <summary>
        /// Returns false as soon as one role of a ticked user is in the tree but not ticked.
        /// Returns true when there is no user root, nothing is ticked, or every such role is
        /// ticked. Example: a user in roles A and B with only A ticked gives false.
        /// </summary>
        private bool AreRelatedRolesSelected() {
            List<Entity> roles = new List<Entity>();
            List<string> users = new List<string>();
            if (EntitiesTreeView.Nodes.ContainsKey(USER_ROOT_NODE)) {
                foreach (TreeNode node in EntitiesTreeView.Nodes[USER_ROOT_NODE].Nodes) {
                    if (EntitiesTreeView.GetNodeCheckedState(node) == System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal) {
                        roles = Common.GetRoles((node.Tag as Entity).Guid, _connection);
                        foreach (Entity role in roles) {
                            if (!users.Exists(guid => guid == role.Guid))
                                users.Add(role.Guid);
                        }
                    }
                }
                // Roles of ticked users that have no node in the tree do not make the result
                // false.
                if (EntitiesTreeView.Nodes.ContainsKey(ROLE_ROOT_NODE)) {
                    foreach (TreeNode node in EntitiesTreeView.Nodes[ROLE_ROOT_NODE].Nodes) {
                        if (users.Exists(guid => guid == (node.Tag as Entity).Guid)) {
                            if (EntitiesTreeView.GetNodeCheckedState(node) != System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal)
                                return false;
                        }
                    }
                }
            }
            return true;
        }
    }
}
