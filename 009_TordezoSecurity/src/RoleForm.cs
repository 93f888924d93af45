/*
 * Edits one DynaRoles row through the IDbConnection the caller sets before showing the form. Load
 * reads the stored name XML and shows its display-culture text, and each edit of the box sets a
 * changed flag that enables Save. Saving validates the name, then inserts under a new GUID or
 * updates by RecordGuid. On success it keeps that GUID and XML, so a second save in the same
 * session updates instead of inserting. Closing with unsaved edits asks before the form goes.
 */
using System;
using System.Data;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Tordezo.Security
{
	/// <summary>
	/// Creates a role (RecordGuid empty) or renames the role RecordGuid names. The name is kept in
	/// DynaRoles as language XML, so a rename changes only the display culture's text. Closes
	/// with Yes when a row was saved, else No.
	/// </summary>
	public class RoleForm : Form
	{
		#region Private Variables

		private string _recordGuid = string.Empty;
		private string _roleNameXML = string.Empty;
		private IDbConnection _connection;
		/// <summary>
		/// Set by every TextChanged and cleared by Load and by a successful save; it drives both
		/// the Save button and the prompt on closing.
		/// </summary>
		private bool _dataChanged;
		private Label RoleNameLabel;
		private TextBox RoleNameTextBox;
		private Button SaveButton;
		private Button CancelUIButton;
		#endregion

		#region Public Properties

		public string RecordGuid
		{
			get { return this._recordGuid; }
			set { this._recordGuid = value; }
		}

		public IDbConnection Connection
		{
			get { return this._connection; }
			set { this._connection = value; }
		}
		#endregion

		public RoleForm()
		{
			InitializeComponent();
			SetButtonsState();
		}

		#region Private Methods

		private bool IsAddMode()
		{
			// A null RecordGuid compares below the empty string, so only exactly "" means add mode
			// and null is taken as edit mode.
			return string.Compare(_recordGuid, string.Empty) == 0;
		}

		private void SetButtonsState()
		{
			this.SaveButton.Enabled = this._dataChanged;
		}

		private void RoleForm_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");
			if (!IsAddMode())
			{
				IDbCommand cmd = Connection.CreateCommand();
				cmd.CommandText = "SELECT RoleName FROM DynaRoles WHERE RoleGUID = @RoleGUID";
				AddParameter(cmd, "@RoleGUID", this._recordGuid);
				// Convert.ToString turns a missing row (null) or a NULL column (DBNull) into an
				// empty string instead of throwing.
				_roleNameXML = Convert.ToString(cmd.ExecuteScalar());
				this.RoleNameTextBox.Text = Tordezo.Foundation.Instances.Application.Languages.GetLangFromXML(_roleNameXML, Tordezo.Foundation.Instances.Application.Languages.DisplayCulture);
			}
			// Setting the text box above raised TextChanged and set the flag; resetting it here
			// keeps a freshly loaded role from counting as edited.
			this._dataChanged = false;
			SetButtonsState();
		}

		/// <summary>
		/// A name must not be empty, may hold letters, digits, spaces, '_' and '-', and must not be
		/// another role's name in the display culture.
		/// </summary>
		private bool ValidateRole()
		{
			string name = RoleNameTextBox.Text.Trim();
			if (name.Length == 0)
			{
				MessageBox.Show(Lang.GetText(Lang.MustEnterRolename, Lang.FoundationProject),
					Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				RoleNameTextBox.Focus();
				return false;
			}
			if (!new Regex(@"^[\w\s\-]*$").IsMatch(name))
			{
				MessageBox.Show(Lang.GetText(Lang.InvalidRolename, Lang.FoundationProject),
					Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				RoleNameTextBox.Focus();
				return false;
			}
			Roles roles = new Roles();
			roles.Load(Connection);
			foreach (Entity role in roles.RolesList)
			{
				// The comparison ignores case, so "admin" clashes with a role shown as "Admin".
				// The role's own GUID is skipped, so changing only its casing passes.
				if (role.Guid != _recordGuid && string.Compare(role.FullName, name, true) == 0)
				{
					MessageBox.Show(Lang.GetText(Lang.RoleAlreadyExists, Lang.FoundationProject),
						Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
					RoleNameTextBox.Focus();
					return false;
				}
			}
			return true;
		}

		private bool SaveChanges()
		{
			if (!ValidateRole())
				return false;
			IDbCommand cmd = Connection.CreateCommand();
			cmd.CommandType = CommandType.Text;
			// Format "b" gives the 38-character braced form, which is then upper-cased; in edit
			// mode the existing GUID is reused as it stands.
			string guid = IsAddMode() ? Guid.NewGuid().ToString("b").ToUpper() : _recordGuid;
			string nameXML = Tordezo.Foundation.Instances.Application.Languages.SetLang2XML(_roleNameXML, RoleNameTextBox.Text.Trim(), Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.Key);
			// Only a new row gets a RoleType, written as the integer value of RoleType.User; an
			// update leaves the stored type alone.
			if (IsAddMode())
				cmd.CommandText = "INSERT INTO DynaRoles (RoleGUID, RoleName, RoleType) VALUES (@RoleGUID, @RoleName, " + (int)RoleType.User + ")";
			else
				cmd.CommandText = "UPDATE DynaRoles SET RoleName = @RoleName WHERE RoleGUID = @RoleGUID";
			AddParameter(cmd, "@RoleGUID", guid);
			AddParameter(cmd, "@RoleName", nameXML);
			// Zero affected rows, as when the edited GUID no longer exists, returns false with no
			// message and the form stays open.
			if (cmd.ExecuteNonQuery() > 0)
			{
				// Keeping the GUID makes IsAddMode false, so a later save updates this row rather
				// than inserting another.
				_recordGuid = guid;
				_roleNameXML = nameXML;
				_dataChanged = false;
				return true;
			}
			return false;
		}

		private static void AddParameter(IDbCommand cmd, string name, object value)
		{
			IDbDataParameter param = cmd.CreateParameter();
			param.ParameterName = name;
			param.Value = value ?? DBNull.Value;
			cmd.Parameters.Add(param);
		}

		private void SaveButton_Click(object sender, EventArgs e)
		{
			if (SaveChanges())
			{
				this.DialogResult = DialogResult.Yes;
				this.Close();
			}
		}

		private void CancelUIButton_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		/// <summary>
		/// Unsaved changes ask Yes (save), No (discard) or Cancel (stay), as the user form does.
		/// </summary>
		private void RoleForm_FormClosing(object sender, FormClosingEventArgs e)
		{
			if (this._dataChanged)
			{
				switch (MessageBox.Show(Lang.GetText(Lang.SaveYouChanges, Lang.FoundationProject),
					Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
				{
					case DialogResult.Yes:
						// A failed save, whether from validation or from no row written, cancels
						// the close so the user can correct the name.
						if (SaveChanges())
							this.DialogResult = DialogResult.Yes;
						else
							e.Cancel = true;
						return;
					case DialogResult.No:
						this._dataChanged = false;
						this.DialogResult = DialogResult.No;
						return;
					default:
						e.Cancel = true;
						return;
				}
			}
			// Closing with nothing unsaved keeps a Yes set by an earlier save and turns anything
			// else into No.
			if (this.DialogResult == DialogResult.None)
				this.DialogResult = DialogResult.No;
		}

		private void RoleNameTextBox_TextChanged(object sender, EventArgs e)
		{
			this._dataChanged = true;
			SetButtonsState();
		}
		#endregion

		/// <summary>
		/// MaxLength caps the name at 100 characters. AcceptButton makes Enter press Save, which
		/// stays disabled until the first edit.
		/// </summary>
		private void InitializeComponent()
		{
			this.RoleNameLabel = new System.Windows.Forms.Label();
			this.RoleNameTextBox = new System.Windows.Forms.TextBox();
			this.SaveButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// RoleNameLabel
			// 
			this.RoleNameLabel.Location = new System.Drawing.Point(9, 15);
			this.RoleNameLabel.Name = "RoleNameLabel";
			this.RoleNameLabel.Size = new System.Drawing.Size(120, 17);
			this.RoleNameLabel.Tag = "Lng=1661;";
			this.RoleNameLabel.Text = "Role name";
			// 
			// RoleNameTextBox
			// 
			this.RoleNameTextBox.Location = new System.Drawing.Point(135, 12);
			this.RoleNameTextBox.MaxLength = 100;
			this.RoleNameTextBox.Name = "RoleNameTextBox";
			this.RoleNameTextBox.Size = new System.Drawing.Size(240, 20);
			this.RoleNameTextBox.TabIndex = 0;
			this.RoleNameTextBox.TextChanged += new System.EventHandler(this.RoleNameTextBox_TextChanged);
			// 
			// SaveButton
			// 
			this.SaveButton.Location = new System.Drawing.Point(225, 46);
			this.SaveButton.Name = "SaveButton";
			this.SaveButton.Size = new System.Drawing.Size(72, 24);
			this.SaveButton.TabIndex = 1;
			this.SaveButton.Tag = "Lng=1;";
			this.SaveButton.Text = "Save";
			this.SaveButton.Click += new System.EventHandler(this.SaveButton_Click);
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.Location = new System.Drawing.Point(303, 46);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(72, 24);
			this.CancelUIButton.TabIndex = 2;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			this.CancelUIButton.Click += new System.EventHandler(this.CancelUIButton_Click);
			// 
			// RoleForm
			// 
			this.AcceptButton = this.SaveButton;
			this.ClientSize = new System.Drawing.Size(387, 82);
			this.Controls.Add(this.RoleNameLabel);
			this.Controls.Add(this.RoleNameTextBox);
			this.Controls.Add(this.SaveButton);
			this.Controls.Add(this.CancelUIButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "RoleForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=1670;";
			this.Text = "Role";
			this.Load += new System.EventHandler(this.RoleForm_Load);
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.RoleForm_FormClosing);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
