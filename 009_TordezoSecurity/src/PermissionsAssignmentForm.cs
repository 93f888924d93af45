/*
 * Lets a user allow or deny permissions on one securable object for roles and users, and stores
 * the result in the DynaUsersPermissions and DynaRolesPermissions tables. Picking a permission in
 * the combo box loads its roles and users into one name-sorted list of Entity objects, which
 * RebuildEntitiesTree spreads over three trees: unassigned, Allow and Deny. The Add and Remove
 * buttons only change an entity's Permission in memory, set the changed flag and redraw the trees.
 * SetPermissions then deletes the stored rows for the loaded permission and inserts a row for each
 * user set to Allow or Deny and each role set to Deny. Apply, switching permission and closing the
 * form can all lead to that save.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

using static Tordezo.Foundation.Instances;

namespace Tordezo.Security
{
    /// <summary>
    /// Kept hidden from COM. The form has to be built through one of the public constructors,
    /// because the parameterless one only picks up the shared connection and never builds the
    /// controls.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public class PermissionsAssignmentForm : Form
    {
        /// <summary>
        /// Key of the "Roles" group node in any tree. Entity nodes under a group are keyed by the
        /// entity Guid instead.
        /// </summary>
        private const string ROLE_ROOT_NODE = "ROLE_ROOT_NODE";
        private const string USER_ROOT_NODE = "USER_ROOT_NODE";
        private IDbConnection _connection;
        private EvmeVio.SecurableObjectTypeEnum _securableObjectType;
        private string _securableObjectGUID;
        private string[] _permissionsGUID;
        private string _controlName;
        private string _contextData;
        private string _displayName;
        /// <summary>
        /// Set by each of the four Add and Remove buttons. Cleared after a save or a discarded
        /// prompt. It enables Apply and decides whether switching permission or closing the form
        /// asks to save.
        /// </summary>
        private bool _dataChanged = false;
        /// <summary>
        /// Reloaded for each selected permission by RebuildPermissionEntities and then copied into
        /// _entities.
        /// </summary>
        private Users _permissionsUsers = new Users();
        private Roles _permissionsRoles = new Roles();
        /// <summary>
        /// Merged role and user list for the loaded permission. Tree nodes hold these same objects
        /// in their Tag, so a button that changes entity.Permission through a node changes what
        /// SetPermissions later writes.
        /// </summary>
        private List<Entity> _entities = new List<Entity>();
        /// <summary>
        /// Tree the user last selected in, or null. RebuildEntitiesTree uses it to put a selection
        /// back after the trees are redrawn.
        /// </summary>
        private TreeView _currentTreeView;
        /// <summary>
        /// Index in _permissionsGUID of the permission whose entities are currently loaded.
        /// </summary>
        private int _loadedPermissionIndex = -1;

        /// <summary>
        /// Takes the application's shared database connection. If there is none, Close is called
        /// and the public constructors skip InitializeComponent, so no controls or event handlers
        /// exist.
        /// </summary>
        private PermissionsAssignmentForm()
        {
            if (Tordezo.Foundation.Instances.Application.Database.Connection != null)
            {
                _connection = Tordezo.Foundation.Instances.Application.Database.Connection;
            }
            else
            {
                this.Close();
                return;
            }
        }
        /// <summary>
        /// Leaves the control name and context data empty. An empty value means SetPermissions does
        /// not filter its deletes on that column.
        /// </summary>
        public PermissionsAssignmentForm(string displayName, EvmeVio.SecurableObjectTypeEnum securableObjectType, string securableObjectGUID, string[] permissionsGUID)
            :this()
        {
            if (_connection != null)
            {
                _securableObjectType = securableObjectType;
                _securableObjectGUID = securableObjectGUID;
                _permissionsGUID = permissionsGUID;
                _displayName = displayName;
                _controlName = string.Empty;
                _contextData = string.Empty;

                InitializeComponent();
            }
        }
        /// <summary>
        /// The control name and context data narrow the deletes to one control and context. They
        /// are also written into new rows when the object type is sotDesignerObject.
        /// </summary>
        public PermissionsAssignmentForm(string displayName, EvmeVio.SecurableObjectTypeEnum securableObjectType, string securableObjectGUID, string[] permissionsGUID, string controlName, string contextData)
            : this()
        {
            if (_connection != null)
            {
                _securableObjectType = securableObjectType;
                _securableObjectGUID = securableObjectGUID;
                _permissionsGUID = permissionsGUID;
                _displayName = displayName;
                _controlName = controlName;
                _contextData = contextData;
                InitializeComponent();
            }
        }
        /// <summary>
        /// A new connection set here is used by every later load and save, in place of the
        /// application connection taken at construction.
        /// </summary>
        public IDbConnection Connection
        {
            get { return _connection; }
            set { _connection = value; }
        }
        /// <summary>
        /// Filling the combo box and then setting SelectedIndex to 0 raises SelectedIndexChanged.
        /// Because _loadedPermissionIndex starts at -1, that event loads the first permission. With
        /// no permission GUIDs the trees stay empty.
        /// </summary>
        private void PermissionsAssignmentForm_Load(object sender, EventArgs e)
        {
            PermissionsContextLabel.Text = Lang.GetText(Lang.SecurityFor, "Foundation") + " " + _displayName;
            Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");

            PermissionsComboBox.Items.Clear();
            foreach (string permissionGUID in _permissionsGUID)
            {
                PermissionsComboBox.Items.Add(Tordezo.Foundation.Instances.Application.Security.GetPermissionDescription(permissionGUID));
            }
            if (PermissionsComboBox.Items.Count > 0)
            {
                PermissionsComboBox.SelectedIndex = 0;
            }
        }
        /// <summary>
        /// Clears and refills _entities, roles first and then users. The two lists are merged into
        /// one sequence ordered by FullName. The Permission value that each loaded entity carries
        /// decides which tree it lands in.
        /// </summary>
        protected void RebuildPermissionEntities(string permissionGUID)
        {
            _entities.Clear();
            _permissionsRoles.Load(_connection, permissionGUID, _securableObjectGUID, _controlName, _contextData);
            _permissionsUsers.Load(_connection, permissionGUID, _securableObjectGUID, _controlName, _contextData);

            foreach (Entity e in _permissionsRoles.RolesList)
            {
                _entities.Add(e);
            }
            foreach (Entity e in _permissionsUsers.UsersList)
            {
                _entities.Add(e);
            }
            _entities.Sort(CompareEntitiesName);
        }
        /// <summary>
        /// Sort comparer. A null entity sorts before any other, and two nulls are equal. Otherwise
        /// FullName is compared with string.Compare's default culture-sensitive rules, where a null
        /// name comes before any string; for example "Admins" comes before "Sales".
        /// </summary>
        private int CompareEntitiesName(Entity entity1, Entity entity2)
        {
            if (entity1 == null)
            {
                if (entity2 == null)
                {
                    return 0;
                }
                else
                {
                    return -1;
                }
            }
            else
            {
                if (entity2 == null)
                {
                    return 1;
                }
                else
                {
                    return string.Compare(entity1.FullName, entity2.FullName);
                }
            }

        }
        /// <summary>
        /// Rebuilds all three trees from _entities. Group nodes are created lazily when their first
        /// entity arrives, so a null group variable means that group is empty and a non-null one
        /// always has a child at Nodes[0].
        /// </summary>
        protected void RebuildEntitiesTree()
        {
            TreeNode rolesNode = null;
            TreeNode usersNode = null;
            TreeNode allowRolesNode = null;
            TreeNode allowUsersNode = null;
            TreeNode denyRolesNode = null;
            TreeNode denyUsersNode = null;

            PermissionSelection permissionSelection;
            TreeNode currentNode = null;

            RolesAndUsersTreeView.Nodes.Clear();
            AllowTreeView.Nodes.Clear();
            DenyTreeView.Nodes.Clear();

            foreach (Entity entity in _entities)
            {
                // Only roles whose RoleType is rtUser, and only users that Common.IsPowerUser
                // rejects, are shown at all. Entities filtered out here get no node and so cannot
                // be edited here.
                if (((int)entity.Type == (int)EntityType.Role && (int)entity.RoleType == (int)EvmeVio.RoleTypeEnum.rtUser) || ((int)entity.Type == (int)EntityType.User && !(Common.IsPowerUser(entity.Guid, this._connection))))
                {
                    permissionSelection = entity.Permission;
                    // A role marked Allow is drawn as unassigned, because roles can only be denied
                    // here: AllowAddButton is disabled for roles, and SetPermissions writes role
                    // rows only for Deny.
                    if ((int)entity.Type == (int)EntityType.Role)
                    {
                        if (permissionSelection == PermissionSelection.Allow)
                        {
                            permissionSelection = PermissionSelection.Inherited;
                        }
                    }
                    switch (permissionSelection)
                    {
                        // After the role conversion above, only users reach this case, so the
                        // Allow tree only ever holds a Users group.
                        case PermissionSelection.Allow:
                            if ((int)entity.Type == (int)EntityType.User)
                            {
                                if (allowUsersNode == null)
                                {
                                    allowUsersNode = AllowTreeView.Nodes.Add(USER_ROOT_NODE, "Users", "user", "user");
                                }
                                currentNode = allowUsersNode.Nodes[entity.Guid];
                                // NT users get the "user_NT" image and every other user gets
                                // "user". Image keys match names set on mainImageList.
                                if ((int)entity.UserType == (int)EvmeVio.UserTypeEnum.utNTUser)
                                {
                                    currentNode = allowUsersNode.Nodes.Add(entity.Guid, entity.FullName, "user_NT", "user_NT");
                                }
                                else
                                {
                                    currentNode = allowUsersNode.Nodes.Add(entity.Guid, entity.FullName, "user", "user");
                                }
                            }
                            break;
                        case PermissionSelection.Deny:
                            if ((int)entity.Type == (int)EntityType.Role)
                            {
                                if (denyRolesNode == null)
                                {
                                    denyRolesNode = DenyTreeView.Nodes.Add(ROLE_ROOT_NODE, "Roles", "role", "role");
                                }
                                currentNode = denyRolesNode.Nodes[entity.Guid];
                                currentNode = denyRolesNode.Nodes.Add(entity.Guid, entity.FullName, "role", "role");
                            }
                            else
                            {
                                if (denyUsersNode == null)
                                {
                                    denyUsersNode = DenyTreeView.Nodes.Add(USER_ROOT_NODE, "Users", "user", "user");
                                }
                                currentNode = denyUsersNode.Nodes[entity.Guid];
                                if ((int)entity.UserType == (int)EvmeVio.UserTypeEnum.utNTUser)
                                {
                                    currentNode = denyUsersNode.Nodes.Add(entity.Guid, entity.FullName, "user_NT", "user_NT");
                                }
                                else
                                {
                                    currentNode = denyUsersNode.Nodes.Add(entity.Guid, entity.FullName, "user", "user");
                                }
                            }
                            break;
                        // Inherited and any other value land in the unassigned tree.
                        default:
                            if ((int)entity.Type == (int)EntityType.Role)
                            {
                                if (rolesNode == null)
                                {
                                    rolesNode = RolesAndUsersTreeView.Nodes.Add(ROLE_ROOT_NODE, "Roles", "role", "role");
                                }
                                currentNode = rolesNode.Nodes[entity.Guid];
                                currentNode = rolesNode.Nodes.Add(entity.Guid, entity.FullName, "role", "role");
                            }
                            else
                            {
                                if (usersNode == null)
                                {
                                    usersNode = RolesAndUsersTreeView.Nodes.Add(USER_ROOT_NODE, "Users", "user", "user");
                                }
                                currentNode = usersNode.Nodes[entity.Guid];
                                if ((int)entity.UserType == (int)EvmeVio.UserTypeEnum.utNTUser)
                                {
                                    currentNode = usersNode.Nodes.Add(entity.Guid, entity.FullName, "user_NT", "user_NT");
                                }
                                else
                                {
                                    currentNode = usersNode.Nodes.Add(entity.Guid, entity.FullName, "user", "user");
                                }
                            }
                            break;
                    }
                    // Each entity node keeps its Entity in Tag. The Add and Remove handlers and
                    // SetAddRemoveButtonsState read it from there.
                    currentNode.Tag = entity;
                }
            }
            RolesAndUsersTreeView.ExpandAll();
            AllowTreeView.ExpandAll();
            DenyTreeView.ExpandAll();
            // Selection fallback: the current tree gets the first entity of its first non-empty
            // group. If that tree is empty, focus moves on to Allow, then to Deny, then to null.
            // For example, denying the last unassigned user leaves rolesNode and usersNode null,
            // so Allow is tried next. Setting SelectedNode raises the tree's AfterSelect, which
            // clears the other trees' selection.
            if (RolesAndUsersTreeView.Equals(_currentTreeView))
            {
                if (rolesNode != null)
                {
                    RolesAndUsersTreeView.SelectedNode = rolesNode.Nodes[0];
                }
                else if (usersNode != null)
                {
                    RolesAndUsersTreeView.SelectedNode = usersNode.Nodes[0];
                }
                else
                {
                    _currentTreeView = AllowTreeView;
                }
            }
            if (AllowTreeView.Equals(_currentTreeView))
            {
                if (allowRolesNode != null)
                {
                    AllowTreeView.SelectedNode = allowRolesNode.Nodes[0];
                }
                else if (allowUsersNode != null)
                {
                    AllowTreeView.SelectedNode = allowUsersNode.Nodes[0];
                }
                else
                {
                    _currentTreeView = DenyTreeView;
                }
            }
            if (DenyTreeView.Equals(_currentTreeView))
            {
                if (denyRolesNode != null)
                {
                    DenyTreeView.SelectedNode = denyRolesNode.Nodes[0];
                }
                else if (denyUsersNode != null)
                {
                    DenyTreeView.SelectedNode = denyUsersNode.Nodes[0];
                }
                else
                {
                    _currentTreeView = null;
                }

            }

            // Buttons follow the new selection. Apply stays enabled only while there are unsaved
            // edits.
            SetAddRemoveButtonsState();
            OKButton.Enabled = _dataChanged;
        }
        /// <summary>
        /// Level 0 nodes are the "Roles" and "Users" group headers, so no button acts on a header.
        /// Allow/Add is also refused for roles, to match the rule that roles can only be denied.
        /// </summary>
        private void SetAddRemoveButtonsState()
        {
            AllowAddButton.Enabled = (RolesAndUsersTreeView.SelectedNode != null) && (RolesAndUsersTreeView.SelectedNode.Level != 0) && ((RolesAndUsersTreeView.SelectedNode.Tag as Entity).Type != EntityType.Role);
            DenyAddButton.Enabled = (RolesAndUsersTreeView.SelectedNode != null) && (RolesAndUsersTreeView.SelectedNode.Level != 0);
            AllowRemoveButton.Enabled = (AllowTreeView.SelectedNode != null) && (AllowTreeView.SelectedNode.Level != 0);
            DenyRemoveButton.Enabled = (DenyTreeView.SelectedNode != null) && (DenyTreeView.SelectedNode.Level != 0);
        }
        /// <summary>
        /// The guard at the top also covers re-entry. Setting SelectedIndex back on Cancel raises
        /// this event again with the loaded index, and the event then returns at once.
        /// </summary>
        private void PermissionsComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Pending edits belong to the permission that was loaded before the switch. Yes saves,
            // No discards them, and Cancel returns without reloading, so the trees and _entities
            // stay as they were and the combo shows the loaded permission again.
            if (PermissionsComboBox.SelectedIndex == _loadedPermissionIndex)
            {
                return;
            }
            if (_dataChanged)
            {
                DialogResult dialogResult = MessageBox.Show(Lang.GetText(Lang.SaveYouChanges, "Foundation"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                if (dialogResult == DialogResult.Yes)
                {
                    // Saves the edits under the permission that is still loaded.
                    // _loadedPermissionIndex is only moved afterwards.
                    SetPermissions();
                }
                else if (dialogResult == DialogResult.Cancel)
                {
                    PermissionsComboBox.SelectedIndex = _loadedPermissionIndex;
                    return;
                }
                _dataChanged = false;
            }
            // Must be set before any save triggered later, because SetPermissions picks the
            // permission GUID by this index.
            _loadedPermissionIndex = PermissionsComboBox.SelectedIndex;
            RebuildPermissionEntities(_permissionsGUID[PermissionsComboBox.SelectedIndex]);
            RebuildEntitiesTree();
        }

        /// <summary>
        /// Marks the unassigned entity as Allow. Nothing is written until SetPermissions runs.
        /// </summary>
        private void AllowAddButton_Click(object sender, EventArgs e)
        {
            if (RolesAndUsersTreeView.SelectedNode != null && RolesAndUsersTreeView.SelectedNode.Tag != null)
            {
                Entity entity = RolesAndUsersTreeView.SelectedNode.Tag as Entity;
                if (entity != null)
                {
                    entity.Permission = PermissionSelection.Allow;

                    _dataChanged = true;
                    RebuildEntitiesTree();
                }
            }
        }

        private void CloseButton_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Yes saves and lets the form close. No closes and drops the edits. Cancel keeps the form
        /// open.
        /// </summary>
        private void PermissionsAssignmentForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            e.Cancel = false;
            if (_dataChanged)
            {
                DialogResult dialogResult = MessageBox.Show(Lang.GetText(Lang.SaveYouChanges, "Foundation"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                if (dialogResult == DialogResult.Yes)
                {
                    SetPermissions();
                }
                else if (dialogResult == DialogResult.Cancel)
                {
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// The three AfterSelect handlers make the sender the current tree and clear the selection
        /// in the other two. Only one tree has a selection at a time, and SetAddRemoveButtonsState
        /// relies on that.
        /// </summary>
        private void RolesAndUsersTreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            _currentTreeView = (TreeView)sender;
            AllowTreeView.SelectedNode = null;
            DenyTreeView.SelectedNode = null;
            SetAddRemoveButtonsState();
        }

        private void AllowTreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            _currentTreeView = (TreeView)sender;
            DenyTreeView.SelectedNode = null;
            RolesAndUsersTreeView.SelectedNode = null;
            SetAddRemoveButtonsState();
        }

        private void DenyTreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            _currentTreeView = (TreeView)sender;
            AllowTreeView.SelectedNode = null;
            RolesAndUsersTreeView.SelectedNode = null;
            SetAddRemoveButtonsState();

        }

        private void DenyAddButton_Click(object sender, EventArgs e)
        {
            if (RolesAndUsersTreeView.SelectedNode != null && RolesAndUsersTreeView.SelectedNode.Tag != null)
            {
                Entity entity = RolesAndUsersTreeView.SelectedNode.Tag as Entity;
                if (entity != null)
                {
                    entity.Permission = PermissionSelection.Deny;

                    _dataChanged = true;
                    RebuildEntitiesTree();
                }
            }
        }

        /// <summary>
        /// Sending an entity back to Inherited means SetPermissions writes no row for it, and the
        /// earlier delete removes any stored one.
        /// </summary>
        private void AllowRemoveButton_Click(object sender, EventArgs e)
        {
            if (AllowTreeView.SelectedNode != null && AllowTreeView.SelectedNode.Tag != null)
            {
                Entity entity = AllowTreeView.SelectedNode.Tag as Entity;
                if (entity != null)
                {
                    entity.Permission = PermissionSelection.Inherited;

                    _dataChanged = true;
                    RebuildEntitiesTree();
                }
            }
        }

        private void DenyRemoveButton_Click(object sender, EventArgs e)
        {
            if (DenyTreeView.SelectedNode != null && DenyTreeView.SelectedNode.Tag != null)
            {
                Entity entity = DenyTreeView.SelectedNode.Tag as Entity;
                if (entity != null)
                {
                    entity.Permission = PermissionSelection.Inherited;

                    _dataChanged = true;
                    RebuildEntitiesTree();
                }
            }
        }

        /// <summary>
        /// SetPermissions returns true whenever it runs to the end, so a finished save clears the
        /// flag and disables Apply. A database exception propagates out before either of them
        /// changes.
        /// </summary>
        private void OKButton_Click(object sender, EventArgs e)
        {
            _dataChanged = !(SetPermissions());
            OKButton.Enabled = _dataChanged;
        }
        /// <summary>
        /// Doubles each single quote so a value can sit inside a quoted SQL literal, for example
        /// O'Neil becomes O''Neil. Null becomes an empty string.
        /// </summary>
        private static string EscapeSqlValue(string value)
        {
            return value == null ? string.Empty : value.Replace("'", "''");
        }
        /// <summary>
        /// Needs a loaded permission, since _loadedPermissionIndex indexes _permissionsGUID. Its
        /// callers only reach it after an edit, which needs a load first. Existing user and role
        /// rows for the permission and object are deleted first, and then the current in-memory
        /// choices are inserted.
        /// </summary>
        private bool SetPermissions()
        {
            string commandText;
            string fields;
            string fieldValues;
            string permissionGUID = EscapeSqlValue(_permissionsGUID[_loadedPermissionIndex]);
            string securableObjectGUID = EscapeSqlValue(_securableObjectGUID);
            string controlName = EscapeSqlValue(_controlName);
            string contextData = EscapeSqlValue(_contextData);
            IDbCommand command = _connection.CreateCommand();

            commandText = "DELETE FROM DynaUsersPermissions WHERE PermissionGUID = '" + permissionGUID + "' AND SecurableObjectType = " + (int)_securableObjectType + " AND SecurableObjectGUID = '" + securableObjectGUID + "' ";
            // An empty control name or context data adds no filter, so the delete covers every row
            // for the permission and object, whatever their ControlName and ContextData.
            if (!string.IsNullOrEmpty(_controlName))
            {
                commandText += "AND ControlName = '" + controlName + "' ";
            }
            if (!string.IsNullOrEmpty(_contextData))
            {
                commandText += "AND ContextData = '" + contextData + "' ";
            }
            command.CommandText = commandText;
            command.CommandType = CommandType.Text;
            command.ExecuteNonQuery();

            command = _connection.CreateCommand();
            commandText = "DELETE FROM DynaRolesPermissions WHERE PermissionGUID = '" + permissionGUID + "' AND SecurableObjectType = " + (int)_securableObjectType + " AND SecurableObjectGUID = '" + securableObjectGUID + "' ";
            if (!string.IsNullOrEmpty(_controlName))
            {
                commandText += "AND ControlName = '" + controlName + "' ";
            }
            if (!string.IsNullOrEmpty(_contextData))
            {
                commandText += "AND ContextData = '" + contextData + "' ";
            }
            command.CommandText = commandText;
            command.CommandType = CommandType.Text;
            command.ExecuteNonQuery();

            command.CommandType = CommandType.Text;
            // One fresh command is reused for every insert. Only its CommandText changes from one
            // entity to the next.
            command = Connection.CreateCommand();
            foreach (Entity entity in _entities)
            {
                if ((int)entity.Type == (int)EntityType.User)
                {
                    if (entity.Permission != PermissionSelection.Inherited)
                    {
                        fields = "UserGUID,SecurableObjectType,SecurableObjectGUID,PermissionGUID,PermissionValue";
                        // PermissionValue is 1 for Allow and 0 for Deny. Users left Inherited are
                        // skipped by the check above.
                        fieldValues = "'" + EscapeSqlValue(entity.Guid) + "'," + (int)_securableObjectType + ",'" + securableObjectGUID + "','" + permissionGUID + "'," + ((entity.Permission == PermissionSelection.Allow) ? "1" : "0");
                        if (_securableObjectType == EvmeVio.SecurableObjectTypeEnum.sotDesignerObject)
                        {
                            fields += ",ControlName,ContextData";
                            fieldValues += ",'" + controlName + "','" + contextData + "'";
                        }
                        commandText = "INSERT INTO DynaUsersPermissions (" + fields + ") VALUES (" + fieldValues + ")";
                        command.CommandText = commandText;
                        command.ExecuteNonQuery();
                    }
                }
                else
                {
                    // Roles get a row only for Deny, and that table has no PermissionValue column,
                    // so a row means denied.
                    if (entity.Permission == PermissionSelection.Deny)
                    {
                        fields = "RoleGUID,SecurableObjectType,SecurableObjectGUID,PermissionGUID";
                        fieldValues = "'" + EscapeSqlValue(entity.Guid) + "'," + (int)_securableObjectType + ",'" + securableObjectGUID + "','" + permissionGUID + "'";
                        if (_securableObjectType == EvmeVio.SecurableObjectTypeEnum.sotDesignerObject)
                        {
                            fields += ",ControlName,ContextData";
                            fieldValues += ",'" + controlName + "','" + contextData + "'";
                        }
                        commandText = "INSERT INTO DynaRolesPermissions (" + fields + ") VALUES (" + fieldValues + ")";
                        command.CommandText = commandText;
                        command.ExecuteNonQuery();

                    }
                }
            }

            return true;
        }

        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the controls and wires their handlers, including Load, FormClosing, the combo
        /// change and the three AfterSelect events. The image keys "user", "user_NT" and "role"
        /// used by RebuildEntitiesTree are named here on mainImageList.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PermissionsAssignmentForm));
            this.PermissionsPanel = new System.Windows.Forms.Panel();
            this.PermissionsComboBox = new System.Windows.Forms.ComboBox();
            this.PermissionsContextLabel = new System.Windows.Forms.Label();
            this.PermissionsLabel = new System.Windows.Forms.Label();
            this.RolesAndUsersLabel = new System.Windows.Forms.Label();
            this.RolesAndUsersTreeView = new System.Windows.Forms.TreeView();
            this.mainImageList = new System.Windows.Forms.ImageList(this.components);
            this.AllowLabel = new System.Windows.Forms.Label();
            this.AllowTreeView = new System.Windows.Forms.TreeView();
            this.DenyTreeView = new System.Windows.Forms.TreeView();
            this.DenyLabel = new System.Windows.Forms.Label();
            this.AllowAddButton = new System.Windows.Forms.Button();
            this.AllowRemoveButton = new System.Windows.Forms.Button();
            this.DenyRemoveButton = new System.Windows.Forms.Button();
            this.DenyAddButton = new System.Windows.Forms.Button();
            this.CloseButton = new System.Windows.Forms.Button();
            this.OKButton = new System.Windows.Forms.Button();
            this.PermissionsPanel.SuspendLayout();
            this.SuspendLayout();
            // 
            // PermissionsPanel
            // 
            this.PermissionsPanel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.PermissionsPanel.Controls.Add(this.PermissionsComboBox);
            this.PermissionsPanel.Controls.Add(this.PermissionsContextLabel);
            this.PermissionsPanel.Controls.Add(this.PermissionsLabel);
            this.PermissionsPanel.Location = new System.Drawing.Point(0, 0);
            this.PermissionsPanel.Name = "PermissionsPanel";
            this.PermissionsPanel.Size = new System.Drawing.Size(579, 63);
            this.PermissionsPanel.TabIndex = 3;
            // 
            // PermissionsComboBox
            // 
            this.PermissionsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.PermissionsComboBox.FormattingEnabled = true;
            this.PermissionsComboBox.Location = new System.Drawing.Point(333, 30);
            this.PermissionsComboBox.Name = "PermissionsComboBox";
            this.PermissionsComboBox.Size = new System.Drawing.Size(234, 21);
            this.PermissionsComboBox.TabIndex = 59;
            this.PermissionsComboBox.SelectedIndexChanged += new System.EventHandler(this.PermissionsComboBox_SelectedIndexChanged);
            // 
            // PermissionsContextLabel
            // 
            this.PermissionsContextLabel.AutoSize = true;
            this.PermissionsContextLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.PermissionsContextLabel.ForeColor = System.Drawing.Color.RoyalBlue;
            this.PermissionsContextLabel.Location = new System.Drawing.Point(9, 7);
            this.PermissionsContextLabel.Margin = new System.Windows.Forms.Padding(0);
            this.PermissionsContextLabel.Name = "PermissionsContextLabel";
            this.PermissionsContextLabel.Size = new System.Drawing.Size(193, 19);
            this.PermissionsContextLabel.TabIndex = 58;
            this.PermissionsContextLabel.Text = "Permissions for {Context}";
            // 
            // PermissionsLabel
            // 
            this.PermissionsLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.PermissionsLabel.Location = new System.Drawing.Point(58, 33);
            this.PermissionsLabel.Name = "PermissionsLabel";
            this.PermissionsLabel.Size = new System.Drawing.Size(262, 18);
            this.PermissionsLabel.TabIndex = 56;
            this.PermissionsLabel.Tag = "Lng=1664;";
            this.PermissionsLabel.Text = "Select a permission";
            this.PermissionsLabel.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // RolesAndUsersLabel
            // 
            this.RolesAndUsersLabel.AutoSize = true;
            this.RolesAndUsersLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.RolesAndUsersLabel.ForeColor = System.Drawing.Color.RoyalBlue;
            this.RolesAndUsersLabel.Location = new System.Drawing.Point(9, 71);
            this.RolesAndUsersLabel.Margin = new System.Windows.Forms.Padding(0);
            this.RolesAndUsersLabel.Name = "RolesAndUsersLabel";
            this.RolesAndUsersLabel.Size = new System.Drawing.Size(122, 19);
            this.RolesAndUsersLabel.TabIndex = 56;
            this.RolesAndUsersLabel.Tag = "Lng=1665;";
            this.RolesAndUsersLabel.Text = "Roles and Users";
            // 
            // RolesAndUsersTreeView
            // 
            this.RolesAndUsersTreeView.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.RolesAndUsersTreeView.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.RolesAndUsersTreeView.HideSelection = false;
            this.RolesAndUsersTreeView.ImageIndex = 0;
            this.RolesAndUsersTreeView.ImageList = this.mainImageList;
            this.RolesAndUsersTreeView.Location = new System.Drawing.Point(12, 93);
            this.RolesAndUsersTreeView.Name = "RolesAndUsersTreeView";
            this.RolesAndUsersTreeView.SelectedImageIndex = 0;
            this.RolesAndUsersTreeView.Size = new System.Drawing.Size(234, 338);
            this.RolesAndUsersTreeView.TabIndex = 57;
            this.RolesAndUsersTreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.RolesAndUsersTreeView_AfterSelect);
            // 
            // mainImageList
            // 
            this.mainImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("mainImageList.ImageStream")));
            this.mainImageList.TransparentColor = System.Drawing.Color.Transparent;
            this.mainImageList.Images.SetKeyName(0, "user");
            this.mainImageList.Images.SetKeyName(1, "user_admin");
            this.mainImageList.Images.SetKeyName(2, "user_NT");
            this.mainImageList.Images.SetKeyName(3, "user_NT_admin");
            this.mainImageList.Images.SetKeyName(4, "unassigned");
            this.mainImageList.Images.SetKeyName(5, "role");
            this.mainImageList.Images.SetKeyName(6, "role_admin");
            this.mainImageList.Images.SetKeyName(7, "form");
            this.mainImageList.Images.SetKeyName(8, "report");
            this.mainImageList.Images.SetKeyName(9, "key");
            this.mainImageList.Images.SetKeyName(10, "lock");
            this.mainImageList.Images.SetKeyName(11, "member");
            this.mainImageList.Images.SetKeyName(12, "folder_closed");
            this.mainImageList.Images.SetKeyName(13, "folder_opened");
            this.mainImageList.Images.SetKeyName(14, "detail");
            this.mainImageList.Images.SetKeyName(15, "header");
            this.mainImageList.Images.SetKeyName(16, "dataobject");
            this.mainImageList.Images.SetKeyName(17, "user_admin");
            this.mainImageList.Images.SetKeyName(18, "system");
            // 
            // AllowLabel
            // 
            this.AllowLabel.AutoSize = true;
            this.AllowLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.AllowLabel.ForeColor = System.Drawing.Color.RoyalBlue;
            this.AllowLabel.Location = new System.Drawing.Point(329, 71);
            this.AllowLabel.Margin = new System.Windows.Forms.Padding(0);
            this.AllowLabel.Name = "AllowLabel";
            this.AllowLabel.Size = new System.Drawing.Size(49, 19);
            this.AllowLabel.TabIndex = 58;
            this.AllowLabel.Tag = "Lng=213;";
            this.AllowLabel.Text = "Allow";
            // 
            // AllowTreeView
            // 
            this.AllowTreeView.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.AllowTreeView.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.AllowTreeView.HideSelection = false;
            this.AllowTreeView.ImageIndex = 0;
            this.AllowTreeView.ImageList = this.mainImageList;
            this.AllowTreeView.Location = new System.Drawing.Point(330, 93);
            this.AllowTreeView.Name = "AllowTreeView";
            this.AllowTreeView.SelectedImageIndex = 0;
            this.AllowTreeView.Size = new System.Drawing.Size(237, 150);
            this.AllowTreeView.TabIndex = 59;
            this.AllowTreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.AllowTreeView_AfterSelect);
            // 
            // DenyTreeView
            // 
            this.DenyTreeView.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.DenyTreeView.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DenyTreeView.HideSelection = false;
            this.DenyTreeView.ImageIndex = 0;
            this.DenyTreeView.ImageList = this.mainImageList;
            this.DenyTreeView.Location = new System.Drawing.Point(330, 281);
            this.DenyTreeView.Name = "DenyTreeView";
            this.DenyTreeView.SelectedImageIndex = 0;
            this.DenyTreeView.Size = new System.Drawing.Size(237, 150);
            this.DenyTreeView.TabIndex = 61;
            this.DenyTreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.DenyTreeView_AfterSelect);
            // 
            // DenyLabel
            // 
            this.DenyLabel.AutoSize = true;
            this.DenyLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DenyLabel.ForeColor = System.Drawing.Color.RoyalBlue;
            this.DenyLabel.Location = new System.Drawing.Point(329, 259);
            this.DenyLabel.Margin = new System.Windows.Forms.Padding(0);
            this.DenyLabel.Name = "DenyLabel";
            this.DenyLabel.Size = new System.Drawing.Size(45, 19);
            this.DenyLabel.TabIndex = 60;
            this.DenyLabel.Tag = "Lng=214;";
            this.DenyLabel.Text = "Deny";
            // 
            // AllowAddButton
            // 
            this.AllowAddButton.BackColor = System.Drawing.SystemColors.Control;
            this.AllowAddButton.Enabled = false;
            this.AllowAddButton.Location = new System.Drawing.Point(252, 140);
            this.AllowAddButton.Name = "AllowAddButton";
            this.AllowAddButton.Size = new System.Drawing.Size(72, 24);
            this.AllowAddButton.TabIndex = 62;
            this.AllowAddButton.Tag = "Lng=174;";
            this.AllowAddButton.Text = "Add";
            this.AllowAddButton.UseVisualStyleBackColor = false;
            this.AllowAddButton.Click += new System.EventHandler(this.AllowAddButton_Click);
            // 
            // AllowRemoveButton
            // 
            this.AllowRemoveButton.BackColor = System.Drawing.SystemColors.Control;
            this.AllowRemoveButton.Enabled = false;
            this.AllowRemoveButton.Location = new System.Drawing.Point(252, 170);
            this.AllowRemoveButton.Name = "AllowRemoveButton";
            this.AllowRemoveButton.Size = new System.Drawing.Size(72, 24);
            this.AllowRemoveButton.TabIndex = 63;
            this.AllowRemoveButton.Tag = "Lng=212;";
            this.AllowRemoveButton.Text = "Remove";
            this.AllowRemoveButton.UseVisualStyleBackColor = false;
            this.AllowRemoveButton.Click += new System.EventHandler(this.AllowRemoveButton_Click);
            // 
            // DenyRemoveButton
            // 
            this.DenyRemoveButton.BackColor = System.Drawing.SystemColors.Control;
            this.DenyRemoveButton.Enabled = false;
            this.DenyRemoveButton.Location = new System.Drawing.Point(252, 358);
            this.DenyRemoveButton.Name = "DenyRemoveButton";
            this.DenyRemoveButton.Size = new System.Drawing.Size(72, 24);
            this.DenyRemoveButton.TabIndex = 65;
            this.DenyRemoveButton.Tag = "Lng=212;";
            this.DenyRemoveButton.Text = "Remove";
            this.DenyRemoveButton.UseVisualStyleBackColor = false;
            this.DenyRemoveButton.Click += new System.EventHandler(this.DenyRemoveButton_Click);
            // 
            // DenyAddButton
            // 
            this.DenyAddButton.BackColor = System.Drawing.SystemColors.Control;
            this.DenyAddButton.Enabled = false;
            this.DenyAddButton.Location = new System.Drawing.Point(252, 328);
            this.DenyAddButton.Name = "DenyAddButton";
            this.DenyAddButton.Size = new System.Drawing.Size(72, 24);
            this.DenyAddButton.TabIndex = 64;
            this.DenyAddButton.Tag = "Lng=174;";
            this.DenyAddButton.Text = "Add";
            this.DenyAddButton.UseVisualStyleBackColor = false;
            this.DenyAddButton.Click += new System.EventHandler(this.DenyAddButton_Click);
            // 
            // CloseButton
            // 
            this.CloseButton.BackColor = System.Drawing.SystemColors.Control;
            this.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.CloseButton.Location = new System.Drawing.Point(495, 437);
            this.CloseButton.Name = "CloseButton";
            this.CloseButton.Size = new System.Drawing.Size(72, 24);
            this.CloseButton.TabIndex = 67;
            this.CloseButton.Tag = "Lng=6;";
            this.CloseButton.Text = "Close";
            this.CloseButton.UseVisualStyleBackColor = false;
            this.CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
            // 
            // OKButton
            // 
            this.OKButton.BackColor = System.Drawing.SystemColors.Control;
            this.OKButton.Enabled = false;
            this.OKButton.Location = new System.Drawing.Point(417, 437);
            this.OKButton.Name = "OKButton";
            this.OKButton.Size = new System.Drawing.Size(72, 24);
            this.OKButton.TabIndex = 66;
            this.OKButton.Tag = "Lng=1629;";
            this.OKButton.Text = "Apply";
            this.OKButton.UseVisualStyleBackColor = false;
            this.OKButton.Click += new System.EventHandler(this.OKButton_Click);
            // 
            // PermissionsAssignmentForm
            // 
            this.AcceptButton = this.OKButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.CloseButton;
            this.ClientSize = new System.Drawing.Size(579, 469);
            this.Controls.Add(this.CloseButton);
            this.Controls.Add(this.OKButton);
            this.Controls.Add(this.DenyRemoveButton);
            this.Controls.Add(this.DenyAddButton);
            this.Controls.Add(this.AllowRemoveButton);
            this.Controls.Add(this.AllowAddButton);
            this.Controls.Add(this.DenyTreeView);
            this.Controls.Add(this.DenyLabel);
            this.Controls.Add(this.AllowTreeView);
            this.Controls.Add(this.AllowLabel);
            this.Controls.Add(this.RolesAndUsersTreeView);
            this.Controls.Add(this.RolesAndUsersLabel);
            this.Controls.Add(this.PermissionsPanel);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "PermissionsAssignmentForm";
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Tag = "Lng=1682;";
            this.Text = "Tordezo Permissions Assignment";
            this.Load += new System.EventHandler(this.PermissionsAssignmentForm_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.PermissionsAssignmentForm_FormClosing);
            this.PermissionsPanel.ResumeLayout(false);
            this.PermissionsPanel.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Panel PermissionsPanel;
        private System.Windows.Forms.Label PermissionsContextLabel;
        private System.Windows.Forms.Label PermissionsLabel;
        private System.Windows.Forms.ComboBox PermissionsComboBox;
        private System.Windows.Forms.Label RolesAndUsersLabel;
        /// <summary>
        /// Three trees hold each displayed entity once: unassigned, Allow or Deny, chosen by its
        /// Permission.
        /// </summary>
        private System.Windows.Forms.TreeView RolesAndUsersTreeView;
        private System.Windows.Forms.Label AllowLabel;
        private System.Windows.Forms.TreeView AllowTreeView;
        private System.Windows.Forms.TreeView DenyTreeView;
        private System.Windows.Forms.Label DenyLabel;
        private System.Windows.Forms.Button AllowAddButton;
        private System.Windows.Forms.Button AllowRemoveButton;
        private System.Windows.Forms.Button DenyRemoveButton;
        private System.Windows.Forms.Button DenyAddButton;
        private System.Windows.Forms.Button CloseButton;
        private System.Windows.Forms.Button OKButton;
        private System.Windows.Forms.ImageList mainImageList;
    }
}
