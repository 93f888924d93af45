/*
 * Copies a user or a role into a new row under a fresh GUID. The caller sets Connection, CloneUser
 * and EntityGuid before showing the form, because Load already queries the source user's type to
 * decide whether the password boxes appear. Save runs ValidateClone and then SaveClone; Cancel
 * closes with No. Every query goes through Command, which binds name and value pairs as
 * parameters.
 */
using System;
using System.Data;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using NorriTo;

namespace Tordezo.Security
{
	/// <summary>
	/// Clones the user or role EntityGuid names under a new name. A cloned user gets the source's
	/// display name, e-mail, type, roles and permission overrides, and a password of its own when
	/// it is a Tordezo user; a cloned role gets the source's denied permissions. Closes with Yes
	/// once the clone is saved; ClonedEntityGuid then names it.
	/// </summary>
	public class CloneEntityForm : Form
	{
		/// <summary>
		/// Must be open before Load, since NeedsPassword queries it there.
		/// </summary>
		private IDbConnection _connection;
		/// <summary>
		/// Defaults to cloning a user; set it to false for a role before showing the form.
		/// </summary>
		private bool _cloneUser = true;
		private string _entityGuid = string.Empty;
		private string _clonedEntityGuid = string.Empty;
		private Label NameLabel;
		private TextBox NameTextBox;
		private Label PasswordLabel;
		private TextBox PasswordTextBox;
		private Label ConfirmPasswordLabel;
		private TextBox ConfirmPasswordTextBox;
		private Button SaveButton;
		private Button CancelUIButton;

		public CloneEntityForm()
		{
			InitializeComponent();
		}

		#region Public Properties

		public IDbConnection Connection
		{
			get { return _connection; }
			set { _connection = value; }
		}

		public bool CloneUser
		{
			get { return _cloneUser; }
			set { _cloneUser = value; }
		}

		public string EntityGuid
		{
			get { return _entityGuid; }
			set { _entityGuid = value; }
		}

		public string ClonedEntityGuid
		{
			get { return _clonedEntityGuid; }
		}
		#endregion

		#region Private Methods

		/// <summary>
		/// The password is asked only when a Tordezo user is cloned: its hash is built from the
		/// user name, so the source's cannot be reused.
		/// </summary>
		private bool NeedsPassword
		{
			// A missing source row makes Scalar return null, which Convert.ToInt32 turns into 0
			// before it is compared with the utTordezo value.
			get { return _cloneUser && Convert.ToInt32(Scalar("SELECT UserType FROM DynaUsers WHERE UserGUID = @GUID", "@GUID", _entityGuid)) == (int)EvmeVio.UserTypeEnum.utTordezo; }
		}

		private void CloneEntityForm_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");
			this.Text = Lang.GetText(_cloneUser ? Lang.CloneUser : Lang.CloneRole, Lang.FoundationProject);
			NameLabel.Text = Lang.GetText(_cloneUser ? Lang.UserName : Lang.RoleName, Lang.FoundationProject);
			bool needsPassword = NeedsPassword;
			// ValidateClone and SaveClone later read these Visible flags, so this choice also
			// decides whether a password is checked and stored.
			PasswordLabel.Visible = PasswordTextBox.Visible = needsPassword;
			ConfirmPasswordLabel.Visible = ConfirmPasswordTextBox.Visible = needsPassword;
		}

		/// <summary>
		/// Always returns false, so a check can end with return ShowInvalid(...).
		/// </summary>
		private bool ShowInvalid(int textId, Control control)
		{
			MessageBox.Show(Lang.GetText(textId, Lang.FoundationProject),
				Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			control.Focus();
			return false;
		}

		/// <summary>
		/// The rules of the user and role forms: a name, with the user name characters for users,
		/// not taken, and for a Tordezo user a confirmed password.
		/// </summary>
		private bool ValidateClone()
		{
			string name = NameTextBox.Text.Trim();
			if (_cloneUser)
			{
				if (name.Length == 0)
					return ShowInvalid(Lang.MustEnterUsername, NameTextBox);
				// Only ASCII letters, digits and underscores pass, so "jo.smith" and "jo smith"
				// are refused.
				if (!new Regex(@"^[a-zA-Z0-9_]*$").IsMatch(name))
					return ShowInvalid(Lang.InvalidUsername, NameTextBox);
				// Passing an empty record GUID makes the check cover every existing user.
				if (Common.UserExists(string.Empty, name, _connection))
					return ShowInvalid(Lang.UserAlreadyExists, NameTextBox);
				if (PasswordTextBox.Visible)
				{
					if (PasswordTextBox.Text.Length == 0)
						return ShowInvalid(Lang.MustEnterPassword, PasswordTextBox);
					if (string.Compare(PasswordTextBox.Text, ConfirmPasswordTextBox.Text) != 0)
						return ShowInvalid(Lang.NewAndConfirmationPasswordAreDifferent, PasswordTextBox);
				}
			}
			else
			{
				if (name.Length == 0)
					return ShowInvalid(Lang.MustEnterRolename, NameTextBox);
				// Role names may also contain spaces and hyphens, and \w admits letters beyond
				// ASCII.
				if (!new Regex(@"^[\w\s\-]*$").IsMatch(name))
					return ShowInvalid(Lang.InvalidRolename, NameTextBox);
				Roles roles = new Roles();
				roles.Load(_connection);
				// Names are compared without regard to case, so "Sales" collides with an existing
				// "SALES".
				foreach (Entity role in roles.RolesList)
					if (string.Compare(role.FullName, name, true) == 0)
						return ShowInvalid(Lang.RoleAlreadyExists, NameTextBox);
			}
			return true;
		}

		private bool SaveClone()
		{
			// The "b" format gives a GUID wrapped in braces, here in upper case.
			string guid = Guid.NewGuid().ToString("b").ToUpper();
			string name = NameTextBox.Text.Trim();
			if (_cloneUser)
			{
				// The copy is a single INSERT ... SELECT. When the source GUID matches no row,
				// nothing is inserted, 0 comes back, and the form stays open.
				IDbCommand cmd = Command("INSERT INTO DynaUsers (UserGUID, UserName, DisplayName, Email, UserType, [Password]) " +
					"SELECT @NewGUID, @UserName, DisplayName, Email, UserType, @Password FROM DynaUsers WHERE UserGUID = @GUID",
					"@NewGUID", guid, "@UserName", name, "@GUID", _entityGuid);
				// The password is bound separately because it needs DbType.Binary, which Command
				// does not set. When the boxes are hidden, it is stored as NULL.
				IDbDataParameter password = cmd.CreateParameter();
				password.ParameterName = "@Password";
				password.DbType = DbType.Binary;
				password.Value = PasswordTextBox.Visible ? (object)GetPassword(PasswordTextBox.Text, name) : DBNull.Value;
				cmd.Parameters.Add(password);
				if (cmd.ExecuteNonQuery() == 0)
					return false;
				// These copies run only after the user row exists, and their row counts are
				// ignored, so a source with no roles or overrides still clones.
				Command("INSERT INTO DynaUsersRoles (UserGUID, RoleGUID) SELECT @NewGUID, RoleGUID FROM DynaUsersRoles WHERE UserGUID = @GUID",
					"@NewGUID", guid, "@GUID", _entityGuid).ExecuteNonQuery();
				Command("INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName, PermissionGUID, PermissionValue, ControlName, ContextData) " +
					"SELECT @NewGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName, PermissionGUID, PermissionValue, ControlName, ContextData FROM DynaUsersPermissions WHERE UserGUID = @GUID",
					"@NewGUID", guid, "@GUID", _entityGuid).ExecuteNonQuery();
			}
			else
			{
				// The role name is wrapped by SetLang2XML with the display culture key before it
				// is stored.
				string nameXML = Tordezo.Foundation.Instances.Application.Languages.SetLang2XML(string.Empty, name, Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.Key);
				// A cloned role is always created with RoleType.User, whatever the source role's
				// type.
				if (Command("INSERT INTO DynaRoles (RoleGUID, RoleName, RoleType) VALUES (@NewGUID, @RoleName, " + (int)RoleType.User + ")",
					"@NewGUID", guid, "@RoleName", nameXML).ExecuteNonQuery() == 0)
					return false;
				Command("INSERT INTO DynaRolesPermissions (RoleGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName, PermissionGUID, PermissionValue, ControlName, ContextData) " +
					"SELECT @NewGUID, SecurableObjectType, SecurableObjectGUID, DataObjectID, SectionName, MemberName, PermissionGUID, PermissionValue, ControlName, ContextData FROM DynaRolesPermissions WHERE RoleGUID = @GUID",
					"@NewGUID", guid, "@GUID", _entityGuid).ExecuteNonQuery();
			}
			// This is set only on success, so a failed save leaves ClonedEntityGuid empty.
			_clonedEntityGuid = guid;
			return true;
		}

		/// <summary>
		/// The stored password of the user form: the hash of the encrypted upper-cased password
		/// keyed by the upper-cased user name.
		/// </summary>
		private static byte[] GetPassword(string password, string userName)
		{
			CHash hash = new CHashClass();
			CEncrypt encrypt = new CEncryptClass();
			// Both inputs are upper-cased, so the passwords "Secret" and "SECRET" give the same
			// hash.
			return hash.HashText(encrypt.EncryptData(password.ToUpper(), userName.ToUpper(), false, true));
		}

		private IDbCommand Command(string sql, params object[] parameters)
		{
			IDbCommand cmd = _connection.CreateCommand();
			cmd.CommandText = sql;
			cmd.CommandType = CommandType.Text;
			// Parameters come as name and value pairs. The test i + 1 < Length drops a trailing
			// name that has no value, so five items bind two parameters.
			for (int i = 0; i + 1 < parameters.Length; i += 2)
			{
				IDbDataParameter param = cmd.CreateParameter();
				param.ParameterName = (string)parameters[i];
				// A null value is bound as DBNull, so the provider sends SQL NULL.
				param.Value = parameters[i + 1] ?? DBNull.Value;
				cmd.Parameters.Add(param);
			}
			return cmd;
		}

		private object Scalar(string sql, params object[] parameters)
		{
			object value = Command(sql, parameters).ExecuteScalar();
			// DBNull becomes null, so callers see a NULL value and an empty result the same way.
			return value is DBNull ? null : value;
		}

		private void SaveButton_Click(object sender, EventArgs e)
		{
			if (ValidateClone() && SaveClone())
			{
				this.DialogResult = DialogResult.Yes;
				this.Close();
			}
		}

		private void CancelUIButton_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.No;
			this.Close();
		}
		#endregion

		private void InitializeComponent()
		{
			this.NameLabel = new System.Windows.Forms.Label();
			this.NameTextBox = new System.Windows.Forms.TextBox();
			this.PasswordLabel = new System.Windows.Forms.Label();
			this.PasswordTextBox = new System.Windows.Forms.TextBox();
			this.ConfirmPasswordLabel = new System.Windows.Forms.Label();
			this.ConfirmPasswordTextBox = new System.Windows.Forms.TextBox();
			this.SaveButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// NameLabel
			// 
			this.NameLabel.Location = new System.Drawing.Point(9, 15);
			this.NameLabel.Name = "NameLabel";
			this.NameLabel.Size = new System.Drawing.Size(140, 17);
			// 
			// NameTextBox
			// 
			this.NameTextBox.Location = new System.Drawing.Point(155, 12);
			this.NameTextBox.MaxLength = 100;
			this.NameTextBox.Name = "NameTextBox";
			this.NameTextBox.Size = new System.Drawing.Size(220, 20);
			this.NameTextBox.TabIndex = 0;
			// 
			// PasswordLabel
			// 
			this.PasswordLabel.Location = new System.Drawing.Point(9, 41);
			this.PasswordLabel.Name = "PasswordLabel";
			this.PasswordLabel.Size = new System.Drawing.Size(140, 17);
			this.PasswordLabel.Tag = "Lng=146;";
			this.PasswordLabel.Text = "Password";
			// 
			// PasswordTextBox
			// 
			this.PasswordTextBox.Location = new System.Drawing.Point(155, 38);
			this.PasswordTextBox.Name = "PasswordTextBox";
			this.PasswordTextBox.PasswordChar = '*';
			this.PasswordTextBox.Size = new System.Drawing.Size(220, 20);
			this.PasswordTextBox.TabIndex = 1;
			// 
			// ConfirmPasswordLabel
			// 
			this.ConfirmPasswordLabel.Location = new System.Drawing.Point(9, 67);
			this.ConfirmPasswordLabel.Name = "ConfirmPasswordLabel";
			this.ConfirmPasswordLabel.Size = new System.Drawing.Size(140, 17);
			this.ConfirmPasswordLabel.Tag = "Lng=161;";
			this.ConfirmPasswordLabel.Text = "Confirmation";
			// 
			// ConfirmPasswordTextBox
			// 
			this.ConfirmPasswordTextBox.Location = new System.Drawing.Point(155, 64);
			this.ConfirmPasswordTextBox.Name = "ConfirmPasswordTextBox";
			this.ConfirmPasswordTextBox.PasswordChar = '*';
			this.ConfirmPasswordTextBox.Size = new System.Drawing.Size(220, 20);
			this.ConfirmPasswordTextBox.TabIndex = 2;
			// 
			// SaveButton
			// 
			this.SaveButton.Location = new System.Drawing.Point(225, 98);
			this.SaveButton.Name = "SaveButton";
			this.SaveButton.Size = new System.Drawing.Size(72, 24);
			this.SaveButton.TabIndex = 3;
			this.SaveButton.Tag = "Lng=1;";
			this.SaveButton.Text = "Save";
			this.SaveButton.Click += new System.EventHandler(this.SaveButton_Click);
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.Location = new System.Drawing.Point(303, 98);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(72, 24);
			this.CancelUIButton.TabIndex = 4;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			this.CancelUIButton.Click += new System.EventHandler(this.CancelUIButton_Click);
			// 
			// CloneEntityForm
			// 
			this.AcceptButton = this.SaveButton;
			this.ClientSize = new System.Drawing.Size(387, 134);
			this.Controls.Add(this.NameLabel);
			this.Controls.Add(this.NameTextBox);
			this.Controls.Add(this.PasswordLabel);
			this.Controls.Add(this.PasswordTextBox);
			this.Controls.Add(this.ConfirmPasswordLabel);
			this.Controls.Add(this.ConfirmPasswordTextBox);
			this.Controls.Add(this.SaveButton);
			this.Controls.Add(this.CancelUIButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "CloneEntityForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Load += new System.EventHandler(this.CloneEntityForm_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
