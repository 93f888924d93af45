/*
 * Runs the security administration window: users or roles on the left, a tree of securable objects
 * built from modules, data objects and designer objects in the middle, and the individual
 * permissions for the selected pair on the right. Selecting an entity loads its permission rows,
 * role links and per-object override counts into cached DataTables, each with a pipe-joined RowKey
 * column that the SQL and the in-memory lookups build the same way. Checkbox and selector edits
 * change those tables, set _saveNeeded and restart a 15-second timer. SaveChanges writes the
 * tables back through their adapters on the timer tick, before a selection change, before actions
 * that touch the database directly, and on close. Adding, editing, cloning, deleting and linking
 * users or roles go straight to the database through commands or child dialogs, after which the
 * Users and Roles lists are reloaded and the left tree is redrawn.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;
using Tordezo.Common.Components;
using SysaFen;
using BelraRen;
using RalleRix;
using EvmeVio;
using Tordezo.Foundation;
using Tordezo.Security.Properties;

namespace Tordezo.Security
{
	[ComVisible(false)]
	public class SecurityManagementForm : Form, IDisposable
	{
		/// <summary>
		/// Connection taken from the application database in the constructor and used for every
		/// direct command and list load in this form.
		/// </summary>
		private IDbConnection _connection = null;
		/// <summary>
		/// Data object collection, sorted once in the constructor; it feeds the securable-objects
		/// tree and is indexed by data object key when permission lists are built.
		/// </summary>
		private CDataObjects _dataObjects = null;
		/// <summary>
		/// Designer objects; those without a data object ID get their own nodes, and
		/// GetPermissionsList looks them up by the node's SecurableObjectGUID.
		/// </summary>
		private CDesignerObjects _designerObjects = null;
		/// <summary>
		/// Set while RefreshAllPermissionsPanes pushes stored values into the checkboxes, so the
		/// checked-state and update-complete handlers do not treat those changes as user edits.
		/// </summary>
		private bool _loadingTreePermissions = false;
		/// <summary>
		/// Guard that makes permissionSelector_ValueChanged return at once while it is set.
		/// </summary>
		private bool _updatingListViewItemValue = false;
		/// <summary>
		/// Explicit permission rows for the selected user; PermissionValue 1 means allow and 0
		/// means deny, and a missing row means the value is inherited from roles.
		/// </summary>
		private DataTable _usersPermissionsTable = null;
		private IDataAdapter _usersPermissionsDataAdapter = null;
		/// <summary>
		/// Role permission rows for the selected entity's roles plus the system default role; a
		/// role stores only deny rows, so a missing row reads as allow.
		/// </summary>
		private DataTable _rolesPermissionsTable = null;
		private IDataAdapter _rolesPermissionsDataAdapter = null;
		/// <summary>
		/// The selected user's DynaUsersRoles links, reloaded on each user selection; an empty
		/// table makes inheritance fall back to the system default role.
		/// </summary>
		private DataTable _usersRolesTable = null;
		private IDataAdapter _usersRolesDataAdapter = null;
		/// <summary>
		/// One row per securable object for the selected user, with RecordCount giving how many
		/// explicit permission rows that object has; read lazily for highlight counts.
		/// </summary>
		private DataTable _overridesTable = null;
		private IDataAdapter _overridesDataAdapter = null;
		private Users _users = new Users();
		private Roles _roles = new Roles();
		/// <summary>
		/// Counts how many module menu locations reference each data object key; any data object
		/// still missing afterwards is placed under the other-data-objects folder.
		/// </summary>
		private Dictionary<string, int> _assignedDataObjects = new Dictionary<string, int>();
		/// <summary>
		/// Maps a securable object key to every tree node that shows that object, because a data
		/// object listed at several menu locations gets a separate node, each with its own
		/// SecurableObject.
		/// </summary>
		private Dictionary<string, List<TreeNode>> _interConnectionsIndex = new Dictionary<string, List<TreeNode>>();
		/// <summary>
		/// Set when the current user or the only remaining user is deleted; LoginRequired also
		/// compares the user count with _initialUserCount.
		/// </summary>
		private bool _loginRequired = false;
		private int _initialUserCount = 0;
		private CGlobal _ilibGlobal = new CGlobalClass();
		/// <summary>
		/// Set while permissionSelector_ValueChanged changes a checkbox itself, so the tree's
		/// checked-state event does not write the same value a second time.
		/// </summary>
		private bool _settingNodeCheckedState = false;
		/// <summary>
		/// True when the cached tables hold edits not yet written; SaveChanges clears it first so a
		/// re-entrant call does nothing.
		/// </summary>
		private bool _saveNeeded = false;
		/// <summary>
		/// One-shot save timer: every edit restarts it, so a burst of edits is written once, 15
		/// seconds after the last one.
		/// </summary>
		private Timer _saveTimer = new Timer();
		private int _saveTimerInterval = 15000;
		/// <summary>
		/// GUID and translated name of the first role read with RoleType 2; users with no roles
		/// inherit from this role, and it is always included in the role permission query.
		/// </summary>
		private string _systemDefaultRoleGUID = string.Empty;
		private string _systemDefaultRoleName = string.Empty;
		private IContainer components;
		private ImageList MainImageList;
		private Panel TitlePanel;
		private ContextMenuStrip UsersAndRolesContextMenu;
		private ListViewEx PermissionsListView;
		private ColumnHeader PermissionListViewColumn;
		private ColumnHeader ValueListViewColumn;
		private StatusStrip MainStatusStrip;
		private RadioButton RolesRadioButton;
		private RadioButton UsersRadioButton;
		private Label ModeLabel;
		private ToolStrip UsersAndRolesToolStrip;
		private Label UsersAndRolesLabel;
		private Label SecurableObjectsLabel;
		private Label PermissionsLabel;
		private ToolStrip SecurableObjectsToolStrip;
		private ToolStrip PermissionsToolStrip;
		private Label PermissionsDescLabel;
		private Button CloseButton;
		private ToolStripDropDownButton ActionsToolStripDropDownButton;
		private ToolStripMenuItem NewToolStripMenuItem;
		private ToolStripButton CategorizedToolStripButton;
		private ToolStripButton AlphabeticalToolStripButton;
		private ToolStripDropDownButton ReportsToolStripButton_removed;
		private ToolStripMenuItem OverridesReportToolStripMenuItem;
		private ToolStripMenuItem PermissionsReportToolStripMenuItem;
		private ToolStripMenuItem NewUsertoolStripMenuItem;
		private ToolStripMenuItem NewRoletoolStripMenuItem;
		private ToolStripMenuItem ExportPermissionsToolStripMenuItem;
		private ToolStripMenuItem ImportPermissionsToolStripMenuItem;
		private ToolTip PermissionsToolTip;
		private ContextMenuStrip SecurableObjectsContextMenu;
		private PictureBox helpPicture;
		private ToolStripSeparator toolStripSeparator1;
		private SplitContainer OutterSplitContainer;
		private TreeView UsersAndRolesTreeView;
		private SplitContainer InnerSplitContainer;
		private TreeViewEx SecurableObjectsTreeView;
		private ToolStripStatusLabel LoadingToolStripStatusLabel;
		private ToolStripProgressBar LoadingToolStripProgressBar;
		private ToolStripMenuItem ExpandAllToolStripMenuItem;
		private ToolStripMenuItem CollapseAllToolStripMenuItem;
		private ToolStripSeparator toolStripSeparator2;
		/// <summary>
		/// Filled by FillEntitiesToRemove and FillEntitiesToAdd each time a menu is built; these
		/// are the entities offered in the remove-from and add-to submenus.
		/// </summary>
		private List<Entity> _entitiesToRemove = new List<Entity>();
		private List<Entity> _entitiesToAdd = new List<Entity>();

		/// <summary>
		/// Reads the system default role, loads the role and user lists, sorts the data objects and
		/// records the starting user count before building the controls; this work runs only when
		/// the application database has an open connection object.
		/// </summary>
		public SecurityManagementForm(CDataObjects dataObjects, CDesignerObjects designerObjects)
		{
			if (Instances.Application.Database.Connection != null)
			{
				_connection = Instances.Application.Database.Connection;
				var command = _connection.CreateCommand();
				// The role type value is appended as a literal; only the first row read is used.
				command.CommandText = "SELECT RoleGUID, RoleName FROM DynaRoles WHERE RoleType = " + 2;
				command.CommandType = CommandType.Text;
				using (var reader = command.ExecuteReader())
				{
					if (reader.Read())
					{
						_systemDefaultRoleGUID = Convert.ToString(reader["RoleGUID"]);
						// Role names are stored in a language XML form; GetLangFromXML picks the
						// text for the display culture.
						_systemDefaultRoleName = Instances.Application.Languages.GetLangFromXML(Convert.ToString(reader["RoleName"]), Instances.Application.Languages.DisplayCulture);
					}
				}
				_roles.Load(_connection);
				_users.Load(_connection);
				_dataObjects = dataObjects;
				_dataObjects.Sort();
				_designerObjects = designerObjects;
				// Baseline for LoginRequired: moving from zero users to some, or from some to
				// none, during this session requires a new login.
				_initialUserCount = _users.UsersList.Count;
				InitializeComponent();
			}
		}

		public IDbConnection Connection
		{
			get { return _connection; }
			set { _connection = value; }
		}

		internal bool LoginRequired
		{
			// Example: a session starting with 0 users that adds one gives 0 == 0 && 1 > 0, so
			// true; starting with 3 and ending with 2 gives false unless _loginRequired was set by
			// a delete.
			get { return _loginRequired || _initialUserCount == 0 && _users.UsersList.Count > 0 || _initialUserCount > 0 && _users.UsersList.Count == 0; }
		}

		internal string SystemDefaultRoleGUID
		{
			get { return _systemDefaultRoleGUID; }
		}

		#region Form Methods
		/// <summary>
		/// Because the class lists IDisposable again, calls made through that interface map to this
		/// method; it releases the two COM collections when they are COM objects and frees the four
		/// cached tables with their adapters.
		/// </summary>
		void IDisposable.Dispose()
		{
			if (Marshal.IsComObject(_dataObjects))
				Marshal.ReleaseComObject(_dataObjects);
			if (Marshal.IsComObject(_designerObjects))
				Marshal.ReleaseComObject(_designerObjects);
			CleanupRolesPermissionsCaches();
			CleanupUsersPermissionsCache();
			CleanupUsersRolesCache();
			CleanupOverridesCountCache();
		}

		/// <summary>
		/// Timer setup happens here rather than in the constructor; the timer stays disabled until
		/// the first permission edit starts it.
		/// </summary>
		private void SecurityManagementForm_Load(object sender, EventArgs e)
		{
			PermissionsListView.Sorting = SortOrder.Ascending;
			_saveTimer.Enabled = false;
			_saveTimer.Interval = _saveTimerInterval;
			_saveTimer.Tick += _timer_Tick;
			Translate();
		}

		/// <summary>
		/// Saves if something is pending and then stops, so the timer fires at most once per burst
		/// of edits.
		/// </summary>
		private void _timer_Tick(object sender, EventArgs e)
		{
			if (_saveNeeded)
				SaveChanges();
			if (_saveTimer.Enabled)
				_saveTimer.Stop();
		}

		/// <summary>
		/// Disables the panes and suspends drawing while the securable-objects tree is built, then
		/// fills the entity tree. The objects tree has to exist first, because selecting the first
		/// entity raises AfterSelect, which pushes check states into that tree.
		/// </summary>
		private void SecurityManagementForm_Shown(object sender, EventArgs e)
		{
			SetControlsState(null);
			SetFormEnabled(false);
			LoadingToolStripStatusLabel.Visible = true;
			LoadingToolStripProgressBar.Visible = true;
			// Lets the status label and progress bar paint before the long, blocking tree fill
			// starts.
			System.Windows.Forms.Application.DoEvents();
			LoadingToolStripProgressBar.Maximum = _dataObjects.Count + _designerObjects.Count;
			FillSecurableObjectsTree();
			// The bar is forced to full because the number of steps taken need not equal the
			// maximum set above.
			LoadingToolStripProgressBar.Value = LoadingToolStripProgressBar.Maximum;
			RebuildEntitiesTree(string.Empty);
			LoadingToolStripProgressBar.Visible = false;
			SetFormEnabled(true);
		}

		/// <summary>
		/// Pairs layout suspension with the enabled state; SetRedraw on the objects tree stops
		/// repaints while thousands of nodes are added.
		/// </summary>
		private void SetFormEnabled(bool value)
		{
			if (value)
				UsersAndRolesTreeView.ResumeLayout();
			else
				UsersAndRolesTreeView.SuspendLayout();
			UsersAndRolesTreeView.Enabled = value;
			SecurableObjectsTreeView.SetRedraw(value);
			SecurableObjectsTreeView.Enabled = value;
			UsersRadioButton.Enabled = value;
			RolesRadioButton.Enabled = value;
			CloseButton.Enabled = value;
		}

		/// <summary>
		/// Draws a rule 2 pixels below each of the three pane headers, as wide as the control under
		/// it, plus an accent line along the bottom of the title panel.
		/// </summary>
		private void SecurityManagementForm_Paint(object sender, PaintEventArgs e)
		{
			var pen = new Pen(UsersAndRolesLabel.ForeColor);
			e.Graphics.DrawLine(pen, UsersAndRolesLabel.Location.X + 2, UsersAndRolesLabel.Location.Y + UsersAndRolesLabel.Size.Height + 2, UsersAndRolesLabel.Location.X + UsersAndRolesTreeView.Size.Width, UsersAndRolesLabel.Location.Y + UsersAndRolesLabel.Size.Height + 2);
			e.Graphics.DrawLine(pen, SecurableObjectsLabel.Location.X + 2, SecurableObjectsLabel.Location.Y + SecurableObjectsLabel.Size.Height + 2, SecurableObjectsLabel.Location.X + SecurableObjectsTreeView.Size.Width, SecurableObjectsLabel.Location.Y + SecurableObjectsLabel.Size.Height + 2);
			e.Graphics.DrawLine(pen, PermissionsLabel.Location.X + 2, PermissionsLabel.Location.Y + PermissionsLabel.Size.Height + 2, PermissionsLabel.Location.X + PermissionsListView.Size.Width, PermissionsLabel.Location.Y + PermissionsLabel.Size.Height + 2);
			e.Graphics.DrawLine(new Pen(Color.FromArgb(255, 139, 142, 146)), 0, TitlePanel.Height, Width, TitlePanel.Height); //Accent one
		}

		/// <summary>
		/// Writes any edits still waiting on the timer before the form goes away.
		/// </summary>
		private void SecurityManagementForm_FormClosed(object sender, FormClosedEventArgs e)
		{
			SaveChanges();
		}

		private void SecurityManagementForm_HelpRequested(object sender, HelpEventArgs hlpevent)
		{
			ShowHelp();
		}

		/// <summary>
		/// Paints a vertical gradient, the title text and two overlapping icons at fixed positions.
		/// </summary>
		private void TitlePanel_Paint(object sender, PaintEventArgs e)
		{
			e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit;
			e.Graphics.FillRectangle(
				new LinearGradientBrush(TitlePanel.ClientRectangle, Color.FromArgb(255, 97, 145, 219), Color.FromArgb(255, 216, 228, 246), LinearGradientMode.Vertical),
				TitlePanel.ClientRectangle);
			e.Graphics.DrawString(Lang.GetText(Lang.TordezoSecurityCenter), TitlePanel.Font, new SolidBrush(Color.White), new Point(120, 18));
			e.Graphics.DrawImage(Properties.Resources.Keys, new Rectangle(60, 20, 48, 48));
			e.Graphics.DrawImage(Properties.Resources.Users, new Rectangle(16, 16, 48, 48));
		}

		private void TitlePanel_Resize(object sender, EventArgs e)
		{
			// The gradient is sized to the client rectangle, so the whole panel has to repaint
			// when it resizes.
			TitlePanel.Invalidate();
		}


		/// <summary>
		/// Switching mode raises CheckedChanged on both buttons; only the one that became checked
		/// rebuilds the tree, so the rebuild happens once.
		/// </summary>
		private void RolesRadioButton_CheckedChanged(object sender, EventArgs e)
		{
			if (RolesRadioButton.Checked)
				RebuildEntitiesTree(string.Empty);
		}

		private void UsersRadioButton_CheckedChanged(object sender, EventArgs e)
		{
			if (UsersRadioButton.Checked)
				RebuildEntitiesTree(string.Empty);
		}

		/// <summary>
		/// Keeps the two view buttons acting as a pair: each one clears the other and toggles
		/// grouping in the permissions list.
		/// </summary>
		private void CategorizedToolStripButton_Click(object sender, EventArgs e)
		{
			AlphabeticalToolStripButton.Checked = false;
			PermissionsListView.ShowGroups = true;
		}

		private void AlphabeticalToolStripButton_Click(object sender, EventArgs e)
		{
			CategorizedToolStripButton.Checked = false;
			PermissionsListView.ShowGroups = false;
		}

		private void OKButton_Click(object sender, EventArgs e)
		{
			Close();
		}

		private void CloseButton_Click(object sender, EventArgs e)
		{
			Close();
		}

		private void helpPicture_Click(object sender, EventArgs e)
		{
			ShowHelp();
		}

		/// <summary>
		/// Pending edits are saved before the import so they are not lost or overwritten later by
		/// stale cached rows; after a successful import the selected entity's data is reloaded and
		/// both panes are repainted.
		/// </summary>
		private void ImportPermissionsToolStripMenuItem_Click(object sender, EventArgs e)
		{
			var openFileDialog = new OpenFileDialog();
			openFileDialog.Filter = Lang.GetText(Lang.XMLFiles) + " (*.xml)|*.xml";
			openFileDialog.Title = Lang.GetText(Lang.ImportFromFile);
			if (openFileDialog.ShowDialog() == DialogResult.OK)
			{
				SaveChanges();
				if (Instances.Application.Security.ImportPermissionsFromFile(openFileDialog.FileName))
				{
					Instances.Application.ShowMessage(Lang.GetText(Lang.ImportSucceed, "Foundation"), Instances.Application.Title);
					if (UsersAndRolesTreeView.SelectedNode != null && UsersAndRolesTreeView.SelectedNode.Tag != null)
						InitializeUsersAndRolesData((Entity)UsersAndRolesTreeView.SelectedNode.Tag);
					RefreshAllPermissionsPanes();
				}
				else
				{
					Instances.Application.ShowMessage(Lang.GetText(Lang.ImportFailed, "Foundation") + " '" + openFileDialog.FileName + "'", Instances.Application.Title);
				}
			}
		}

		/// <summary>
		/// Saves first so the exported permissions include edits still waiting on the timer.
		/// </summary>
		private void ExportPermissionsToolStripMenuItem_Click(object sender, EventArgs e)
		{
			var selector = new EntitiesSelectorForm();
			SaveChanges();
			selector.Initialize(_users, _roles, _connection);
			selector.ShowDialog();
		}

		/// <summary>
		/// A DialogResult of Yes from the role or user dialog means a record was saved. The
		/// matching list is then reloaded and either the existing node is refreshed in place or, in
		/// the other mode or when the entity is no longer found, the whole tree is rebuilt.
		/// </summary>
		private void EditToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (UsersAndRolesTreeView.SelectedNode == null)
				return;

			var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
			if (entity.Type == EntityType.Role)
			{
				var roleForm = new RoleForm { Connection = _connection, RecordGuid = UsersAndRolesTreeView.SelectedNode.Name };
				if (roleForm.ShowDialog() == DialogResult.Yes)
				{
					_roles.Load(_connection);
					if (RolesRadioButton.Checked)
					{
						// Looks up by the selected node's key, which is the role GUID, because the
						// role kept its GUID during the edit.
						var oldEntity = _roles.FindRole(UsersAndRolesTreeView.SelectedNode.Name);
						if (oldEntity != null)
							RefreshEntitiesTree(oldEntity);
						else
							RebuildEntitiesTree(roleForm.RecordGuid);
					}
					else
						RebuildEntitiesTree(string.Empty);
				}
				roleForm.Dispose();
			}
			else
			{
				var userForm = new UserForm { Connection = _connection, RecordGuid = UsersAndRolesTreeView.SelectedNode.Name };
				if (userForm.ShowDialog() == DialogResult.Yes)
				{
					_users.Load(_connection);
					if (UsersRadioButton.Checked)
					{
						var oldEntity = _users.FindUser(userForm.RecordGuid);
						if (oldEntity != null)
							RefreshEntitiesTree(oldEntity);
						else
							RebuildEntitiesTree(userForm.RecordGuid);
					}
					else
						RebuildEntitiesTree(string.Empty);
				}
				userForm.Dispose();
			}
		}

		/// <summary>
		/// Returns the index of the first top-level node whose text sorts after the entity's full
		/// name, using String.Compare; an empty tree gives 0.
		/// </summary>
		private int NodePosition(Entity NewEntity)
		{
			for (int i = 0; i < UsersAndRolesTreeView.Nodes.Count; i++)
			{
				if (string.Compare(NewEntity.FullName, UsersAndRolesTreeView.Nodes[i].Text) < 0)
					return i;
			}
			return Math.Max(UsersAndRolesTreeView.Nodes.Count - 1, 0);
		}

		/// <summary>
		/// Rebuilds the children of an entity node. A role lists its users (every user for the
		/// system default role), and a user lists its roles unless the user is a power user.
		/// </summary>
		private void RefreshSubNodes(TreeNode Node)
		{
			var listUsers = new List<Entity>();
			var listRoles = new List<Entity>();
			var entity = (Entity)Node.Tag;
			Node.Nodes.Clear();
			if (entity.Type == EntityType.Role)
			{
				if (entity.RoleType == RoleType.SystemDefault)
					listUsers = Common.GetUsers(_connection);
				else
					listUsers = Common.GetUsers(entity.Guid, _connection);
				foreach (var user in listUsers)
					CreateUsersAndRolesSubNode(user, Node.Nodes);
			}
			else
			{
				if (!entity.IsPowerUser)
				{
					listRoles = Common.GetRoles(entity.Guid, _connection);
					foreach (var role in listRoles)
						CreateUsersAndRolesSubNode(role, Node.Nodes);

				}
			}
		}

		/// <summary>
		/// Adds a node keyed by entity GUID with an image key chosen from type, role type,
		/// power-user flag and NT-user flag; the GUID key lets Nodes[guid] find it later.
		/// </summary>
		private TreeNode CreateUsersAndRolesSubNode(Entity Entity, TreeNodeCollection Nodes)
		{
			TreeNode childNode;
			var IconIndex = string.Empty;

			if (Entity.Type == EntityType.Role)
			{
				if (Entity.RoleType == RoleType.User)
					IconIndex = "role";
				else
					IconIndex = "role_admin";
			}
			else
			{
				if (Entity.IsPowerUser)
				{
					if (Entity.UserType == UserType.NTUser)
						IconIndex = "user_NT_admin";
					else
						IconIndex = "user_admin";
				}
				else
				{
					if (Entity.UserType == UserType.NTUser)
						IconIndex = "user_NT";
					else
						IconIndex = "user";
				}
			}

			childNode = Nodes.Add(Entity.Guid, Entity.FullName, IconIndex, IconIndex);
			childNode.Tag = Entity;
			return childNode;
		}

		/// <summary>
		/// Deletes the selected role or user straight from the database after confirmation, saving
		/// pending edits first, then reloads the matching list and updates the tree.
		/// </summary>
		private void DeleteToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (UsersAndRolesTreeView.SelectedNode == null)
				return;

			var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
			if (entity.Type == EntityType.Role)
			{
				if (Instances.Application.ShowMessage(Lang.GetText(Lang.QuestionDeleteRole) + " '" + UsersAndRolesTreeView.SelectedNode.Text + "'?", Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
				{
					SaveChanges();
					var command = Connection.CreateCommand();
					// The GUID comes from the node key and has its quotes doubled by
					// EscapeSqlValue before it is embedded.
					command.CommandText = "DELETE FROM DynaRoles WHERE RoleGUID = '" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "'";
					command.CommandType = CommandType.Text;
					command.ExecuteNonQuery();
					_roles.Load(_connection);

					if (RolesRadioButton.Checked)
					{
						UsersAndRolesTreeView.SelectedNode.Remove();
						if (UsersAndRolesTreeView.Nodes.Count > 0)
							UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[0];
						RefreshCounts();
					}
					else
						RebuildEntitiesTree(string.Empty);
				}
			}
			else
			{
				var user = Instances.Application.Security.CurrentUser;
				bool allowDeletePowerUser = true;
				// An unparsable setting counts as true. The last-administrator check below runs
				// only when the entity is a power user and this value is true; every other case
				// allows the delete.
				var setting = Instances.Application.Settings.GetSetting(DalbeDor.dasAllowDeleteLastSecurityAdministrator);
				if (!bool.TryParse(setting.ToString(), out allowDeletePowerUser))
					allowDeletePowerUser = true;
				if (entity.IsPowerUser && allowDeletePowerUser != false)
				{
					// Deleting a power user goes ahead when another power user remains or when
					// this is the only user; otherwise the message is shown and the delete is
					// blocked.
					if (Common.GetPowerUsersCount(Connection) > 1)
						allowDeletePowerUser = true;
					else if (_users.UsersList.Count == 1)
						allowDeletePowerUser = true;
					else
					{
						Instances.Application.ShowMessage(Lang.GetText(Lang.CannotDeleteLastAdmin), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1);
						allowDeletePowerUser = false;
					}
						
				}
				else
					allowDeletePowerUser = true;

				// Short-circuit: the confirmation appears only when the delete is allowed.
				var prompt = allowDeletePowerUser && Instances.Application.ShowMessage(Lang.GetText(Lang.QuestionDeleteUser) + " '" + UsersAndRolesTreeView.SelectedNode.Text + "'?", Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes;

				if (prompt)
				{
					// Deleting yourself or the last user makes LoginRequired true for the caller.
					if (entity.Guid == user.GUID || _users.UsersList.Count == 1)
						_loginRequired = true;
					SaveChanges();
					var command = Connection.CreateCommand();
					command.CommandText = "DELETE FROM DynaUsers WHERE UserGUID = '" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "'";
					command.CommandType = CommandType.Text;
					command.ExecuteNonQuery();
					_users.Load(_connection);
					
						// In users mode the node is removed in place; with no nodes left the
						// permission controls are disabled, since no AfterSelect will follow.
						if (UsersRadioButton.Checked)
						{
							UsersAndRolesTreeView.SelectedNode.Remove();
							if (UsersAndRolesTreeView.Nodes.Count > 0)
								UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[0];
							else
								SetControlsState(null);
							RefreshCounts();
						}
						else
							RebuildEntitiesTree(string.Empty);
				}
			}
		}

		/// <summary>
		/// Pending edits are saved before the dialog opens. In users mode the new user is inserted
		/// at its sorted position and then selected through RefreshEntitiesTree; in roles mode only
		/// the counts change.
		/// </summary>
		private void NewUserToolStripMenuItem_Click(object sender, EventArgs e)
		{
			var userForm = new UserForm { Connection = _connection };
			SaveChanges();

			if (userForm.ShowDialog() == DialogResult.Yes)
			{
				_users.Load(_connection);

				if (UsersRadioButton.Checked)
				{
					var newEntity = _users.FindUser(userForm.RecordGuid);
					if (newEntity != null)
					{
						var newNode = new TreeNode();
						newNode.Name = newEntity.Guid;
						newNode.Text = newEntity.FullName;
						newNode.Tag = newEntity;
						// The node is inserted without an image key; RefreshEntitiesTree then sets
						// its icon, tag and children after selecting it.
						UsersAndRolesTreeView.Nodes.Insert(NodePosition(newEntity), newNode);
						RefreshEntitiesTree(newEntity);
					}
					else
						RebuildEntitiesTree(userForm.RecordGuid);
				}
				else
					RefreshCounts();
			}
		}

		/// <summary>
		/// Same flow as adding a user, for roles: save, show the dialog, reload, then insert and
		/// select the new node or refresh the counts.
		/// </summary>
		private void NewRoleToolStripMenuItem_Click(object sender, EventArgs e)
		{
			var roleForm = new RoleForm { Connection = _connection };
			SaveChanges();
			var result = roleForm.ShowDialog();
			if (result == DialogResult.Yes)
			{
				_roles.Load(_connection);
				if (RolesRadioButton.Checked)
				{
					var newEntity = _roles.FindRole(roleForm.RecordGuid);
					if (newEntity != null)
					{
						TreeNode newNode = new TreeNode();
						newNode.Name = newEntity.Guid;
						newNode.Text = newEntity.FullName;
						newNode.Tag = newEntity;
						UsersAndRolesTreeView.Nodes.Insert(NodePosition(newEntity), newNode);
						RefreshEntitiesTree(newEntity);
					}
					else
						RebuildEntitiesTree(roleForm.RecordGuid);
				}
				else
					RefreshCounts();
			}
		}

		/// <summary>
		/// Clones the selected user or role through CloneEntityForm, which reports the new record
		/// in ClonedEntityGuid; the copy is then inserted and selected when the tree shows that
		/// entity type.
		/// </summary>
		private void CloneToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (UsersAndRolesTreeView.SelectedNode == null)
				return;

			var cloneForm = new CloneEntityForm();
			var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
			cloneForm.Connection = _connection;
			SaveChanges();
			if (entity.Type == EntityType.Role)
			{
				cloneForm.CloneUser = false;
				cloneForm.EntityGuid = UsersAndRolesTreeView.SelectedNode.Name;
				if (cloneForm.ShowDialog() == DialogResult.Yes)
				{
					_roles.Load(_connection);
					if (RolesRadioButton.Checked)
					{
						entity = _roles.FindRole(cloneForm.ClonedEntityGuid);
						if (entity != null)
						{
							TreeNode newNode = new TreeNode();
							newNode.Name = entity.Guid;
							newNode.Text = entity.FullName;
							newNode.Tag = entity;
							UsersAndRolesTreeView.Nodes.Insert(NodePosition(entity), newNode);
							RefreshEntitiesTree(entity);
						}
						else
							RebuildEntitiesTree(cloneForm.EntityGuid);
					}
					else
						RebuildEntitiesTree(string.Empty);
				}
			}
			else
			{
				cloneForm.CloneUser = true;
				cloneForm.EntityGuid = UsersAndRolesTreeView.SelectedNode.Name;
				if (cloneForm.ShowDialog() == DialogResult.Yes)
				{
					_users.Load(_connection);
					if (UsersRadioButton.Checked)
					{
						entity = _users.FindUser(cloneForm.ClonedEntityGuid);
						if (entity != null)
						{
							TreeNode newNode = new TreeNode();
							newNode.Name = entity.Guid;
							newNode.Text = entity.FullName;
							newNode.Tag = entity;
							UsersAndRolesTreeView.Nodes.Insert(NodePosition(entity), newNode);
							RefreshEntitiesTree(entity);
						}
						else
							RebuildEntitiesTree(cloneForm.ClonedEntityGuid);
					}
					else
						RebuildEntitiesTree(string.Empty);
				}
			}
		}

		private void OverridesReportToolStripMenuItem_Click(object sender, EventArgs e)
		{}

		private void PermissionsReportToolStripMenuItem_Click(object sender, EventArgs e)
		{}

		/// <summary>
		/// Starts with the menu cancelled and empty; it opens only when a node with an Entity tag
		/// ends up selected, and the items are rebuilt on every opening.
		/// </summary>
		private void UsersAndRolesContextMenu_Opening(object sender, CancelEventArgs e)
		{
			UsersAndRolesContextMenu.Items.Clear();
			e.Cancel = true;
			// Mono opens the menu before the node's click selects it: the node under the mouse is selected first.
			var node = UsersAndRolesTreeView.GetNodeAt(UsersAndRolesTreeView.PointToClient(Control.MousePosition));
			if (node != null)
				UsersAndRolesTreeView.SelectedNode = node;
			if (UsersAndRolesTreeView.SelectedNode != null)
			{
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				if (entity != null)
				{
					BuildContextMenu(sender, entity);
					e.Cancel = false;
				}
			}
		}

		/// <summary>
		/// The reset-overrides menu opens only for a selected user who is not a power user
		/// according to the database.
		/// </summary>
		private void SecurableObjectsContextMenu_Opening(object sender, CancelEventArgs e)
		{
			SecurableObjectsContextMenu.Items.Clear();
			e.Cancel = true;
			if (UsersAndRolesTreeView.SelectedNode != null)
			{
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				if (entity != null && entity.Type == EntityType.User && !Common.IsPowerUser(UsersAndRolesTreeView.SelectedNode.Name, _connection))
				{
					BuildSecurableObjectsContextMenu(sender, entity);
					e.Cancel = false;
				}
			}
		}

		/// <summary>
		/// Flushes edits before the selection moves, because AfterSelect disposes and reloads the
		/// cached tables that hold them.
		/// </summary>
		private void UsersAndRolesTreeView_BeforeSelect(object sender, TreeViewCancelEventArgs e)
		{
			SaveChanges();
		}

		/// <summary>
		/// Loads the new entity's tables, enables or disables editing to match it, then pushes its
		/// values into the tree and the list.
		/// </summary>
		private void UsersAndRolesTreeView_AfterSelect(object sender, TreeViewEventArgs e)
		{
			var entity = (Entity)e.Node.Tag;
			InitializeUsersAndRolesData(entity);
			SetControlsState(entity);
			RefreshAllPermissionsPanes();
		}

		/// <summary>
		/// Turns a user's checkbox click into a change of the object's primary permission: checked
		/// means Allow and unchecked means Deny. Mixed states on parent nodes are ignored, and so
		/// are changes made by this form itself or during loading.
		/// </summary>
		private void SecurableObjectsTreeView_NodeCheckedStateChanged(object sender, TreeNode node, CheckBoxState previousState, CheckBoxState currentState)
		{
			if (!_settingNodeCheckedState && !_loadingTreePermissions)
			{
				if (node.Tag != null && UsersAndRolesTreeView.SelectedNode != null && UsersAndRolesTreeView.SelectedNode.Tag != null)
				{
					if (currentState != CheckBoxState.MixedNormal)
					{
						var securableObject = (SecurableObject)node.Tag;
						var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
						SetSecurableObjectPermissionValue(securableObject, entity, GetSecurableObjectPrimaryPermissionGUID(securableObject), currentState == CheckBoxState.CheckedNormal ? PermissionSelection.Allow : PermissionSelection.Deny);
					}
				}
			}
		}

		/// <summary>
		/// Supplies the tree with every node that shares the base node's securable object key, so
		/// all copies of one object can be treated as one.
		/// </summary>
		private void SecurableObjectsTreeView_RequestNodeInterConnections(object sender, TreeNode baseNode, ref List<TreeNode> connectedNodes)
		{
			if (baseNode.Tag != null)
			{
				var securableObject = (SecurableObject)baseNode.Tag;
				if (_interConnectionsIndex.ContainsKey(securableObject.Key))
					connectedNodes = _interConnectionsIndex[securableObject.Key];
			}
		}

		/// <summary>
		/// Appends a node to the list for its key, creating the list on first use; duplicates of
		/// one object thus accumulate under a single key.
		/// </summary>
		private void AddNewInterConnection(string key, TreeNode node)
		{
			if (_interConnectionsIndex.ContainsKey(key))
				_interConnectionsIndex[key].Add(node);
			else
			{
				var list = new List<TreeNode>();
				list.Add(node);
				_interConnectionsIndex.Add(key, list);
			}
		}

		/// <summary>
		/// Called once the tree finishes a batch of node updates; outside loading it reloads the
		/// permission list and re-runs highlights for users, or clears them for roles.
		/// </summary>
		private void SecurableObjectsTreeView_NodesUpdateComplete(object sender)
		{
			if (!_loadingTreePermissions)
			{
				if (UsersAndRolesTreeView.SelectedNode != null && UsersAndRolesTreeView.SelectedNode.Tag != null)
				{
					Cursor.Current = Cursors.WaitCursor;
					LoadPermissionsListView();
					var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
					if (entity.Type == EntityType.User)
						SecurableObjectsTreeView.RunHighlightsEval();
					else
						SecurableObjectsTreeView.ClearHighlights();
					Cursor.Current = Cursors.Default;
				}
			}
		}

		private void SecurableObjectsTreeView_AfterSelect(object sender, TreeViewEventArgs e)
		{
			LoadPermissionsListView();
			UpdateSecurableObjectContextualControlsState();
		}

		/// <summary>
		/// Supplies the number of explicit overrides for a node, reading the count lazily on first
		/// use; the system-level object reports one less than its stored count.
		/// </summary>
		private void SecurableObjectsTreeView_NodeHightlightEval(object sender, TreeNode node, ref int highlightCount)
		{
			if (node.Tag != null && UsersAndRolesTreeView.SelectedNode != null)
			{
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				if (entity.Type == EntityType.User)
				{
					var securableObject = (SecurableObject)node.Tag;
					if (!securableObject.OverridesCountInitialized)
						InitializeSecurableObjectOverridesCount(entity, securableObject);
					highlightCount = securableObject.SecurableObjectType == SecurableObjectTypeEnum.sotSystem ? securableObject.OverridesCount - 1 : securableObject.OverridesCount;
				}
			}
		}

		/// <summary>
		/// Finds the grouped overrides row by a key without a permission GUID; no row, or more than
		/// one, yields 0. The flag is set either way so the lookup is not repeated.
		/// </summary>
		private void InitializeSecurableObjectOverridesCount(Entity entity, SecurableObject securableObject)
		{
			var rowKey = GetOverrideRowKey(entity.Type, securableObject, entity.Guid);
			var rows = _overridesTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
			if (rows.Length == 1)
				securableObject.OverridesCount = (int)rows[0]["RecordCount"];
			else
				securableObject.OverridesCount = 0;
			securableObject.OverridesCountInitialized = true;
		}

		/// <summary>
		/// Swaps the folder icon only on untagged nodes still showing the closed folder, so data
		/// object and object nodes keep their own images.
		/// </summary>
		private void SecurableObjectsTreeView_AfterExpand(object sender, TreeViewEventArgs e)
		{
			if (e.Node != null)
			{
				if (e.Node.Tag == null && e.Node.ImageKey == "folder_closed")
				{
					e.Node.ImageKey = "folder_opened";
					e.Node.SelectedImageKey = "folder_opened";
				}
			}
		}

		private void SecurableObjectsTreeView_AfterCollapse(object sender, TreeViewEventArgs e)
		{
			if (e.Node != null)
			{
				if (e.Node.Tag == null && e.Node.ImageKey == "folder_opened")
				{
					e.Node.ImageKey = "folder_closed";
					e.Node.SelectedImageKey = "folder_closed";
				}
			}
		}

		/// <summary>
		/// Handles a change in one permission selector: it updates that row's icon and the stored
		/// value. If the permission is the object's primary one, the node checkbox is set to match,
		/// with inherited using the selector's resolved inherited value; otherwise highlights are
		/// re-evaluated. The save flag is then set.
		/// </summary>
		private void permissionSelector_ValueChanged(object sender, PermissionSelection previousSelection, PermissionSelection currentSelection)
		{
			if (_updatingListViewItemValue)
				return;

			var permissionSelector = (PermissionSelector)sender;
			// The list item is keyed by permission GUID in AddPermission, which lets the selector
			// find its own row here.
			SetPermissionIcon(PermissionsListView.Items[permissionSelector.PermissionGUID], currentSelection, permissionSelector);
			SetSecurableObjectPermissionValue((SecurableObject)SecurableObjectsTreeView.SelectedNode.Tag, (Entity)UsersAndRolesTreeView.SelectedNode.Tag, permissionSelector.PermissionGUID, currentSelection);
			if (string.Compare(GetSecurableObjectPrimaryPermissionGUID((SecurableObject)SecurableObjectsTreeView.SelectedNode.Tag), permissionSelector.PermissionGUID) == 0)
			{
				// Stops the checkbox change from coming back through NodeCheckedStateChanged and
				// being stored again.
				_settingNodeCheckedState = true;
				switch (currentSelection)
				{
					case PermissionSelection.Inherited:
						SecurableObjectsTreeView.SetNodeCheckedState(SecurableObjectsTreeView.SelectedNode, permissionSelector.InheritedValue ? CheckBoxState.CheckedNormal : CheckBoxState.UncheckedNormal, true, true);
						break;
					case PermissionSelection.Allow:
						SecurableObjectsTreeView.SetNodeCheckedState(SecurableObjectsTreeView.SelectedNode, CheckBoxState.CheckedNormal, true, true);
						break;
					case PermissionSelection.Deny:
						SecurableObjectsTreeView.SetNodeCheckedState(SecurableObjectsTreeView.SelectedNode, CheckBoxState.UncheckedNormal, true, true);
						break;
				}
				_settingNodeCheckedState = false;
			}
			else
			{
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				if (entity.Type == EntityType.User)
					SecurableObjectsTreeView.RunHighlightsEval();
				else
					SecurableObjectsTreeView.ClearHighlights();
			}
			_saveNeeded = true;
		}

		/// <summary>
		/// Applies the form-wide translation and then sets the texts of items that carry none of
		/// their own, before refreshing the description label.
		/// </summary>
		private void Translate()
		{
			Utils.InitializeForm(this, "Foundation");
			NewToolStripMenuItem.Text = Lang.GetText(Lang.Add, "Foundation");
			NewUsertoolStripMenuItem.Text = Lang.GetText(Lang.User, "Foundation");
			NewRoletoolStripMenuItem.Text = Lang.GetText(Lang.Role, "Foundation");
			ExportPermissionsToolStripMenuItem.Text = Lang.GetText(Lang.ExportPermissions, "Foundation");
			ImportPermissionsToolStripMenuItem.Text = Lang.GetText(Lang.ImportPermissions, "Foundation");
			PermissionListViewColumn.Text = Lang.GetText(Lang.Permission);
			ValueListViewColumn.Text = Lang.GetText(Lang.Value);
			CategorizedToolStripButton.Text = Lang.GetText(Lang.Categorized);
			AlphabeticalToolStripButton.Text = Lang.GetText(Lang.Alphabetical);
			OverridesReportToolStripMenuItem.Text = Lang.GetText(Lang.Overrides);
			PermissionsReportToolStripMenuItem.Text = Lang.GetText(Lang.Permissions);
			LoadingToolStripStatusLabel.Text = Lang.GetText(Lang.LoadingSecurityObjects);
			ExpandAllToolStripMenuItem.Text = Lang.GetText(Lang.ExpandAll);
			CollapseAllToolStripMenuItem.Text = Lang.GetText(Lang.CollapseAll);
			UpdateSecurableObjectContextualControlsState();
		}

		/// <summary>
		/// Shows "permissions for &lt;entity&gt; on &lt;object&gt;" only when both trees have a
		/// selection and the object node is a real securable object rather than a folder.
		/// </summary>
		private void UpdateSecurableObjectContextualControlsState()
		{
			if (SecurableObjectsTreeView.SelectedNode == null || SecurableObjectsTreeView.SelectedNode.Tag == null || UsersAndRolesTreeView.SelectedNode == null)
			{
				PermissionsDescLabel.Text = String.Empty;
			}
			else
			{
				PermissionsDescLabel.Text = Lang.GetText(Lang.PermissionsForEntity) + " '" + UsersAndRolesTreeView.SelectedNode.Text + "' " + Lang.GetText(Lang.OnObject) + " '" + SecurableObjectsTreeView.SelectedNode.Text + "'";
			}
		}

		/// <summary>
		/// Brings the top-level node for an entity up to date after a reload. If it is not selected
		/// it is selected, which raises AfterSelect; if it is already selected but its power-user
		/// flag changed, controls and panes are refreshed here because no AfterSelect will fire.
		/// Then its tag, text, icon, counts and children are updated.
		/// </summary>
		private void RefreshEntitiesTree(Entity EntitytoSelect)
		{
			if (EntitytoSelect != null)
			{
				if (UsersAndRolesTreeView.SelectedNode == null || UsersAndRolesTreeView.SelectedNode.Name != EntitytoSelect.Guid)
					UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[EntitytoSelect.Guid];
				else if (((Entity)UsersAndRolesTreeView.SelectedNode.Tag).IsPowerUser != EntitytoSelect.IsPowerUser)
				{
					SetControlsState(EntitytoSelect);
					RefreshAllPermissionsPanes();
				}

				if (EntitytoSelect.Type == EntityType.Role)
				{
					// The top-level node is looked up by GUID key, so this assumes the selected
					// node is a top-level one.
					UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].Tag = EntitytoSelect;
					UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].Text = EntitytoSelect.FullName;
					if (EntitytoSelect.RoleType == RoleType.User)
					{
						UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("role");
						UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("role");
					}
					else
					{
						UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("role_admin");
						UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("role_admin");
					}
					RefreshCounts();
				}
				else
				{
					UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].Tag = EntitytoSelect;
					UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].Text = EntitytoSelect.FullName;
					switch (EntitytoSelect.UserType)
					{
						case UserType.NTUser:
							if (EntitytoSelect.IsPowerUser)
							{
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("user_NT_admin");
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("user_NT_admin");
							}
							else
							{
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("user_NT");
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("user_NT");
							}
							break;
						default:
							if (EntitytoSelect.IsPowerUser)
							{
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("user_admin");
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("user_admin");
							}
							else
							{
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].ImageIndex = MainImageList.Images.IndexOfKey("user");
								UsersAndRolesTreeView.Nodes[UsersAndRolesTreeView.SelectedNode.Name].SelectedImageIndex = MainImageList.Images.IndexOfKey("user");
							}
							break;
					}
					RefreshCounts();
				}

				RefreshSubNodes(UsersAndRolesTreeView.SelectedNode);
			}
		}

		/// <summary>
		/// Recreates the top-level nodes from the Roles or Users list for the current mode, fills
		/// each one's children, then selects the node with the given GUID or, when the string is
		/// empty, the first node. Selecting raises AfterSelect, which loads that entity's data.
		/// </summary>
		protected void RebuildEntitiesTree(string EntityGuid)
		{
			TreeNode NewNode = null;
			UsersAndRolesTreeView.Nodes.Clear();
			List<Entity> entities;
			if (RolesRadioButton.Checked)
				entities = _roles.RolesList;
			else
				entities = _users.UsersList;

			foreach (var entity in entities)
			{
				if (UsersAndRolesTreeView.Nodes[entity.FullName] == null)
					NewNode = CreateUsersAndRolesSubNode(entity, UsersAndRolesTreeView.Nodes);
				RefreshSubNodes(NewNode);
			}

			RefreshCounts();
			if (UsersAndRolesTreeView.Nodes.Count > 0)
			{
				if (string.Compare(EntityGuid, string.Empty) != 0)
					UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[EntityGuid];
				else
					UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[0];
			}
		}

		/// <summary>
		/// Reloads the user's role links first, because the role permission query and inheritance
		/// both depend on them; for roles only the permission tables are reloaded.
		/// </summary>
		private void InitializeUsersAndRolesData(Entity entity)
		{
			if (entity.Type == EntityType.User)
			{
				CleanupUsersRolesCache();
				_usersRolesTable = Instances.Application.Database.GetDataTable("SELECT * FROM DynaUsersRoles WHERE UserGUID = '" + EscapeSqlValue(entity.Guid) + "'", ref _usersRolesDataAdapter, null);
			}
			InitializePermissionsData(entity);
		}

		/// <summary>
		/// Walks the whole tree and marks every override count as unread, so the next highlight
		/// pass reads counts for the newly selected user.
		/// </summary>
		private void CleanupOverridesInitialization(TreeNodeCollection nodes)
		{
			foreach (TreeNode node in nodes)
			{
				if (node.Tag != null && node.Tag is SecurableObject)
				{
					((SecurableObject)node.Tag).OverridesCountInitialized = false;
				}
				if (node.Nodes != null && node.Nodes.Count > 0)
					CleanupOverridesInitialization(node.Nodes);
			}
		}

		/// <summary>
		/// Description:    This is the master method to fill in all securable objects into the TreeView.
		///
		/// Requirements:   None
		/// </summary>
		private bool FillSecurableObjectsTree()
		{
			SecurableObjectsTreeView.Nodes.Clear();
			_assignedDataObjects.Clear();
			// The system-level object has no GUIDs or names, so its keys differ only by type; its
			// primary permission is the login permission.
			AddSecurableObjectToTree(null, new SecurableObject(SecurableObjectTypeEnum.sotSystem, string.Empty, string.Empty, string.Empty, string.Empty, Lang.GetText(Lang.SystemLevelSecurity, "Foundation"), Lang.GetText(Lang.SystemLevelSecurity, "Foundation"), false), false);
			foreach (IModule currentModule in Instances.Application.Modules)
			{
				if (!currentModule.Hidden
					&& !string.IsNullOrEmpty(currentModule.DataObjectKey)
					&& currentModule.MenuLocations != null)
				{
					foreach (CMenuLocation menuLocation in currentModule.MenuLocations)
					{
						if (menuLocation.IsAvailable()
							&& !string.IsNullOrEmpty(menuLocation.Location))
						{
							// Count number of times a user interface references a Data Object defintion
							if (_assignedDataObjects.ContainsKey(currentModule.DataObjectKey))
								_assignedDataObjects[currentModule.DataObjectKey]++;
							else
								_assignedDataObjects.Add(currentModule.DataObjectKey, 1);

							AddDataObjectToTreeAtLocation(Instances.Application.Languages.GetLangFromXML(menuLocation.Location, Instances.Application.Languages.DisplayCulture), currentModule.DataObjectKey);

							LoadingToolStripProgressBar.PerformStep();
						}
					}
				}
			}

			foreach (CDataObject dataObject in _dataObjects)
			{
				// Only data objects that no module placed are added here, each under the
				// other-data-objects folder.
				if (!_assignedDataObjects.ContainsKey(dataObject.ID))
				{
					_assignedDataObjects.Add(dataObject.ID, 1);
					AddDataObjectToTreeAtLocation(Lang.GetText(Lang.OtherDataObjects), dataObject.ID);
					LoadingToolStripProgressBar.PerformStep();
				}
			}

			foreach (IDesignerObject designerObject in _designerObjects)
			{
				if (string.IsNullOrEmpty(designerObject.DataObjectID))
				{
					AddDesignerObjectToTree(designerObject);
					LoadingToolStripProgressBar.PerformStep();
				}
			}

			return true;
		}

		/// <summary>
		/// Objects with no menu locations go under Others. Reports and web pages appear directly at
		/// each available location; any other designer object goes into a Screens subfolder of each
		/// location.
		/// </summary>
		private void AddDesignerObjectToTree(IDesignerObject designerObject)
		{
			if (designerObject.MenuLocations.Count == 0)
				AddDesignerObjectToTreeAtLocation(Lang.GetText(Lang.Others, "Foundation"), designerObject);
			else if (designerObject.ObjectType == DynaObjectType.dotReport
				|| designerObject.ObjectType == DynaObjectType.dotWebPage)
			{
				foreach (CMenuLocation menuLocation in designerObject.MenuLocations)
				{
					if (menuLocation.IsAvailable()
						&& !string.IsNullOrEmpty(menuLocation.Location))
					{
						AddDesignerObjectToTreeAtLocation(Instances.Application.Languages.GetLangFromXML(menuLocation.Location, Instances.Application.Languages.DisplayCulture), designerObject);
					}
				}
			}
			else
			{
				foreach (CMenuLocation menuLocation in designerObject.MenuLocations)
				{
					if (menuLocation.IsAvailable()
						&& !string.IsNullOrEmpty(menuLocation.Location))
					{
						AddDesignerObjectToTreeAtLocation(Instances.Application.Languages.GetLangFromXML(menuLocation.Location, Instances.Application.Languages.DisplayCulture) + '\\' + Lang.GetText(Lang.Screens, "Foundation"), designerObject);
					}
				}
			}
		}

		/// <summary>
		/// Creates or reuses the folder for the location, then appends the object in sorted order
		/// and gives reports and web pages the report icon.
		/// </summary>
		private void AddDesignerObjectToTreeAtLocation(string location, IDesignerObject designerObject)
		{
			var locationNode = GetLocationNode(location, true);
			var tableNode = AddSecurableObjectToTree(locationNode, new SecurableObject(SecurableObjectTypeEnum.sotDesignerObject, designerObject.ID, string.Empty, string.Empty, string.Empty, designerObject.Name, designerObject.Name, false), true);

			if (designerObject.ObjectType == DynaObjectType.dotReport
				|| designerObject.ObjectType == DynaObjectType.dotWebPage)
			{
				tableNode.ImageKey = "report";
				tableNode.SelectedImageKey = "report";
			}
		}

		/// <summary>
		/// Searches the location's subtree, descending through untagged folder nodes only, for a
		/// section node of this data object. It stops the same data object being added twice when
		/// several modules share one location.
		/// </summary>
		private bool SectionExistsAtLocation(TreeNode locationNode, string dataObjectKey)
		{
			foreach (TreeNode childNode in locationNode.Nodes)
			{
				if (childNode.Tag != null)
				{
					var securableObject = (SecurableObject)childNode.Tag;
					if (securableObject.SecurableObjectType == SecurableObjectTypeEnum.sotSection && string.Compare(securableObject.DataObjectID, dataObjectKey) == 0)
						return true;
				}
				else if (childNode.Nodes != null)
				{
					if (SectionExistsAtLocation(childNode, dataObjectKey))
						return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Places a data object's sections under a location. With more than one section an extra
		/// folder named after the data object is added, and each section gets a folder named by its
		/// description. That folder holds the section node and, when field-level security is on,
		/// custom permission members followed by members in data dictionary order, all kept in
		/// insertion order.
		/// </summary>
		private void AddDataObjectToTreeAtLocation(string location, string dataObjectKey)
		{
			TreeNode locationNode = GetLocationNode(location, true);
			TreeNode sectionNode = null;
			if (!SectionExistsAtLocation(locationNode, dataObjectKey))
			{
				if (((CDataObject)_dataObjects[dataObjectKey]).Sections.Count > 1)
				{
					location = location + "\\" + ((CDataObject)_dataObjects[dataObjectKey]).Name;
					sectionNode = GetLocationNode(location, true);
					sectionNode.SelectedImageKey = "dataobject";
					sectionNode.ImageKey = "dataobject";
				}
				else
					sectionNode = GetLocationNode(location, true);

				foreach (ISection section in ((CDataObject)_dataObjects[dataObjectKey]).Sections)
				{
					locationNode = GetLocationNode(location + "\\" + section.Description, true);
					AddSecurableObjectToTree(locationNode, new SecurableObject(SecurableObjectTypeEnum.sotSection, string.Empty, dataObjectKey, section.Name, string.Empty, section.Name, section.Description, section.Area == SectionArea.saDetail), false);
					if (Instances.Application.Security.AllowFieldLevelSecurity)
					{
						//Add Custom Permissions
						foreach (CCustomPermission customPermissions in GetSectionCustomPermissions(section))
						{
							if (!string.IsNullOrEmpty(customPermissions.Member))
							{
								AddSecurableObjectToTree(locationNode, new SecurableObject(SecurableObjectTypeEnum.sotMember, string.Empty, dataObjectKey, section.Name, customPermissions.Member, customPermissions.Member, customPermissions.Description, false), false);
							}
						}
						section.Members.Sort(MembersSortKey.mskDataDictionaryOrder);
						foreach (IMember member in section.Members)
						{
							AddSecurableObjectToTree(locationNode, new SecurableObject(SecurableObjectTypeEnum.sotMember, string.Empty, dataObjectKey, section.Name, member.Name, member.Name, member.Description, false), false);
						}
					}
				}
			}
		}

		/// <summary>
		/// Lets event handlers add custom permissions for a section by passing a fresh collection
		/// by reference; handlers may replace it.
		/// </summary>
		private CCustomPermissions GetSectionCustomPermissions(ISection section)
		{
			CCustomPermissions list = new CCustomPermissionsClass();
			Instances.Application.Events.RaiseRequestCustomPermissions(section.Name, ref list);
			return list;
		}

		/// <summary>
		/// Description:    This is the method that adds any securable node to the tree, sorted. So, this method creates each node, assigns it's Securable Object info and all 
		///                 related parent nodes.
		///
		/// Requirements:   None
		/// </summary>
		private TreeNode AddSecurableObjectToTree(TreeNode parentNode, SecurableObject securableObjectInfo, bool sorted)
		{
			TreeNode securableObjectNode = null;
			int newNodeIndex = -1;

			if (parentNode == null)
				securableObjectNode = SecurableObjectsTreeView.Nodes.Add(securableObjectInfo.Description, securableObjectInfo.Description);
			else
			{
				if (sorted)
					newNodeIndex = GetNewNodeIndex(parentNode, securableObjectInfo.Description);
				if (newNodeIndex == -1)
					securableObjectNode = parentNode.Nodes.Add(parentNode.FullPath + '\\' + securableObjectInfo.Description, securableObjectInfo.Description);
				else
					securableObjectNode = parentNode.Nodes.Insert(newNodeIndex, parentNode.FullPath + '\\' + securableObjectInfo.Description, securableObjectInfo.Description);
			}

			securableObjectNode.Tag = securableObjectInfo;

			switch (securableObjectInfo.SecurableObjectType)
			{
				case SecurableObjectTypeEnum.sotMember:
					securableObjectNode.ImageKey = "member";
					securableObjectNode.SelectedImageKey = "member";
					break;
				case SecurableObjectTypeEnum.sotSection:
					if (string.IsNullOrEmpty(securableObjectInfo.SectionName))
					{
						securableObjectNode.ImageKey = "dataobject";
						securableObjectNode.SelectedImageKey = "dataobject";
					}
					else if (securableObjectInfo.IsDetail)
					{
						securableObjectNode.ImageKey = "detail";
						securableObjectNode.SelectedImageKey = "detail";
					}
					else
					{
						securableObjectNode.ImageKey = "header";
						securableObjectNode.SelectedImageKey = "header";
					}
					break;
				case SecurableObjectTypeEnum.sotSystem:
					securableObjectNode.ImageKey = "system";
					securableObjectNode.SelectedImageKey = "system";
					break;
				case SecurableObjectTypeEnum.sotDesignerObject:
					securableObjectNode.ImageKey = "form";
					securableObjectNode.SelectedImageKey = "form";
					break;
				default:
					securableObjectNode.ImageKey = "unassigned";
					securableObjectNode.SelectedImageKey = "unassigned";
					break;
			}
			AddNewInterConnection(securableObjectInfo.Key, securableObjectNode);
			return securableObjectNode;
		}

		/// <summary>
		/// Returns the index of the first child whose text sorts at or after the description, or -1
		/// to append. Example: children Alpha and Delta give 1 for Beta and -1 for Zulu.
		/// </summary>
		private int GetNewNodeIndex(TreeNode parentNode, string description)
		{
			foreach (TreeNode node in parentNode.Nodes)
			{
				if (string.Compare(description, node.Text) <= 0)
					return node.Index;
			}
			return -1;
		}

		/// <summary>
		/// Description:    This is the method that recursively changes the checked state of the whole securable objects tree.
		///
		/// Requirements:   None
		/// </summary>
		private void LoadSecurableObjectsTreeViewCheckedStates(TreeNodeCollection nodes, ref Entity entity)
		{
			foreach (TreeNode node in nodes)
			{
				if (node.Tag != null)
				{
					bool inheritedValue;
					string inheritedToolTip;
					var securableObject = (SecurableObject)node.Tag;
					var value = GetSecurableObjectPermissionValue(securableObject, entity, GetSecurableObjectPrimaryPermissionGUID(securableObject), out inheritedValue, false, out inheritedToolTip);
					SecurableObjectsTreeView.SetNodeCheckedState(node, (value == PermissionSelection.Inherited ? inheritedValue : value == PermissionSelection.Allow) ? CheckBoxState.CheckedNormal : CheckBoxState.UncheckedNormal, false, false);
					SecurableObjectsTreeView.UpdateParentNodesState(node);
				}
				if (node.Nodes.Count > 0)
					LoadSecurableObjectsTreeViewCheckedStates(node.Nodes, ref entity);
			}
		}

		/// <summary>
		/// Resolves one permission for an entity. For a user, an explicit row gives Allow when
		/// PermissionValue is 1 and Deny otherwise, and no row gives Inherited; inheritedValue
		/// becomes true when any of the user's roles lacks a deny row. Example: roles A (deny row)
		/// and B (no row) give true with tooltip B. A user with no roles inherits from the system
		/// default role. For a role, no deny row means Allow.
		/// </summary>
		private PermissionSelection GetSecurableObjectPermissionValue(SecurableObject securableObject, Entity entity, string permissionGUID, out bool inheritedValue, bool generateToolTip, out string inheritedToolTip)
		{
			var value = PermissionSelection.Deny;
			DataRow[] rows;
			string rowKey = string.Empty;
			inheritedValue = false;
			inheritedToolTip = string.Empty;

			if (entity.Type == EntityType.User)
			{
				rowKey = GetPermissionRowKey(entity.Type, securableObject, entity.Guid, permissionGUID);
				var userPermissionsRows = _usersPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
				if (userPermissionsRows.Length >= 1)
					value = Convert.ToInt32(userPermissionsRows[0]["PermissionValue"]) == 1 ? PermissionSelection.Allow : PermissionSelection.Deny;
				else
					value = PermissionSelection.Inherited;

				if (_usersRolesTable.Rows.Count > 0)
				{
					string roleGuid;
					Entity innerEntity;
					for (var index = 0; index < _usersRolesTable.Rows.Count; index++)
					{
						roleGuid = Convert.ToString(_usersRolesTable.Rows[index]["RoleGUID"]);
						rowKey = GetPermissionRowKey(EntityType.Role, securableObject, roleGuid, permissionGUID);
						rows = _rolesPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
						if (rows.Length == 0)
						{
							inheritedValue = true;
							// Without a tooltip one granting role is enough, so the loop stops at
							// the first one; with a tooltip it collects every granting role's
							// name, one per line.
							if (!generateToolTip)
								break;
							innerEntity = _roles.FindRole(roleGuid);
							if (innerEntity != null)
								inheritedToolTip += inheritedToolTip.Length > 0 ? "\n" + innerEntity.FullName : innerEntity.FullName;
						}
					}
				}
				else
				{
					rowKey = GetPermissionRowKey(EntityType.Role, securableObject, SystemDefaultRoleGUID, permissionGUID);
					rows = _rolesPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
					inheritedValue = rows.Length == 0;
					inheritedToolTip = _systemDefaultRoleName;
				}
			}
			else
			{
				rowKey = GetPermissionRowKey(entity.Type, securableObject, entity.Guid, permissionGUID);
				rows = _rolesPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
				value = rows.Length == 0 ? PermissionSelection.Allow : PermissionSelection.Deny;
			}
			return value;
		}

		/// <summary>
		/// Records a change in the cached tables. For a user, existing rows are deleted for
		/// Inherited (decrementing the override count) or rewritten with 1 or 0; a new row is added
		/// only for Allow or Deny, incrementing the count. For a role, Allow deletes the deny rows
		/// and any other choice adds a deny row. The save timer is restarted and the count is
		/// copied to every node showing the same object.
		/// </summary>
		private bool SetSecurableObjectPermissionValue(SecurableObject securableObject, Entity entity, string permissionGUID, PermissionSelection selection)
		{
			DataRow newRow = null;
			DataRow[] rows = null;
			string rowKey = string.Empty;
			if (entity.Type == EntityType.User)
			{
				//Edit any existing record
				rowKey = GetPermissionRowKey(entity.Type, securableObject, entity.Guid, permissionGUID);
				rows = _usersPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
				if (rows.Length >= 1)
				{
					for (int i = 0; i < rows.Length; i++)
					{
						if (selection == PermissionSelection.Inherited)
						{
							rows[i].Delete();
							securableObject.OverridesCount -= 1;
						}
						else
						{
							rows[i].BeginEdit();
							rows[i]["PermissionValue"] = selection == PermissionSelection.Allow ? 1 : 0;
							rows[i].EndEdit();
						}
					}
					_saveNeeded = true;
				}
				//Add any new record
				else if (selection != PermissionSelection.Inherited)
				{
					newRow = _usersPermissionsTable.NewRow();
					newRow.BeginEdit();
					SetDataViewValuesFromSecurableObject(newRow, securableObject, entity, permissionGUID, selection == PermissionSelection.Allow ? 1 : 0);
					_usersPermissionsTable.Rows.Add(newRow);
					newRow.EndEdit();
					securableObject.OverridesCount += 1;
					_saveNeeded = true;
				}
			}
			else
			{
				if (selection == PermissionSelection.Allow)
				{
					rowKey = GetPermissionRowKey(entity.Type, securableObject, entity.Guid, permissionGUID);
					rows = _rolesPermissionsTable.Select("RowKey='" + EscapeSqlValue(rowKey) + "'");
					foreach (DataRow row in rows)
						row.Delete();
				}
				else
				{
					newRow = _rolesPermissionsTable.NewRow();
					newRow.BeginEdit();
					SetDataViewValuesFromSecurableObject(newRow, securableObject, entity, permissionGUID, 0);
					_rolesPermissionsTable.Rows.Add(newRow);
					newRow.EndEdit();
				}
				_saveNeeded = true;
			}

			// Restarting rather than only starting pushes the save back: edits at 0 s and 10 s
			// lead to one save at about 25 s.
			if (_saveNeeded)
			{
				if (_saveTimer.Enabled)
					_saveTimer.Stop();
				_saveTimer.Start();
			}

			// Every node for this key holds its own SecurableObject, so the new count is copied to
			// each one to keep their highlights in agreement.
			if (_interConnectionsIndex.ContainsKey(securableObject.Key))
			{
				var interConnectedNodes = _interConnectionsIndex[securableObject.Key];
				foreach (TreeNode node in interConnectedNodes)
				{
					((SecurableObject)node.Tag).OverridesCount = securableObject.OverridesCount;
					((SecurableObject)node.Tag).OverridesCountInitialized = securableObject.OverridesCountInitialized;
				}
			}
			return true;
		}

		/// <summary>
		/// The system-level object is governed by the login permission; every other object uses the
		/// view permission. Checkboxes and node edits act on this permission only.
		/// </summary>
		private string GetSecurableObjectPrimaryPermissionGUID(SecurableObject securableObject)
		{
			if (securableObject.SecurableObjectType == SecurableObjectTypeEnum.sotSystem)
				return Instances.Application.Security.PERMISSION_LOGIN_GUID;
			return _ilibGlobal.PERMISSION_VIEW;
		}

		/// <summary>
		/// Description:    This is the master method to fill in all permissions for a selected object, available with the current user's privileges.
		///
		/// Requirements:   None
		/// </summary>
		private bool LoadPermissionsListView()
		{
			bool inheritedValue = false;
			string inheritedToolTip = string.Empty;
			bool createGroups = !PermissionsListView.ShowGroups;

			PermissionsListView.Items.Clear();

			if (SecurableObjectsTreeView.SelectedNode == null || SecurableObjectsTreeView.SelectedNode.Tag == null || UsersAndRolesTreeView.SelectedNode == null || UsersAndRolesTreeView.SelectedNode.Tag == null)
				return true;

			if (createGroups)
			{
				PermissionsListView.SuspendLayout();
				PermissionsListView.ShowGroups = true;
			}
	
			var securableObject = (SecurableObject)SecurableObjectsTreeView.SelectedNode.Tag;
			var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
		
			var permissionList = GetPermissionsList(securableObject);
			PermissionSelection value;
			foreach (var permissionEntry in permissionList)
			{
				value = GetSecurableObjectPermissionValue(securableObject, entity, permissionEntry.GUID, out inheritedValue, true, out inheritedToolTip);
				AddPermission(securableObject, entity, permissionEntry, value, inheritedValue, inheritedToolTip);
			}
			if (createGroups)
			{
				PermissionsListView.ResumeLayout(true);
				PermissionsListView.ShowGroups = false;
			}
			return true;
		}

		/// <summary>
		/// Returns the node whose key equals the location with '&amp;' shortcut markers removed. If
		/// none exists and create is true, each backslash-separated level is created as a closed
		/// folder keyed by its cumulative path. Example: "Sales\Orders" creates key "Sales", then
		/// "Sales\Orders" under it, in sorted order. Without create a missing location gives null.
		/// </summary>
		private TreeNode GetLocationNode(string location, bool create)
		{
			var nodeKey = location.Replace("&", String.Empty);	//Remove the shortcut key indicator
			if (SecurableObjectsTreeView.Nodes.Find(nodeKey, true).Length > 0)
				return SecurableObjectsTreeView.Nodes.Find(nodeKey, true)[0];

			if (create)	//Recursively create all required nodes
			{
				var parts = nodeKey.Split('\\');
				var rootNode = string.Empty;
				TreeNode parentNode = null;
				int newNodeIndex;
				foreach (var part in parts)
				{
					if (string.IsNullOrEmpty(rootNode))
						rootNode = part;
					else
						rootNode += '\\' + part;

					// Nodes.Find with searchAllChildren matches keys anywhere in the tree, so an
					// existing folder at any level is reused.
					if (SecurableObjectsTreeView.Nodes.Find(rootNode, true).Length > 0)
						parentNode = SecurableObjectsTreeView.Nodes.Find(rootNode, true)[0];
					else
					{
						if (parentNode == null)
							parentNode = SecurableObjectsTreeView.Nodes.Add(rootNode, part);
						else
						{
							newNodeIndex = GetNewNodeIndex(parentNode, part);
							if (newNodeIndex == -1)
								parentNode = parentNode.Nodes.Add(rootNode, part);
							else
								parentNode = parentNode.Nodes.Insert(newNodeIndex, rootNode, part);
						}
						parentNode.ImageKey = "folder_closed";
						parentNode.SelectedImageKey = "folder_closed";
					}
				}
				return parentNode;
			}
			return null;
		}
		#endregion

		#region Aux Methods
		/// <summary>
		/// Doubles single quotes for use inside quoted SQL literals and DataTable.Select filters,
		/// which escape the same way; for example O'Brien becomes O''Brien, and null becomes an
		/// empty string.
		/// </summary>
		private static string EscapeSqlValue(string value)
		{
			return value == null ? string.Empty : value.Replace("'", "''");
		}

		/// <summary>
		/// Order matters for users only as much as each call clears its own cache first; all three
		/// must run before the panes are refreshed.
		/// </summary>
		private void InitializePermissionsData(Entity entity)
		{
			InitializeUserPermissions(entity);
			InitializeOverrides(entity);
			InitializeRolesPermissions(entity);
		}

		/// <summary>
		/// Builds a RowKey column in SQL with the same layout as GetPermissionRowKey, using IIF,
		/// IsNull and CStr for Access and CAST with ISNULL for other engines. For a user it reads
		/// all roles the user belongs to plus the system default role; for a role, that role plus
		/// the default.
		/// </summary>
		private void InitializeRolesPermissions(Entity entity)
		{
			string strSQL = string.Empty;
			var keyColumnsSql = string.Empty;
			CleanupRolesPermissionsCaches();
			if (Instances.Application.Database.DBMS == DBMSEnum.deAccess)
				keyColumnsSql = "SELECT (IIF(IsNull(RoleGUID), '', RoleGUID) + '|' + " +
								"IIF(IsNull(SecurableObjectType), '', CStr(SecurableObjectType)) + '|' + " +
								"IIF(IsNull(SecurableObjectGUID), '', SecurableObjectGUID) + '|' + " +
								"IIF(IsNull(DataObjectID), '', DataObjectID) + '|' + " +
								"IIF(IsNull(SectionName), '', SectionName) + '|' + " +
								"IIF(IsNull(MemberName), '', MemberName) + '|' + " +
								"IIF(IsNull(PermissionGUID), '', PermissionGUID)) As RowKey, * ";
			else
				keyColumnsSql = "SELECT (CAST(ISNULL(RoleGUID, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(SecurableObjectType, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(SecurableObjectGUID, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(DataObjectID, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(SectionName, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(MemberName, '') as varchar(100)) + '|' + " +
								"CAST(ISNULL(PermissionGUID, '') as varchar(100))) As RowKey, * ";

			if (entity.Type == EntityType.User)
				strSQL = keyColumnsSql + "FROM DynaRolesPermissions " +
						 "WHERE RoleGUID IN (SELECT RoleGUID FROM DynaUsersRoles WHERE UserGUID = '" + EscapeSqlValue(entity.Guid) + "') " +
						 "OR (RoleGUID = '" + EscapeSqlValue(SystemDefaultRoleGUID) + "')";
			else
				strSQL = keyColumnsSql + "FROM DynaRolesPermissions " +
						 "WHERE RoleGUID IN ('" + EscapeSqlValue(entity.Guid) + "', '" + EscapeSqlValue(SystemDefaultRoleGUID) + "')";
			_rolesPermissionsTable = Instances.Application.Database.GetDataTable(strSQL, ref _rolesPermissionsDataAdapter, null);
		}

		/// <summary>
		/// For users only, resets the lazy count flags and groups the user's permission rows per
		/// object, without the permission GUID, so RecordCount gives one count per object under a
		/// key matching GetOverrideRowKey.
		/// </summary>
		private void InitializeOverrides(Entity entity)
		{
			CleanupOverridesCountCache();
			if (entity.Type == EntityType.User)
			{
				CleanupOverridesInitialization(SecurableObjectsTreeView.Nodes);
				string strSQL = string.Empty;
				var keyColumnsSql = string.Empty;
				if (Instances.Application.Database.DBMS == DBMSEnum.deAccess)
					keyColumnsSql = "SELECT COUNT(ID) As RecordCount, (IIF(IsNull(UserGUID), '', UserGUID) + '|' + " +
									"IIF(IsNull(SecurableObjectType), '', CStr(SecurableObjectType)) + '|' + " +
									"IIF(IsNull(SecurableObjectGUID), '', SecurableObjectGUID) + '|' + " +
									"IIF(IsNull(DataObjectID), '', DataObjectID) + '|' + " +
									"IIF(IsNull(SectionName), '', SectionName) + '|' + " +
									"IIF(IsNull(MemberName), '', MemberName)) As RowKey, " +
									"UserGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName ";
				else
					keyColumnsSql = "SELECT COUNT(ID) As RecordCount, (CAST(ISNULL(UserGUID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SecurableObjectType, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SecurableObjectGUID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(DataObjectID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SectionName, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(MemberName, '') as varchar(100))) As RowKey, " +
									"UserGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName ";

				strSQL = keyColumnsSql + "FROM DynaUsersPermissions WHERE UserGUID='" + EscapeSqlValue(entity.Guid) + "' " +
						 "GROUP BY UserGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName";
				_overridesTable = Instances.Application.Database.GetDataTable(strSQL + "", ref _overridesDataAdapter, null);

			}
		}

		/// <summary>
		/// Loads the selected user's explicit permission rows with a RowKey matching
		/// GetPermissionRowKey; for a role the cache is only cleared.
		/// </summary>
		private void InitializeUserPermissions(Entity entity)
		{
			CleanupUsersPermissionsCache();
			if (entity.Type == EntityType.User)
			{
				string strSQL = string.Empty;
				var keyColumnsSql = string.Empty;
				if (Instances.Application.Database.DBMS == DBMSEnum.deAccess)
					keyColumnsSql = "SELECT (IIF(IsNull(UserGUID), '', UserGUID) + '|' + " +
									"IIF(IsNull(SecurableObjectType), '', CStr(SecurableObjectType)) + '|' + " +
									"IIF(IsNull(SecurableObjectGUID), '', SecurableObjectGUID) + '|' + " +
									"IIF(IsNull(DataObjectID), '', DataObjectID) + '|' + " +
									"IIF(IsNull(SectionName), '', SectionName) + '|' + " +
									"IIF(IsNull(MemberName), '', MemberName) + '|' + " +
									"IIF(IsNull(PermissionGUID), '', PermissionGUID)) As RowKey, * ";
				else
					keyColumnsSql = "SELECT (CAST(ISNULL(UserGUID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SecurableObjectType, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SecurableObjectGUID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(DataObjectID, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(SectionName, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(MemberName, '') as varchar(100)) + '|' + " +
									"CAST(ISNULL(PermissionGUID, '') as varchar(100))) As RowKey, * ";

				strSQL = keyColumnsSql + "FROM DynaUsersPermissions " +
						 "WHERE UserGUID = '" + EscapeSqlValue(entity.Guid) + "'";
				_usersPermissionsTable = Instances.Application.Database.GetDataTable(strSQL, ref _usersPermissionsDataAdapter, null);
			}
		}

		/// <summary>
		/// Joins entity GUID, the object type's integer value, object GUID, data object ID,
		/// section, member and permission GUID with pipes, writing nothing for an empty part just
		/// as the SQL's ISNULL writes ''. Example: user U1, a member Total of section Header of
		/// data object Orders and permission P give U1|t||Orders|Header|Total|P, where t is the
		/// type's integer value.
		/// </summary>
		private string GetPermissionRowKey(EntityType entityType, SecurableObject securableObject, string entityGUID, string permissionGUID)
		{
			var rowKey = new StringBuilder(entityGUID + '|' + Convert.ToString((int)securableObject.SecurableObjectType) + '|');
			if (!string.IsNullOrEmpty(securableObject.SecurableObjectGUID))
				rowKey.Append(securableObject.SecurableObjectGUID);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.DataObjectID))
				rowKey.Append(securableObject.DataObjectID);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.SectionName))
				rowKey.Append(securableObject.SectionName);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.MemberName))
				rowKey.Append(securableObject.MemberName);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(permissionGUID))
				rowKey.Append(permissionGUID);
			return rowKey.ToString();
		}

		/// <summary>
		/// Same layout as the permission key minus the last pipe and the permission GUID, matching
		/// the grouped overrides query.
		/// </summary>
		private string GetOverrideRowKey(EntityType entityType, SecurableObject securableObject, string entityGUID)
		{
			var rowKey = new StringBuilder(entityGUID + '|' + Convert.ToString((int)securableObject.SecurableObjectType) + '|');
			if (!string.IsNullOrEmpty(securableObject.SecurableObjectGUID))
				rowKey.Append(securableObject.SecurableObjectGUID);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.DataObjectID))
				rowKey.Append(securableObject.DataObjectID);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.SectionName))
				rowKey.Append(securableObject.SectionName);
			rowKey.Append('|');
			if (!string.IsNullOrEmpty(securableObject.MemberName))
				rowKey.Append(securableObject.MemberName);
			return rowKey.ToString();
		}

		/// <summary>
		/// Picks the permission list source by object type; a section node with no section name
		/// uses the header section. Types not handled in the switch give an empty list. Each item
		/// is paired with its category for grouping.
		/// </summary>
		private List<PermissionEntry> GetPermissionsList(SecurableObject securableObject)
		{
			var list = new List<PermissionEntry>();
			VBA.Collection collection = null;

			switch (securableObject.SecurableObjectType)
			{
				case SecurableObjectTypeEnum.sotDesignerObject:
					collection = Instances.Application.Security.GetDesignerObjectPermissionGuidListByString(_designerObjects[securableObject.SecurableObjectGUID].ID);
					break;
				case SecurableObjectTypeEnum.sotMember:
					collection = Instances.Application.Security.GetMemberPermissionGuidList(((CDataObject)_dataObjects[securableObject.DataObjectID]).Sections[securableObject.SectionName].Members[securableObject.MemberName]);
					break;
				case SecurableObjectTypeEnum.sotSection:
					if (string.IsNullOrEmpty(securableObject.SectionName))
						collection = Instances.Application.Security.GetSectionPermissionGuidList(((CDataObject)_dataObjects[securableObject.DataObjectID]).Sections.Header);
					else
						collection = Instances.Application.Security.GetSectionPermissionGuidList(((CDataObject)_dataObjects[securableObject.DataObjectID]).Sections[securableObject.SectionName]);
					break;
				case SecurableObjectTypeEnum.sotSystem:
					collection = Instances.Application.Security.GetSystemLevelPermissionsList(false); // we want to get them all
					break;
			}

			if (collection != null)
			{
				foreach (CPermissionItem item in collection)
				{
					list.Add(new PermissionEntry(item.GUID, item.Description, Instances.Application.Security.GetPermissionCategory(item.GUID)));
				}
			}

			return list;
		}

		/// <summary>
		/// Adds one row keyed by permission GUID, creating the category group on first use. A
		/// PermissionSelector is embedded in column 1, with an inherited choice and tooltip only
		/// for users. Its ValueChanged event drives later edits.
		/// </summary>
		private bool AddPermission(SecurableObject securableObject, Entity entity, PermissionEntry permissionEntry, PermissionSelection selection, bool inheritedValue, string toolTip)
		{
			if (PermissionsListView.Groups[permissionEntry.Category] == null)
				PermissionsListView.Groups.Add(permissionEntry.Category, permissionEntry.Category);

			var item = PermissionsListView.Items.Add(permissionEntry.GUID, permissionEntry.Description, "key");
			item.Group = PermissionsListView.Groups[permissionEntry.Category];
			item.Tag = permissionEntry.GUID;

			var selector = new PermissionSelector(permissionEntry.GUID, entity.Type == EntityType.User);
			selector.Selection = selection;
			selector.InheritedValue = inheritedValue;
			selector.InheritedTooltip = toolTip;
			selector.DisplayInherited = entity.Type == EntityType.User;
			selector.ValueChanged += permissionSelector_ValueChanged;
			PermissionsListView.AddEmbeddedControl(selector, 1, item.Index, DockStyle.Fill);
			SetPermissionIcon(item, selection, selector);
			return true;
		}

		/// <summary>
		/// Key icon means allowed and lock means denied; for Inherited the icon follows the
		/// resolved inherited value and the tooltip lists the granting roles, while explicit values
		/// clear the tooltip.
		/// </summary>
		private void SetPermissionIcon(ListViewItem item, PermissionSelection selection, PermissionSelector permissionSelector)
		{
			switch (selection)
			{
				case PermissionSelection.Inherited:
					if (permissionSelector.InheritedValue)
						item.ImageKey = "key";
					else
						item.ImageKey = "lock";
					item.ToolTipText = permissionSelector.InheritedTooltip;
					break;
				case PermissionSelection.Allow:
					item.ImageKey = "key";
					item.ToolTipText = string.Empty;
					break;
				case PermissionSelection.Deny:
					item.ImageKey = "lock";
					item.ToolTipText = string.Empty;
					break;
			}
		}

		/// <summary>
		/// Builds entity actions for either the Actions drop-down, inserting from index 1 just
		/// after the static New item, or the context menu, appending. Edit and Delete are left out
		/// for the system default role; Clone is always offered. Reset overrides appears for
		/// non-power users, and add or remove submenus for non-power users and non-default roles.
		/// </summary>
		private void BuildContextMenu(object sender, Entity entity)
		{
			ToolStripMenuItem menuItem = new ToolStripMenuItem();
			var grant = new ToolStripMenuItem();
			var revoke = new ToolStripMenuItem();
			var currentNode = UsersAndRolesTreeView.SelectedNode;
			int index = 1;

			if (currentNode != null)
			{
				if (entity.Type == EntityType.User || (entity.Type == EntityType.Role && entity.RoleType != RoleType.SystemDefault))
				{
					menuItem = new ToolStripMenuItem();
					menuItem.Text = Lang.GetText(Lang.Edit);
					menuItem.Click += EditToolStripMenuItem_Click;
					if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
						((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, menuItem);
					else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
						((ContextMenuStrip)sender).Items.Add(menuItem);

					menuItem = new ToolStripMenuItem();
					menuItem.Text = Lang.GetText(Lang.Delete);
					menuItem.Click += DeleteToolStripMenuItem_Click;
					if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
						((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, menuItem);
					else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
						((ContextMenuStrip)sender).Items.Add(menuItem);
				}
				menuItem = new ToolStripMenuItem();
				menuItem.Text = Lang.GetText(Lang.Clone, "Foundation");
				menuItem.Click += CloneToolStripMenuItem_Click;
				if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
					((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, menuItem);
				else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
					((ContextMenuStrip)sender).Items.Add(menuItem);

				if (entity.Type == EntityType.User && !entity.IsPowerUser)
				{
					menuItem = new ToolStripMenuItem();
					menuItem.Text = Lang.GetText(Lang.ResetOverridePermissions);
					menuItem.Click += ResetUserOverridePermissions;
					if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
					{
						((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, new ToolStripSeparator());
						((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, menuItem);
					}
					else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
					{
						((ContextMenuStrip)sender).Items.Add(new ToolStripSeparator());
						((ContextMenuStrip)sender).Items.Add(menuItem);
					}
				}
				if ((entity.Type == EntityType.User && !entity.IsPowerUser) || (entity.Type == EntityType.Role && entity.RoleType != RoleType.SystemDefault))
				{
					if (entity.Type == EntityType.Role)
					{
						grant.Text = Lang.GetText(Lang.AddToUser);
						revoke.Text = Lang.GetText(Lang.RemoveFromUser);
					}
					else
					{
						grant.Text = Lang.GetText(Lang.AddToRole);
						revoke.Text = Lang.GetText(Lang.RemoveFromRole);
					}

					// FillEntitiesToAdd excludes entries already in _entitiesToRemove, so removal
					// has to be filled first.
					FillEntitiesToRemove(currentNode);
					FillEntitiesToAdd(currentNode);

					if (_entitiesToRemove.Count > 0 || _entitiesToAdd.Count > 0)
					{
						if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
							((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, new ToolStripSeparator());
						else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
							((ContextMenuStrip)sender).Items.Add(new ToolStripSeparator());
					}

					if (_entitiesToRemove.Count > 0)
					{
						foreach (var item in _entitiesToRemove)
						{
							menuItem = new ToolStripMenuItem();
							menuItem.Text = item.FullName;
							menuItem.Name = item.Guid;
							menuItem.Click += RemoveFromSelectedEntity;
							revoke.DropDownItems.Add(menuItem);
						}
						if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
							((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, revoke);
						else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
							((ContextMenuStrip)sender).Items.Add(revoke);
					}

					if (_entitiesToAdd.Count > 0)
					{
						foreach (var item in _entitiesToAdd)
						{
							menuItem = new ToolStripMenuItem();
							menuItem.Text = item.FullName;
							menuItem.Name = item.Guid;
							menuItem.Click += AddToSelectedEntity;
							grant.DropDownItems.Add(menuItem);
						}
						if (sender.GetType().Name.CompareTo("ToolStripDropDownButton") == 0)
							((ToolStripDropDownButton)sender).DropDownItems.Insert(index++, grant);
						else if (sender.GetType().Name.CompareTo("ContextMenuStrip") == 0)
							((ContextMenuStrip)sender).Items.Add(grant);
					}
				}
			}
		}

		private void BuildSecurableObjectsContextMenu(object sender, Entity entity)
		{
			var menuItem = new ToolStripMenuItem();
			menuItem.Text = Lang.GetText(Lang.ResetOverridePermissions);
			menuItem.Click += ResetSecurableObjectOverridePermissions;
			((ContextMenuStrip)sender).Items.Add(menuItem);
		}

		/// <summary>
		/// Reads the entities currently linked to the node (a user's roles or a role's users)
		/// through DynaUsersRoles and sorts them by name; each entry keeps the node's entity type.
		/// </summary>
		private void FillEntitiesToRemove(TreeNode node)
		{
			string query;
			var entity = (Entity)node.Tag;
			_entitiesToRemove.Clear();
			if (entity.Type == EntityType.User)
				query = "SELECT DynaRoles.RoleGUID AS CurrentGUID, DynaRoles.RoleName AS Name FROM DynaRoles INNER JOIN DynaUsersRoles ON DynaUsersRoles.RoleGUID = DynaRoles.RoleGUID WHERE DynaUsersRoles.UserGUID = '" + EscapeSqlValue(node.Name) + "' ORDER BY DynaRoles.RoleName ASC ";
			else
				query = "SELECT DynaUsers.UserGUID AS CurrentGUID, DynaUsers.UserName AS Name FROM DynaUsers INNER JOIN DynaUsersRoles ON DynaUsersRoles.UserGUID = DynaUsers.UserGUID WHERE DynaUsersRoles.RoleGUID = '" + EscapeSqlValue(node.Name) + "' ORDER BY DynaUsers.UserName ASC ";
			var command = Connection.CreateCommand();
			command.CommandText = query;
			command.CommandType = CommandType.Text;
			using (var reader = command.ExecuteReader())
				while (reader.Read())
				{
					entity = new Entity(reader["CurrentGUID"].ToString(), reader["Name"].ToString(), entity.Type);
					_entitiesToRemove.Add(entity);
				}

			_entitiesToRemove.Sort(CompareEntitiesName);
		}

		/// <summary>
		/// Offers every role or user not already linked; users are never offered the system default
		/// role, which applies without an explicit link.
		/// </summary>
		private void FillEntitiesToAdd(TreeNode node)
		{
			var entity = (Entity)node.Tag;
			_entitiesToAdd.Clear();
			if (entity.Type == EntityType.User)
			{
				foreach (var role in _roles.RolesList)
				{
					if (!EntityExists(_entitiesToRemove, role.Guid) && role.RoleType != RoleType.SystemDefault)
					{
						entity = new Entity(role.Guid, role.FullName, EntityType.User);
						_entitiesToAdd.Add(entity);
					}
				}
			}
			else
			{
				foreach (var user in _users.UsersList)
				{
					if (!EntityExists(_entitiesToRemove, user.Guid))
					{
						entity = new Entity(user.Guid, user.FullName, EntityType.Role);
						_entitiesToAdd.Add(entity);
					}
				}
			}
			_entitiesToAdd.Sort(CompareEntitiesName);
		}

		/// <summary>
		/// Orders null entries first, then by full name with String.Compare, for use by List.Sort.
		/// </summary>
		private int CompareEntitiesName(Entity entity1, Entity entity2)
		{
			if (entity1 == null)
			{
				if (entity2 == null)
					return 0;
				return -1;
			}
			if (entity2 == null)
				return 1;
			return String.Compare(entity1.FullName, entity2.FullName);
		}

		private bool EntityExists(List<Entity> entities, string guid)
		{
			foreach (var entity in entities)
				if (entity.Guid == guid)
					return true;
			return false;
		}

		/// <summary>
		/// Writes only when something is pending. Each cached table with changes is pushed through
		/// its adapter and then accepted, so the same rows are not sent twice. Finally a fresh
		/// brace-wrapped upper-case GUID is stored as the PermissionsVersion parameter.
		/// </summary>
		private void SaveChanges()
		{
			if (_saveNeeded)
			{
				_saveNeeded = false;
				if (_saveTimer.Enabled)
					_saveTimer.Stop();
				if (_usersRolesTable != null && _usersRolesTable.GetChanges() != null)
				{
					Instances.Application.Database.UpdateDataTable(_usersRolesTable, _usersRolesDataAdapter, true, true, true);
					_usersRolesTable.AcceptChanges();
				}
				if (_usersPermissionsTable != null && _usersPermissionsTable.GetChanges() != null)
				{
					Instances.Application.Database.UpdateDataTable(_usersPermissionsTable, _usersPermissionsDataAdapter, true, true, true);
					_usersPermissionsTable.AcceptChanges();
				}
				if (_rolesPermissionsTable != null && _rolesPermissionsTable.GetChanges() != null)
				{
					Instances.Application.Database.UpdateDataTable(_rolesPermissionsTable, _rolesPermissionsDataAdapter, true, true, true);
					_rolesPermissionsTable.AcceptChanges();
				}
				Instances.Application.Database.SetParam("PermissionsVersion", Guid.NewGuid().ToString("b").ToUpper());
			}
		}

		/// <summary>
		/// Fills a new permission row from the object and entity, leaving empty parts as DBNull,
		/// and sets RowKey so later Select calls find the row before it is saved. PermissionValue
		/// is written only for users, since role rows are deny entries.
		/// </summary>
		private void SetDataViewValuesFromSecurableObject(DataRow dataRow, SecurableObject securableObject, Entity entity, string permissionGUID, int permissionValue)
		{
			dataRow["SecurableObjectType"] = (int)securableObject.SecurableObjectType;
			dataRow["PermissionGUID"] = permissionGUID;
			if (entity.Type == EntityType.User)
				dataRow["PermissionValue"] = permissionValue;
			if (!string.IsNullOrEmpty(securableObject.SecurableObjectGUID))
				dataRow["SecurableObjectGUID"] = securableObject.SecurableObjectGUID;
			if (!string.IsNullOrEmpty(entity.Guid))
				dataRow[entity.Type == EntityType.User ? "UserGUID" : "RoleGUID"] = entity.Guid;
			if (!string.IsNullOrEmpty(securableObject.DataObjectID))
				dataRow["DataObjectID"] = securableObject.DataObjectID;
			if (!string.IsNullOrEmpty(securableObject.SectionName))
				dataRow["SectionName"] = securableObject.SectionName;
			if (!string.IsNullOrEmpty(securableObject.MemberName))
				dataRow["MemberName"] = securableObject.MemberName;
			dataRow["RowKey"] = GetPermissionRowKey(entity.Type, securableObject, entity.Guid, permissionGUID);
		}

		/// <summary>
		/// Frees the adapter and the table for the users-roles cache when one was loaded; the four
		/// cleanup methods follow the same pattern.
		/// </summary>
		private void CleanupUsersRolesCache()
		{
			if (_usersRolesTable != null)
			{
				Instances.Application.Database.DisposeDataAdapter(_usersRolesDataAdapter);
				_usersRolesTable.Dispose();
			}
		}

		private void CleanupUsersPermissionsCache()
		{
			if (_usersPermissionsTable != null)
			{
				Instances.Application.Database.DisposeDataAdapter(_usersPermissionsDataAdapter);
				_usersPermissionsTable.Dispose();
			}
		}

		private void CleanupRolesPermissionsCaches()
		{
			if (_rolesPermissionsTable != null)
			{
				Instances.Application.Database.DisposeDataAdapter(_rolesPermissionsDataAdapter);
				_rolesPermissionsTable.Dispose();
			}
		}

		private void CleanupOverridesCountCache()
		{
			if (_overridesTable != null)
			{
				Instances.Application.Database.DisposeDataAdapter(_overridesDataAdapter);
				_overridesTable.Dispose();
			}
		}

		/// <summary>
		/// Inserts the link between the selected entity and the clicked menu entry, whose Name
		/// holds the other GUID. When a row is written, pending edits are saved, data is reloaded,
		/// and the children are refreshed if the selected node matches the mode; otherwise the tree
		/// is rebuilt.
		/// </summary>
		private void AddToSelectedEntity(object sender, EventArgs e)
		{
			string query;
			var currentNode = UsersAndRolesTreeView.SelectedNode;
			var entity = (Entity)currentNode.Tag;
			var menuItem = (ToolStripMenuItem)sender;
			if (entity.Type == EntityType.Role)
				query = "INSERT INTO DynaUsersRoles (UserGUID,RoleGUID) VALUES ('" + EscapeSqlValue(menuItem.Name) + "','" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "')";
			else
				query = "INSERT INTO DynaUsersRoles (UserGUID,RoleGUID) VALUES ('" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "','" + EscapeSqlValue(menuItem.Name) + "')";
			var command = Connection.CreateCommand();
			command.CommandText = query;
			command.CommandType = CommandType.Text;
			if (command.ExecuteNonQuery() > 0)
			{
				SaveChanges();
				InitializeUsersAndRolesData(entity);
				if (UsersRadioButton.Checked && entity.Type == EntityType.User || RolesRadioButton.Checked && entity.Type == EntityType.Role)
					RefreshSubNodes(currentNode);
				else
					RebuildEntitiesTree(string.Empty);
				LoadPermissionsListView();
			}
		}

		/// <summary>
		/// Deletes the link between the selected entity and the clicked entry, then refreshes the
		/// same way as adding a link.
		/// </summary>
		private void RemoveFromSelectedEntity(object sender, EventArgs e)
		{
			string query;
			var currentNode = UsersAndRolesTreeView.SelectedNode;
			var entity = (Entity)currentNode.Tag;
			var menuItem = (ToolStripMenuItem)sender;
			if (entity.Type == EntityType.Role)
				query = "DELETE FROM DynaUsersRoles WHERE UserGUID = '" + EscapeSqlValue(menuItem.Name) + "' AND RoleGUID = '" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "'";
			else
				query = "DELETE FROM DynaUsersRoles WHERE UserGUID = '" + EscapeSqlValue(UsersAndRolesTreeView.SelectedNode.Name) + "' AND RoleGUID = '" + EscapeSqlValue(menuItem.Name) + "'";
			var command = Connection.CreateCommand();
			command.CommandText = query;
			command.CommandType = CommandType.Text;
			if (command.ExecuteNonQuery() > 0)
			{
				SaveChanges();
				InitializeUsersAndRolesData(entity);
				if (UsersRadioButton.Checked && entity.Type == EntityType.User || RolesRadioButton.Checked && entity.Type == EntityType.Role)
					RefreshSubNodes(currentNode);
				else
					RebuildEntitiesTree(string.Empty);
				LoadPermissionsListView();
			}
		}

		/// <summary>
		/// After confirmation, saves pending edits, deletes every override of the selected user
		/// with no object filter, then reloads the caches and repaints both panes.
		/// </summary>
		private void ResetUserOverridePermissions(object sender, EventArgs e)
		{
			var node = UsersAndRolesTreeView.SelectedNode;
			if (node != null && node.Tag != null)
			{
				if (Instances.Application.ShowMessage(Lang.GetText(Lang.QuestionResetAllPermissionsForUser).Replace("{User}", node.Text), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
				{
					SaveChanges();
					ResetOverridePermissions(((Entity)node.Tag).Guid, null);
					InitializePermissionsData((Entity)node.Tag);
					RefreshAllPermissionsPanes();
				}
			}
		}

		/// <summary>
		/// The prompt's placeholders are filled with the node key (its full path), a with-children
		/// phrase when the node has children, and the entity name; the reset then runs over the
		/// selected subtree.
		/// </summary>
		private void ResetSecurableObjectOverridePermissions(object sender, EventArgs e)
		{
			var entityNode = UsersAndRolesTreeView.SelectedNode;
			var securableObjectNode = SecurableObjectsTreeView.SelectedNode;
			if (entityNode != null && securableObjectNode != null)
			{
				var text = Lang.GetText(Lang.QuestionResetAllPermissionsForObject);
				text = text.Replace("{SelectedNode}", securableObjectNode.Name);
				text = text.Replace("{WithChildren}", securableObjectNode.Nodes.Count > 0 ? Lang.GetText(Lang.WithChildren) : String.Empty);
				text = text.Replace("{User}", entityNode.Text);
				if (Instances.Application.ShowMessage(text, Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
				{
					SaveChanges();
					ResetOverridePermissionsFromNode(securableObjectNode);
					InitializePermissionsData((Entity)entityNode.Tag);
					RefreshAllPermissionsPanes();
				}
			}
		}

		/// <summary>
		/// A folder recurses into its children; a tagged object node resets only that object and
		/// does not descend further.
		/// </summary>
		private void ResetOverridePermissionsFromNode(TreeNode nodeSecurableObject)
		{
			if (nodeSecurableObject.Tag == null)
			{
				foreach (TreeNode node in nodeSecurableObject.Nodes)
					ResetOverridePermissionsFromNode(node);
			}
			else
				ResetOverridePermissions(((Entity)UsersAndRolesTreeView.SelectedNode.Tag).Guid, (SecurableObject)nodeSecurableObject.Tag);
		}

		/// <summary>
		/// Deletes the user's permission rows except the power-user permission, narrowed by the
		/// criteria from Common.GetPermissionCriterias; when that string is empty no further filter
		/// is added.
		/// </summary>
		private void ResetOverridePermissions(string userGuid, SecurableObject securableObject)
		{
			string criterias = Common.GetPermissionCriterias(EntityType.User, securableObject, userGuid, true);
			string strSql = "DELETE FROM DynaUsersPermissions WHERE NOT PermissionGUID = '" + Instances.Application.Security.PERMISSION_POWER_USER + "' ";
			if (!string.IsNullOrEmpty(criterias))
				strSql += "AND " + criterias;
			var command = Connection.CreateCommand();
			command.CommandText = strSql;
			command.CommandType = CommandType.Text;
			command.ExecuteNonQuery();
		}

		/// <summary>
		/// Editing is off with no entity, off for power users and for any role whose type is not
		/// User, and on otherwise; item tooltips show only for users, whose rows can be inherited.
		/// </summary>
		private void SetControlsState(Entity entity)
		{
			bool controlsEnabled = false;
			if (entity == null)
			{
				controlsEnabled = false;
				PermissionsListView.ShowItemToolTips = false;
			}
			else
			{
				switch (entity.Type)
				{
					case EntityType.User:
						controlsEnabled = !entity.IsPowerUser;
						PermissionsListView.ShowItemToolTips = true;
						break;
					case EntityType.Role:
						controlsEnabled = entity.RoleType == RoleType.User;
						PermissionsListView.ShowItemToolTips = false;
						break;
				}
			}

			SecurableObjectsTreeView.ReadOnly = !controlsEnabled;
			PermissionsListView.Enabled = controlsEnabled;
		}

		/// <summary>
		/// Sets the loading flag so check states written here are not stored as edits. It then
		/// refreshes the checkboxes, reloads the list and either runs or clears highlights, which
		/// only make sense for users.
		/// </summary>
		private void RefreshAllPermissionsPanes()
		{
			if (UsersAndRolesTreeView.SelectedNode != null)
			{
				_loadingTreePermissions = true;
				Cursor.Current = Cursors.WaitCursor;
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				LoadSecurableObjectsTreeViewCheckedStates(SecurableObjectsTreeView.Nodes, ref entity);
				LoadPermissionsListView();
				if (entity.Type == EntityType.User)
					SecurableObjectsTreeView.RunHighlightsEval();
				else
					SecurableObjectsTreeView.ClearHighlights();
				Cursor.Current = Cursors.Default;
				_loadingTreePermissions = false;
			}
		}

		private void ShowHelp()
		{
			RalleRix.CUtils utils = new RalleRix.CUtilsClass();
			utils.ShowHelp(198);
		}
		#endregion

		/// <summary>
		/// Removes every drop-down item not tagged "Static", walking backwards so removals do not
		/// shift items not yet visited, then appends the actions for the selected entity.
		/// </summary>
		private void ActionsToolStripDropDownButton_DropDownOpening(object sender, EventArgs e)
		{
			for (int i = ActionsToolStripDropDownButton.DropDownItems.Count - 1; i >= 0; i--)
			{
				if (ActionsToolStripDropDownButton.DropDownItems[i].Tag == null || string.Compare(ActionsToolStripDropDownButton.DropDownItems[i].Tag.ToString(), "Static") != 0)
					ActionsToolStripDropDownButton.DropDownItems.RemoveAt(i);
			}
			if (UsersAndRolesTreeView.SelectedNode != null)
			{
				var entity = (Entity)UsersAndRolesTreeView.SelectedNode.Tag;
				if (entity != null)
					BuildContextMenu(sender, entity);
			}
		}

		private void OutterSplitContainer_SplitterMoved(object sender, SplitterEventArgs e)
		{
			UpdateHeadersPosition();
		}

		private void InnerSplitContainer_SplitterMoved(object sender, SplitterEventArgs e)
		{
			UpdateHeadersPosition();
		}

		/// <summary>
		/// Lines the pane headers up with the splitter panels: the second header starts past the
		/// outer splitter and the third past both splitters, each 2 pixels to the left; the form is
		/// repainted to move the header rules.
		/// </summary>
		private void UpdateHeadersPosition()
		{
			SecurableObjectsLabel.Left = OutterSplitContainer.Left + OutterSplitContainer.SplitterDistance + OutterSplitContainer.SplitterWidth - 2;
			PermissionsLabel.Left = OutterSplitContainer.Left + OutterSplitContainer.SplitterDistance + OutterSplitContainer.SplitterWidth + InnerSplitContainer.SplitterDistance + InnerSplitContainer.SplitterWidth - 2;
			PermissionsDescLabel.Left = PermissionsLabel.Left;
			PermissionsToolStrip.Left = PermissionsLabel.Left;
			Refresh();
		}

		/// <summary>
		/// Selects the clicked node only when the click falls on the node's own bounds and it is
		/// not already selected, which avoids a needless BeforeSelect save.
		/// </summary>
		private void UsersAndRolesTreeView_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
		{
			if (e.Node != null)
			{
				if (e.Node.Bounds.Contains(e.X, e.Y))
				{
					if (UsersAndRolesTreeView.SelectedNode == null || UsersAndRolesTreeView.SelectedNode.Name != e.Node.Name)
						UsersAndRolesTreeView.SelectedNode = e.Node;
				}
			}
		}

		/// <summary>
		/// Selecting the first node afterwards raises AfterSelect when it was not already the
		/// selection, so the panes follow the top node.
		/// </summary>
		private void ExpandAllToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (UsersAndRolesTreeView.Nodes.Count > 0)
			{
				UsersAndRolesTreeView.ExpandAll();
				UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[0];
			}
		}

		private void CollapseAllToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (UsersAndRolesTreeView.Nodes.Count > 0)
			{
				UsersAndRolesTreeView.CollapseAll();
				UsersAndRolesTreeView.SelectedNode = UsersAndRolesTreeView.Nodes[0];
			}
		}

		private void SecurableObjectsTreeView_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
		{
			if (e.Node != null)
			{
				if (e.Node.Bounds.Contains(e.X, e.Y))
				{
					if (SecurableObjectsTreeView.SelectedNode == null || SecurableObjectsTreeView.SelectedNode.Name != e.Node.Name)
						SecurableObjectsTreeView.SelectedNode = e.Node;
				}
			}
		}

		/// <summary>
		/// Shows totals such as "3 users - 1 role", picking singular or plural text by count.
		/// </summary>
		private void RefreshCounts()
		{
			LoadingToolStripStatusLabel.Text =
				_users.UsersList.Count + " " +
				(_users.UsersList.Count == 1 ? Lang.GetText(Lang.User, "Foundation").ToLower() : Lang.GetText(Lang.Users, "Foundation").ToLower()) + " - " +
				_roles.RolesList.Count + " " +
				(_roles.RolesList.Count == 1 ? Lang.GetText(Lang.Role, "Foundation").ToLower() : Lang.GetText(Lang.Roles, "Foundation").ToLower());
		}

		/// <summary>
		/// Standard designer disposal of the component container, then base form disposal.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
private void InitializeComponent()
{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SecurityManagementForm));
			this.UsersAndRolesContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.MainImageList = new System.Windows.Forms.ImageList(this.components);
			this.TitlePanel = new System.Windows.Forms.Panel();
			this.helpPicture = new System.Windows.Forms.PictureBox();
			this.MainStatusStrip = new System.Windows.Forms.StatusStrip();
			this.LoadingToolStripStatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
			this.LoadingToolStripProgressBar = new System.Windows.Forms.ToolStripProgressBar();
			this.RolesRadioButton = new System.Windows.Forms.RadioButton();
			this.UsersRadioButton = new System.Windows.Forms.RadioButton();
			this.ModeLabel = new System.Windows.Forms.Label();
			this.UsersAndRolesToolStrip = new System.Windows.Forms.ToolStrip();
			this.ActionsToolStripDropDownButton = new System.Windows.Forms.ToolStripDropDownButton();
			this.NewToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.NewUsertoolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.NewRoletoolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
			this.ExpandAllToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.CollapseAllToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
			this.ExportPermissionsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.ImportPermissionsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.UsersAndRolesLabel = new System.Windows.Forms.Label();
			this.SecurableObjectsLabel = new System.Windows.Forms.Label();
			this.PermissionsLabel = new System.Windows.Forms.Label();
			this.SecurableObjectsToolStrip = new System.Windows.Forms.ToolStrip();
			this.ReportsToolStripButton_removed = new System.Windows.Forms.ToolStripDropDownButton();
			this.OverridesReportToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.PermissionsReportToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.PermissionsToolStrip = new System.Windows.Forms.ToolStrip();
			this.CategorizedToolStripButton = new System.Windows.Forms.ToolStripButton();
			this.AlphabeticalToolStripButton = new System.Windows.Forms.ToolStripButton();
			this.PermissionsDescLabel = new System.Windows.Forms.Label();
			this.CloseButton = new System.Windows.Forms.Button();
			this.SecurableObjectsContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.PermissionsToolTip = new System.Windows.Forms.ToolTip(this.components);
			this.PermissionsListView = new Tordezo.Common.Components.ListViewEx();
			this.PermissionListViewColumn = new System.Windows.Forms.ColumnHeader();
			this.ValueListViewColumn = new System.Windows.Forms.ColumnHeader();
			this.OutterSplitContainer = new System.Windows.Forms.SplitContainer();
			this.UsersAndRolesTreeView = new System.Windows.Forms.TreeView();
			this.InnerSplitContainer = new System.Windows.Forms.SplitContainer();
			this.SecurableObjectsTreeView = new Tordezo.Common.Components.TreeViewEx();
			this.TitlePanel.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.helpPicture)).BeginInit();
			this.MainStatusStrip.SuspendLayout();
			this.UsersAndRolesToolStrip.SuspendLayout();
			this.SecurableObjectsToolStrip.SuspendLayout();
			this.PermissionsToolStrip.SuspendLayout();
			this.OutterSplitContainer.Panel1.SuspendLayout();
			this.OutterSplitContainer.Panel2.SuspendLayout();
			this.OutterSplitContainer.SuspendLayout();
			this.InnerSplitContainer.Panel1.SuspendLayout();
			this.InnerSplitContainer.Panel2.SuspendLayout();
			this.InnerSplitContainer.SuspendLayout();
			this.SuspendLayout();
			// 
			// UsersAndRolesContextMenu
			// 
			this.UsersAndRolesContextMenu.Name = "contextMenuStrip2";
			this.UsersAndRolesContextMenu.Size = new System.Drawing.Size(61, 4);
			this.UsersAndRolesContextMenu.Opening += new System.ComponentModel.CancelEventHandler(this.UsersAndRolesContextMenu_Opening);
			// 
			// MainImageList
			// 
			this.MainImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("MainImageList.ImageStream")));
			this.MainImageList.TransparentColor = System.Drawing.Color.Transparent;
			this.MainImageList.Images.SetKeyName(0, "user");
			this.MainImageList.Images.SetKeyName(1, "user_admin");
			this.MainImageList.Images.SetKeyName(2, "user_NT");
			this.MainImageList.Images.SetKeyName(3, "user_NT_admin");
			this.MainImageList.Images.SetKeyName(4, "unassigned");
			this.MainImageList.Images.SetKeyName(5, "role");
			this.MainImageList.Images.SetKeyName(6, "role_admin");
			this.MainImageList.Images.SetKeyName(7, "form");
			this.MainImageList.Images.SetKeyName(8, "report");
			this.MainImageList.Images.SetKeyName(9, "key");
			this.MainImageList.Images.SetKeyName(10, "lock");
			this.MainImageList.Images.SetKeyName(11, "member");
			this.MainImageList.Images.SetKeyName(12, "folder_closed");
			this.MainImageList.Images.SetKeyName(13, "folder_opened");
			this.MainImageList.Images.SetKeyName(14, "detail");
			this.MainImageList.Images.SetKeyName(15, "header");
			this.MainImageList.Images.SetKeyName(16, "dataobject");
			this.MainImageList.Images.SetKeyName(17, "user_admin");
			this.MainImageList.Images.SetKeyName(18, "system");
			// 
			// TitlePanel
			// 
			this.TitlePanel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
			this.TitlePanel.Controls.Add(this.helpPicture);
			this.TitlePanel.Font = new System.Drawing.Font("Tahoma", 24F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.TitlePanel.Location = new System.Drawing.Point(0, 0);
			this.TitlePanel.Name = "TitlePanel";
			this.TitlePanel.Size = new System.Drawing.Size(1008, 79);
			this.TitlePanel.TabIndex = 1;
			this.TitlePanel.Paint += new System.Windows.Forms.PaintEventHandler(this.TitlePanel_Paint);
			this.TitlePanel.Resize += new System.EventHandler(this.TitlePanel_Resize);
			// 
			// helpPicture
			// 
			this.helpPicture.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.helpPicture.BackColor = System.Drawing.Color.Transparent;
			this.helpPicture.Cursor = System.Windows.Forms.Cursors.Hand;
			this.helpPicture.Image = global::Tordezo.Security.Properties.Resources.Help;
			this.helpPicture.Location = new System.Drawing.Point(957, 3);
			this.helpPicture.Name = "helpPicture";
			this.helpPicture.Size = new System.Drawing.Size(48, 73);
			this.helpPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
			this.helpPicture.TabIndex = 0;
			this.helpPicture.TabStop = false;
			this.helpPicture.Click += new System.EventHandler(this.helpPicture_Click);
			// 
			// MainStatusStrip
			// 
			this.MainStatusStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible;
			this.MainStatusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.LoadingToolStripStatusLabel,
            this.LoadingToolStripProgressBar});
			this.MainStatusStrip.Location = new System.Drawing.Point(0, 640);
			this.MainStatusStrip.Name = "MainStatusStrip";
			this.MainStatusStrip.Size = new System.Drawing.Size(1008, 22);
			this.MainStatusStrip.TabIndex = 47;
			// 
			// LoadingToolStripStatusLabel
			// 
			this.LoadingToolStripStatusLabel.Name = "LoadingToolStripStatusLabel";
			this.LoadingToolStripStatusLabel.Size = new System.Drawing.Size(138, 17);
			this.LoadingToolStripStatusLabel.Text = "Loading security objects:";
			this.LoadingToolStripStatusLabel.Visible = false;
			// 
			// LoadingToolStripProgressBar
			// 
			this.LoadingToolStripProgressBar.AutoSize = false;
			this.LoadingToolStripProgressBar.Name = "LoadingToolStripProgressBar";
			this.LoadingToolStripProgressBar.Size = new System.Drawing.Size(300, 16);
			this.LoadingToolStripProgressBar.Step = 1;
			this.LoadingToolStripProgressBar.Visible = false;
			// 
			// RolesRadioButton
			// 
			this.RolesRadioButton.AutoSize = true;
			this.RolesRadioButton.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.RolesRadioButton.Location = new System.Drawing.Point(138, 124);
			this.RolesRadioButton.Name = "RolesRadioButton";
			this.RolesRadioButton.Size = new System.Drawing.Size(51, 17);
			this.RolesRadioButton.TabIndex = 1;
			this.RolesRadioButton.Tag = "Lng=1666;";
			this.RolesRadioButton.Text = "Roles";
			this.RolesRadioButton.UseVisualStyleBackColor = true;
			this.RolesRadioButton.CheckedChanged += new System.EventHandler(this.RolesRadioButton_CheckedChanged);
			// 
			// UsersRadioButton
			// 
			this.UsersRadioButton.AutoSize = true;
			this.UsersRadioButton.Checked = true;
			this.UsersRadioButton.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.UsersRadioButton.Location = new System.Drawing.Point(63, 124);
			this.UsersRadioButton.Name = "UsersRadioButton";
			this.UsersRadioButton.Size = new System.Drawing.Size(52, 17);
			this.UsersRadioButton.TabIndex = 0;
			this.UsersRadioButton.TabStop = true;
			this.UsersRadioButton.Tag = "Lng=286;";
			this.UsersRadioButton.Text = "Users";
			this.UsersRadioButton.UseVisualStyleBackColor = true;
			this.UsersRadioButton.CheckedChanged += new System.EventHandler(this.UsersRadioButton_CheckedChanged);
			// 
			// ModeLabel
			// 
			this.ModeLabel.AutoSize = true;
			this.ModeLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.ModeLabel.Location = new System.Drawing.Point(12, 126);
			this.ModeLabel.Name = "ModeLabel";
			this.ModeLabel.Size = new System.Drawing.Size(38, 13);
			this.ModeLabel.TabIndex = 52;
			this.ModeLabel.Text = "Mode";
			// 
			// UsersAndRolesToolStrip
			// 
			this.UsersAndRolesToolStrip.BackColor = System.Drawing.Color.White;
			this.UsersAndRolesToolStrip.Dock = System.Windows.Forms.DockStyle.None;
			this.UsersAndRolesToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
			this.UsersAndRolesToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ActionsToolStripDropDownButton});
			this.UsersAndRolesToolStrip.Location = new System.Drawing.Point(12, 149);
			this.UsersAndRolesToolStrip.Name = "UsersAndRolesToolStrip";
			this.UsersAndRolesToolStrip.Size = new System.Drawing.Size(79, 25);
			this.UsersAndRolesToolStrip.TabIndex = 2;
			this.UsersAndRolesToolStrip.Text = "toolStrip1";
			// 
			// ActionsToolStripDropDownButton
			// 
			this.ActionsToolStripDropDownButton.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.NewToolStripMenuItem,
            this.toolStripSeparator1,
            this.ExpandAllToolStripMenuItem,
            this.CollapseAllToolStripMenuItem,
            this.toolStripSeparator2,
            this.ExportPermissionsToolStripMenuItem,
            this.ImportPermissionsToolStripMenuItem});
			this.ActionsToolStripDropDownButton.Image = global::Tordezo.Security.Properties.Resources.New;
			this.ActionsToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.ActionsToolStripDropDownButton.Name = "ActionsToolStripDropDownButton";
			this.ActionsToolStripDropDownButton.Size = new System.Drawing.Size(76, 22);
			this.ActionsToolStripDropDownButton.Tag = "Lng=1667;";
			this.ActionsToolStripDropDownButton.Text = "Actions";
			this.ActionsToolStripDropDownButton.DropDownOpening += new System.EventHandler(this.ActionsToolStripDropDownButton_DropDownOpening);
			// 
			// NewToolStripMenuItem
			// 
			this.NewToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.NewUsertoolStripMenuItem,
            this.NewRoletoolStripMenuItem});
			this.NewToolStripMenuItem.Name = "NewToolStripMenuItem";
			this.NewToolStripMenuItem.Size = new System.Drawing.Size(188, 22);
			this.NewToolStripMenuItem.Tag = "Static";
			this.NewToolStripMenuItem.Text = "New";
			// 
			// NewUsertoolStripMenuItem
			// 
			this.NewUsertoolStripMenuItem.Name = "NewUsertoolStripMenuItem";
			this.NewUsertoolStripMenuItem.Size = new System.Drawing.Size(109, 22);
			this.NewUsertoolStripMenuItem.Text = "User ...";
			this.NewUsertoolStripMenuItem.Click += new System.EventHandler(this.NewUserToolStripMenuItem_Click);
			// 
			// NewRoletoolStripMenuItem
			// 
			this.NewRoletoolStripMenuItem.Name = "NewRoletoolStripMenuItem";
			this.NewRoletoolStripMenuItem.Size = new System.Drawing.Size(109, 22);
			this.NewRoletoolStripMenuItem.Text = "Role ...";
			this.NewRoletoolStripMenuItem.Click += new System.EventHandler(this.NewRoleToolStripMenuItem_Click);
			// 
			// toolStripSeparator1
			// 
			this.toolStripSeparator1.Name = "toolStripSeparator1";
			this.toolStripSeparator1.Size = new System.Drawing.Size(185, 6);
			this.toolStripSeparator1.Tag = "Static";
			// 
			// ExpandAllToolStripMenuItem
			// 
			this.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem";
			this.ExpandAllToolStripMenuItem.Size = new System.Drawing.Size(188, 22);
			this.ExpandAllToolStripMenuItem.Tag = "Static";
			this.ExpandAllToolStripMenuItem.Text = "Expand All";
			this.ExpandAllToolStripMenuItem.Click += new System.EventHandler(this.ExpandAllToolStripMenuItem_Click);
			// 
			// CollapseAllToolStripMenuItem
			// 
			this.CollapseAllToolStripMenuItem.Name = "CollapseAllToolStripMenuItem";
			this.CollapseAllToolStripMenuItem.Size = new System.Drawing.Size(188, 22);
			this.CollapseAllToolStripMenuItem.Tag = "Static";
			this.CollapseAllToolStripMenuItem.Text = "Collaps All";
			this.CollapseAllToolStripMenuItem.Click += new System.EventHandler(this.CollapseAllToolStripMenuItem_Click);
			// 
			// toolStripSeparator2
			// 
			this.toolStripSeparator2.Name = "toolStripSeparator2";
			this.toolStripSeparator2.Size = new System.Drawing.Size(185, 6);
			this.toolStripSeparator2.Tag = "Static";
			// 
			// ExportPermissionsToolStripMenuItem
			// 
			this.ExportPermissionsToolStripMenuItem.Name = "ExportPermissionsToolStripMenuItem";
			this.ExportPermissionsToolStripMenuItem.Size = new System.Drawing.Size(188, 22);
			this.ExportPermissionsToolStripMenuItem.Tag = "Static";
			this.ExportPermissionsToolStripMenuItem.Text = "Export Permissions ...";
			this.ExportPermissionsToolStripMenuItem.Click += new System.EventHandler(this.ExportPermissionsToolStripMenuItem_Click);
			// 
			// ImportPermissionsToolStripMenuItem
			// 
			this.ImportPermissionsToolStripMenuItem.Name = "ImportPermissionsToolStripMenuItem";
			this.ImportPermissionsToolStripMenuItem.Size = new System.Drawing.Size(188, 22);
			this.ImportPermissionsToolStripMenuItem.Tag = "Static";
			this.ImportPermissionsToolStripMenuItem.Text = "Import Permissions ...";
			this.ImportPermissionsToolStripMenuItem.Click += new System.EventHandler(this.ImportPermissionsToolStripMenuItem_Click);
			// 
			// UsersAndRolesLabel
			// 
			this.UsersAndRolesLabel.AutoSize = true;
			this.UsersAndRolesLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.UsersAndRolesLabel.ForeColor = System.Drawing.Color.FromArgb(97, 145, 219);
			this.UsersAndRolesLabel.Location = new System.Drawing.Point(10, 93);
			this.UsersAndRolesLabel.Margin = new System.Windows.Forms.Padding(0);
			this.UsersAndRolesLabel.Name = "UsersAndRolesLabel";
			this.UsersAndRolesLabel.Size = new System.Drawing.Size(118, 19);
			this.UsersAndRolesLabel.TabIndex = 55;
			this.UsersAndRolesLabel.Tag = "Lng=1665;";
			this.UsersAndRolesLabel.Text = "Users and roles";
			// 
			// SecurableObjectsLabel
			// 
			this.SecurableObjectsLabel.AutoSize = true;
			this.SecurableObjectsLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.SecurableObjectsLabel.ForeColor = System.Drawing.Color.FromArgb(97, 145, 219);
			this.SecurableObjectsLabel.Location = new System.Drawing.Point(209, 93);
			this.SecurableObjectsLabel.Margin = new System.Windows.Forms.Padding(0);
			this.SecurableObjectsLabel.Name = "SecurableObjectsLabel";
			this.SecurableObjectsLabel.Size = new System.Drawing.Size(132, 19);
			this.SecurableObjectsLabel.TabIndex = 56;
			this.SecurableObjectsLabel.Tag = "Lng=1668;";
			this.SecurableObjectsLabel.Text = "Securable objects";
			// 
			// PermissionsLabel
			// 
			this.PermissionsLabel.AutoSize = true;
			this.PermissionsLabel.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.PermissionsLabel.ForeColor = System.Drawing.Color.FromArgb(97, 145, 219);
			this.PermissionsLabel.Location = new System.Drawing.Point(483, 93);
			this.PermissionsLabel.Margin = new System.Windows.Forms.Padding(0);
			this.PermissionsLabel.Name = "PermissionsLabel";
			this.PermissionsLabel.Size = new System.Drawing.Size(93, 19);
			this.PermissionsLabel.TabIndex = 57;
			this.PermissionsLabel.Tag = "Lng=266;";
			this.PermissionsLabel.Text = "Permissions";
			// 
			// SecurableObjectsToolStrip
			// 
			this.SecurableObjectsToolStrip.BackColor = System.Drawing.Color.White;
			this.SecurableObjectsToolStrip.Dock = System.Windows.Forms.DockStyle.None;
			this.SecurableObjectsToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
			this.SecurableObjectsToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ReportsToolStripButton_removed});
			this.SecurableObjectsToolStrip.Location = new System.Drawing.Point(252, 149);
			this.SecurableObjectsToolStrip.Name = "SecurableObjectsToolStrip";
			this.SecurableObjectsToolStrip.Size = new System.Drawing.Size(102, 25);
			this.SecurableObjectsToolStrip.TabIndex = 58;
			this.SecurableObjectsToolStrip.Text = "toolStrip2";
			this.SecurableObjectsToolStrip.Visible = false;
			// 
			// ReportsToolStripButton_removed
			// 
			this.ReportsToolStripButton_removed.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.OverridesReportToolStripMenuItem,
            this.PermissionsReportToolStripMenuItem});
			this.ReportsToolStripButton_removed.Image = global::Tordezo.Security.Properties.Resources.Report;
			this.ReportsToolStripButton_removed.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.ReportsToolStripButton_removed.Name = "ReportsToolStripButton_removed";
			this.ReportsToolStripButton_removed.Size = new System.Drawing.Size(179, 22);
			this.ReportsToolStripButton_removed.Text = "Reports for <object name>";
			this.ReportsToolStripButton_removed.Visible = false;
			// 
			// OverridesReportToolStripMenuItem
			// 
			this.OverridesReportToolStripMenuItem.Name = "OverridesReportToolStripMenuItem";
			this.OverridesReportToolStripMenuItem.Size = new System.Drawing.Size(137, 22);
			this.OverridesReportToolStripMenuItem.Text = "Overrides";
			this.OverridesReportToolStripMenuItem.Click += new System.EventHandler(this.OverridesReportToolStripMenuItem_Click);
			// 
			// PermissionsReportToolStripMenuItem
			// 
			this.PermissionsReportToolStripMenuItem.Name = "PermissionsReportToolStripMenuItem";
			this.PermissionsReportToolStripMenuItem.Size = new System.Drawing.Size(137, 22);
			this.PermissionsReportToolStripMenuItem.Text = "Permissions";
			this.PermissionsReportToolStripMenuItem.Click += new System.EventHandler(this.PermissionsReportToolStripMenuItem_Click);
			// 
			// PermissionsToolStrip
			// 
			this.PermissionsToolStrip.BackColor = System.Drawing.Color.White;
			this.PermissionsToolStrip.Dock = System.Windows.Forms.DockStyle.None;
			this.PermissionsToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
			this.PermissionsToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.CategorizedToolStripButton,
            this.AlphabeticalToolStripButton});
			this.PermissionsToolStrip.Location = new System.Drawing.Point(487, 149);
			this.PermissionsToolStrip.Name = "PermissionsToolStrip";
			this.PermissionsToolStrip.Size = new System.Drawing.Size(186, 25);
			this.PermissionsToolStrip.TabIndex = 5;
			this.PermissionsToolStrip.Text = "toolStrip3";
			// 
			// CategorizedToolStripButton
			// 
			this.CategorizedToolStripButton.Checked = true;
			this.CategorizedToolStripButton.CheckOnClick = true;
			this.CategorizedToolStripButton.CheckState = System.Windows.Forms.CheckState.Checked;
			this.CategorizedToolStripButton.Image = global::Tordezo.Security.Properties.Resources.Categorized;
			this.CategorizedToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.CategorizedToolStripButton.Name = "CategorizedToolStripButton";
			this.CategorizedToolStripButton.Size = new System.Drawing.Size(90, 22);
			this.CategorizedToolStripButton.Text = "Categorized";
			this.CategorizedToolStripButton.Click += new System.EventHandler(this.CategorizedToolStripButton_Click);
			// 
			// AlphabeticalToolStripButton
			// 
			this.AlphabeticalToolStripButton.CheckOnClick = true;
			this.AlphabeticalToolStripButton.Image = global::Tordezo.Security.Properties.Resources.Alphabetical;
			this.AlphabeticalToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.AlphabeticalToolStripButton.Name = "AlphabeticalToolStripButton";
			this.AlphabeticalToolStripButton.Size = new System.Drawing.Size(93, 22);
			this.AlphabeticalToolStripButton.Text = "Alphabetical";
			this.AlphabeticalToolStripButton.Click += new System.EventHandler(this.AlphabeticalToolStripButton_Click);
			// 
			// PermissionsDescLabel
			// 
			this.PermissionsDescLabel.AutoSize = true;
			this.PermissionsDescLabel.Location = new System.Drawing.Point(484, 126);
			this.PermissionsDescLabel.Name = "PermissionsDescLabel";
			this.PermissionsDescLabel.Size = new System.Drawing.Size(295, 13);
			this.PermissionsDescLabel.TabIndex = 60;
			this.PermissionsDescLabel.Text = "Permissions for user <username> on object <object name>";
			// 
			// CloseButton
			// 
			this.CloseButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.CloseButton.BackColor = System.Drawing.SystemColors.Control;
			this.CloseButton.Location = new System.Drawing.Point(924, 608);
			this.CloseButton.Name = "CloseButton";
			this.CloseButton.Size = new System.Drawing.Size(72, 24);
			this.CloseButton.TabIndex = 7;
			this.CloseButton.Tag = "Lng=6;";
			this.CloseButton.Text = "Close";
			this.CloseButton.UseVisualStyleBackColor = false;
			this.CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
			// 
			// SecurableObjectsContextMenu
			// 
			this.SecurableObjectsContextMenu.Name = "contextMenuStrip2";
			this.SecurableObjectsContextMenu.Size = new System.Drawing.Size(61, 4);
			this.SecurableObjectsContextMenu.Opening += new System.ComponentModel.CancelEventHandler(this.SecurableObjectsContextMenu_Opening);
			// 
			// PermissionsToolTip
			// 
			this.PermissionsToolTip.AutoPopDelay = 10000;
			this.PermissionsToolTip.InitialDelay = 500;
			this.PermissionsToolTip.ReshowDelay = 100;
			this.PermissionsToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
			this.PermissionsToolTip.ToolTipTitle = "Roles Details";
			// 
			// PermissionsListView
			// 
			this.PermissionsListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.PermissionListViewColumn,
            this.ValueListViewColumn});
			this.PermissionsListView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.PermissionsListView.FullRowSelect = true;
			this.PermissionsListView.Location = new System.Drawing.Point(0, 0);
			this.PermissionsListView.Name = "PermissionsListView";
			this.PermissionsListView.OwnerDraw = true;
			this.PermissionsListView.ShowItemToolTips = true;
			this.PermissionsListView.Size = new System.Drawing.Size(513, 425);
			this.PermissionsListView.SmallImageList = this.MainImageList;
			this.PermissionsListView.TabIndex = 6;
			this.PermissionsListView.UseCompatibleStateImageBehavior = false;
			this.PermissionsListView.View = System.Windows.Forms.View.Details;
			// 
			// PermissionListViewColumn
			// 
			this.PermissionListViewColumn.Text = "Permission";
			this.PermissionListViewColumn.Width = 200;
			// 
			// ValueListViewColumn
			// 
			this.ValueListViewColumn.Text = "Value";
			this.ValueListViewColumn.Width = 293;
			// 
			// OutterSplitContainer
			// 
			this.OutterSplitContainer.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Left)
						| System.Windows.Forms.AnchorStyles.Right)));
			this.OutterSplitContainer.Location = new System.Drawing.Point(12, 177);
			this.OutterSplitContainer.Name = "OutterSplitContainer";
			// 
			// OutterSplitContainer.Panel1
			// 
			this.OutterSplitContainer.Panel1.Controls.Add(this.UsersAndRolesTreeView);
			// 
			// OutterSplitContainer.Panel2
			// 
			this.OutterSplitContainer.Panel2.Controls.Add(this.InnerSplitContainer);
			this.OutterSplitContainer.Size = new System.Drawing.Size(984, 425);
			this.OutterSplitContainer.SplitterDistance = 195;
			this.OutterSplitContainer.TabIndex = 63;
			this.OutterSplitContainer.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.OutterSplitContainer_SplitterMoved);
			// 
			// UsersAndRolesTreeView
			// 
			this.UsersAndRolesTreeView.ContextMenuStrip = this.UsersAndRolesContextMenu;
			this.UsersAndRolesTreeView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.UsersAndRolesTreeView.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.UsersAndRolesTreeView.FullRowSelect = true;
			this.UsersAndRolesTreeView.HideSelection = false;
			this.UsersAndRolesTreeView.ImageIndex = 0;
			this.UsersAndRolesTreeView.ImageList = this.MainImageList;
			this.UsersAndRolesTreeView.Location = new System.Drawing.Point(0, 0);
			this.UsersAndRolesTreeView.Name = "UsersAndRolesTreeView";
			this.UsersAndRolesTreeView.SelectedImageIndex = 0;
			this.UsersAndRolesTreeView.Size = new System.Drawing.Size(195, 425);
			this.UsersAndRolesTreeView.TabIndex = 3;
			this.UsersAndRolesTreeView.BeforeSelect += new System.Windows.Forms.TreeViewCancelEventHandler(this.UsersAndRolesTreeView_BeforeSelect);
			this.UsersAndRolesTreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.UsersAndRolesTreeView_AfterSelect);
			this.UsersAndRolesTreeView.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.UsersAndRolesTreeView_NodeMouseClick);
			// 
			// InnerSplitContainer
			// 
			this.InnerSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill;
			this.InnerSplitContainer.Location = new System.Drawing.Point(0, 0);
			this.InnerSplitContainer.Name = "InnerSplitContainer";
			// 
			// InnerSplitContainer.Panel1
			// 
			this.InnerSplitContainer.Panel1.Controls.Add(this.SecurableObjectsTreeView);
			// 
			// InnerSplitContainer.Panel2
			// 
			this.InnerSplitContainer.Panel2.Controls.Add(this.PermissionsListView);
			this.InnerSplitContainer.Size = new System.Drawing.Size(785, 425);
			this.InnerSplitContainer.SplitterDistance = 268;
			this.InnerSplitContainer.TabIndex = 0;
			this.InnerSplitContainer.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.InnerSplitContainer_SplitterMoved);
			// 
			// SecurableObjectsTreeView
			// 
			this.SecurableObjectsTreeView.CheckBoxes = true;
			this.SecurableObjectsTreeView.ContextMenuStrip = this.SecurableObjectsContextMenu;
			this.SecurableObjectsTreeView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.SecurableObjectsTreeView.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll;
			this.SecurableObjectsTreeView.FullRowSelect = true;
			this.SecurableObjectsTreeView.HideSelection = false;
			this.SecurableObjectsTreeView.ImageKey = "unassigned";
			this.SecurableObjectsTreeView.ImageList = this.MainImageList;
			this.SecurableObjectsTreeView.Location = new System.Drawing.Point(0, 0);
			this.SecurableObjectsTreeView.Name = "SecurableObjectsTreeView";
			this.SecurableObjectsTreeView.ReadOnly = false;
			this.SecurableObjectsTreeView.SelectedImageIndex = 1;
			this.SecurableObjectsTreeView.Size = new System.Drawing.Size(268, 425);
			this.SecurableObjectsTreeView.TabIndex = 4;
			this.SecurableObjectsTreeView.NodeCheckedStateChanged += new Tordezo.Common.Components.TreeViewEx.NodeCheckedStateChangedHandler(this.SecurableObjectsTreeView_NodeCheckedStateChanged);
			this.SecurableObjectsTreeView.RequestNodeInterConnections += new Tordezo.Common.Components.TreeViewEx.RequestNodeInterConnectionsHandler(this.SecurableObjectsTreeView_RequestNodeInterConnections);
			this.SecurableObjectsTreeView.NodesUpdateComplete += new Tordezo.Common.Components.TreeViewEx.NodesUpdateCompleteHandler(this.SecurableObjectsTreeView_NodesUpdateComplete);
			this.SecurableObjectsTreeView.NodeHightlightEval += new Tordezo.Common.Components.TreeViewEx.NodeHightlightEvalHandler(this.SecurableObjectsTreeView_NodeHightlightEval);
			this.SecurableObjectsTreeView.AfterCollapse += new System.Windows.Forms.TreeViewEventHandler(this.SecurableObjectsTreeView_AfterCollapse);
			this.SecurableObjectsTreeView.AfterExpand += new System.Windows.Forms.TreeViewEventHandler(this.SecurableObjectsTreeView_AfterExpand);
			this.SecurableObjectsTreeView.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.SecurableObjectsTreeView_AfterSelect);
			this.SecurableObjectsTreeView.NodeMouseClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.SecurableObjectsTreeView_NodeMouseClick);
			// 
			// SecurityManagementForm
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(1008, 662);
			this.Controls.Add(this.CloseButton);
			this.Controls.Add(this.UsersAndRolesLabel);
			this.Controls.Add(this.SecurableObjectsLabel);
			this.Controls.Add(this.MainStatusStrip);
			this.Controls.Add(this.OutterSplitContainer);
			this.Controls.Add(this.PermissionsLabel);
			this.Controls.Add(this.UsersAndRolesToolStrip);
			this.Controls.Add(this.RolesRadioButton);
			this.Controls.Add(this.PermissionsToolStrip);
			this.Controls.Add(this.UsersRadioButton);
			this.Controls.Add(this.PermissionsDescLabel);
			this.Controls.Add(this.TitlePanel);
			this.Controls.Add(this.ModeLabel);
			this.Controls.Add(this.SecurableObjectsToolStrip);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MinimizeBox = false;
			this.MinimumSize = new System.Drawing.Size(1024, 700);
			this.Name = "SecurityManagementForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=1669;";
			this.Text = "Tordezo Security Center";
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.SecurityManagementForm_FormClosed);
			this.Load += new System.EventHandler(this.SecurityManagementForm_Load);
			this.Shown += new System.EventHandler(this.SecurityManagementForm_Shown);
			this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.SecurityManagementForm_HelpRequested);
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.SecurityManagementForm_Paint);
			this.TitlePanel.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.helpPicture)).EndInit();
			this.MainStatusStrip.ResumeLayout(false);
			this.MainStatusStrip.PerformLayout();
			this.UsersAndRolesToolStrip.ResumeLayout(false);
			this.UsersAndRolesToolStrip.PerformLayout();
			this.SecurableObjectsToolStrip.ResumeLayout(false);
			this.SecurableObjectsToolStrip.PerformLayout();
			this.PermissionsToolStrip.ResumeLayout(false);
			this.PermissionsToolStrip.PerformLayout();
			this.OutterSplitContainer.Panel1.ResumeLayout(false);
			this.OutterSplitContainer.Panel2.ResumeLayout(false);
			this.OutterSplitContainer.ResumeLayout(false);
			this.InnerSplitContainer.Panel1.ResumeLayout(false);
			this.InnerSplitContainer.Panel2.ResumeLayout(false);
			this.InnerSplitContainer.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
