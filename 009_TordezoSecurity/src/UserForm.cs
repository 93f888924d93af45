/*
 * Provides a modal dialog that creates or edits one row of the DynaUsers table. The row is either
 * a Windows account picked through the security browser or a locally authenticated account with a
 * hashed password. An empty RecordGuid puts the form in add mode. A non-empty one makes Load read
 * the row, lock the identity fields and fill the controls. Every edit handler sets a shared dirty
 * flag that enables Save and triggers a save prompt on close. Saving validates the input, runs an
 * INSERT or UPDATE on Connection, then passes the Administrator check box state to the power-user
 * permission, so Connection must be assigned before loading an existing user or saving.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using Tordezo.Foundation;
using NorriTo;

namespace Tordezo.Security
{
	#region Enum

	/// <summary>
	/// Sort order, entity, role, user and permission enums are declared alongside the form; the
	/// form itself works with EvmeVio.UserTypeEnum.
	/// </summary>
	public enum SortType
	{
		ByName,
		ByType
	}

	public enum EntityType
	{
		User,
		Role
	}

	public enum RoleType
	{
		User,
		System,
		SystemDefault
	}

	public enum UserType
	{
		NTUser,
		TordezoUser
	}

	public enum PermissionSelection
	{
		Inherited,
		Allow,
		Deny
	}
	#endregion

	public class UserForm : Form
	{
		#region Constructor

        /// <summary>
        /// Empty means add mode (see IsAddMode); after a successful save it holds the saved row's
        /// guid, so later saves update that row.
        /// </summary>
        private string _recordGuid = string.Empty;
		/// <summary>
		/// GUID of the Windows account chosen with BrowseButton, used as the new row's key when
		/// adding a Windows-authenticated user; it stays empty if nothing was browsed.
		/// </summary>
		private string _recordNTGuid = string.Empty;
		#endregion

		#region Private Variables

		/// <summary>
		/// Type read from the row or from the browsed Windows object; SetPowerUserState checks it
		/// to block admin rights for NT groups.
		/// </summary>
		private EvmeVio.UserTypeEnum _userType;
		private IDbConnection _connection;
		/// <summary>
		/// True when the password boxes must be validated and written: set in add mode for local
		/// authentication and after a change through the link, cleared by choosing Windows
		/// authentication.
		/// </summary>
		private bool _checkPassword;
		/// <summary>
		/// Dirty flag set by every edit handler; it enables SaveButton and makes CanCloseForm ask
		/// before closing.
		/// </summary>
		private bool _dataChanged;
		private System.ComponentModel.IContainer components;
		private Button SaveButton;
		private Button CancelUIButton;
		private TextBox DisplayNameTextBox;
		private TextBox UserNameTextBox;
		private Label RoleNameLabel;
		private Label label1;
		private GroupBox groupBox1;
		private CheckBox AdministratorCheckBox;
		private GroupBox groupBox2;
		private TextBox ConfirmPasswordTextBox;
		private TextBox PasswordTextBox;
		private Label confirmPasswordLabel;
		private Label label2;
		private RadioButton TordezoAuthRadioButton;
		private RadioButton WindowsAuthRadioButton;
		private GroupBox groupBox3;
		private TextBox EmailTextBox;
		private Label label4;
		private LinkLabel ChangePasswordLinkLabel;
		private Button BrowseButton;
		private Panel panel1;
		private Label label3;
		private Label AdminFeeNoteLabel;
		#endregion

		#region Public Properties

		//----------------------------------------------------
		// RecordGuid Property
		// 
		// Get/Let
		//----------------------------------------------------
		public string RecordGuid
		{
			get { return this._recordGuid; }
			set { this._recordGuid = value; }
		}

		//----------------------------------------------------
		// Connection Property
		// 
		// Get/Let
		//----------------------------------------------------
		public IDbConnection Connection
		{
			get { return this._connection; }
			set { this._connection = value; }
		}

		#endregion

		#region Destructor
		#endregion

		#region Constructor

		public UserForm()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// _dataChanged is still false here, so Save starts disabled.
			SetButtonsState();
		}

		#endregion

		#region Private Methods

		//----------------------------------------------------
		// SaveButton_Click Event
		// 
		// Saves the changes to the database.
		//----------------------------------------------------
		private void SaveButton_Click(object sender, System.EventArgs e)
		{
			// Close raises FormClosing, whose call to CanCloseForm finds _dataChanged cleared by
			// the save and so keeps this Yes result instead of replacing it with No.
			if(SaveChanges())
			{
				this.DialogResult = DialogResult.Yes;
				this.Close();
			}
		}


		//----------------------------------------------------
		// SaveChanges() Event
		// 
		// Saves the changes to the database.
		//----------------------------------------------------
		private bool SaveChanges()
		{
			// Returns true only when validation passes and the statement affects at least one row;
			// a zero-row result leaves _dataChanged and the record guid unchanged, and database
			// exceptions are not caught here.
			string sqlStmt = "";
			string fields = "";
			string values = "";
			IDbCommand cmd;
			string guid;
			bool res = false;

			if(ValidateUser())
			{
				cmd = Connection.CreateCommand();
				cmd.CommandType = CommandType.Text;

                if (IsAddMode())
                {
                    if (WindowsAuthRadioButton.Checked)
                    {
                        // Comes from BrowseButton; the Windows radio handler clears and disables
                        // the user name box, so validation fails unless a browse filled it.
                        guid = _recordNTGuid;
                    }
                    else
                    {
                         guid = Guid.NewGuid().ToString();
                    }
                    fields = "UserGUID,UserName,DisplayName,Email,UserType";
                    // values lists one item fewer than fields; the UserType number is appended in
                    // the branch below, before @Password when there is one, so columns and values
                    // line up by position.
                    values = "@UserGUID,@UserName,@DisplayName,@Email";
                    AddParameter(cmd, "@UserGUID", guid);
                    AddParameter(cmd, "@UserName", this.UserNameTextBox.Text);
                    AddParameter(cmd, "@DisplayName", this.DisplayNameTextBox.Text);
                    AddParameter(cmd, "@Email", this.EmailTextBox.Text);

                    if (TordezoAuthRadioButton.Checked == true)
                    {
                        fields += ",[Password]";
                        values += ("," + Convert.ToInt32(EvmeVio.UserTypeEnum.utTordezo) + ",@Password");

                        IDbDataParameter param = cmd.CreateParameter();
                        param.DbType = DbType.Binary;
                        // The hash input depends on the user name as well as the password, so the
                        // stored bytes change if either changes.
                        param.Value = this.GetPassword(this.PasswordTextBox.Text, this.UserNameTextBox.Text);
                        param.ParameterName = "@Password";
                        param.Direction = System.Data.ParameterDirection.Input;
                        param.SourceVersion = DataRowVersion.Default;
                        param.SourceColumn = "[Password]";
                        cmd.Parameters.Add(param);
                    }
                    else
                    {
                        // Windows users store no password, so only the UserType number is
                        // appended.
                        values += "," + Convert.ToInt32(EvmeVio.UserTypeEnum.utNTUser);
                    }

                    sqlStmt = "INSERT INTO DynaUsers (" + fields + ") VALUES (" + values + ")";
                }
                else
                {
                    guid = this._recordGuid;
                    // UserGUID and UserType are never updated; the user name box is disabled in
                    // edit mode, so the name used in the password hash stays the same.
                    sqlStmt = "UPDATE DynaUsers SET UserName = @UserName, DisplayName = @DisplayName, Email = @Email ";
                    AddParameter(cmd, "@UserName", this.UserNameTextBox.Text);
                    AddParameter(cmd, "@DisplayName", this.DisplayNameTextBox.Text);
                    AddParameter(cmd, "@Email", this.EmailTextBox.Text);
                    // The password is rewritten only after the change-password link set
                    // _checkPassword; otherwise the eight asterisks shown in the box are never
                    // saved.
                    if (TordezoAuthRadioButton.Checked == true && this._checkPassword)
                    {
                        sqlStmt += ",[Password] = @Password ";
                        IDbDataParameter param = cmd.CreateParameter();
                        param.DbType = DbType.Binary;
                        param.Value = this.GetPassword(this.PasswordTextBox.Text, this.UserNameTextBox.Text);
                        param.ParameterName = "@Password";
                        cmd.Parameters.Add(param);
                    }

                    sqlStmt += "WHERE UserGUID = @UserGUID";
                    AddParameter(cmd, "@UserGUID", guid);
                }

                cmd.CommandText = sqlStmt;

                if (cmd.ExecuteNonQuery() > 0)
                {
                    // Runs only after the row is written, with the guid of the new or edited row,
                    // and passes the current check box state whether checked or not.
                    Tordezo.Foundation.Instances.Application.Security.SetSystemAccess(Tordezo.Foundation.Instances.Application.Security.PERMISSION_POWER_USER, AdministratorCheckBox.Checked, guid);
                    // Storing the saved guid moves the form into edit mode for any further save.
                    _recordGuid = guid;
                    this._dataChanged = false;
                    res = true;
                }
			}
			return res;
		}

		//--------------------------------------------------
		// AddParameter() Sub
		// 
		//--------------------------------------------------
		private static void AddParameter(IDbCommand cmd, string name, object value)
		{
			IDbDataParameter param = cmd.CreateParameter();
			param.ParameterName = name;
			// A null value is sent as DBNull.Value, the ADO.NET marker for a database NULL.
			param.Value = value ?? DBNull.Value;
			cmd.Parameters.Add(param);
		}

		//--------------------------------------------------
		// ValidateUser() Function
		// 
		//--------------------------------------------------
		private bool ValidateUser()
		{
			// Checks run in a fixed order and stop at the first failure, which shows a message and
			// focuses the offending box; names that are only whitespace count as empty.
			if (string.Compare(UserNameTextBox.Text.Trim(), string.Empty) == 0)
			{
                        MessageBox.Show(Lang.GetText(Lang.MustEnterUsername, "Foundation"),
							Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				UserNameTextBox.Focus();
				return false;
			}

			if (string.Compare(DisplayNameTextBox.Text.Trim(), string.Empty) == 0)
			{
                        MessageBox.Show(Lang.GetText(Lang.MustEnterFullName, "Foundation"),
							Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				DisplayNameTextBox.Focus();
				return false;
			}

            // Make sure the username does not already exist.
            if (Common.UserExists(this._recordGuid, this.UserNameTextBox.Text, this._connection))
            {
                MessageBox.Show(Lang.GetText(Lang.UserAlreadyExists, "Foundation"),
                    Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                UserNameTextBox.Focus();
                return false;
            }

            if (TordezoAuthRadioButton.Checked == true)
            {
                // Only letters, digits and underscore are allowed for local accounts; the * would
                // also match an empty name, but empty names were rejected above, and Windows names
                // skip this check.
                Regex regex = new Regex(@"^[a-zA-Z0-9_]*$");

                if (!regex.IsMatch(UserNameTextBox.Text))
                {
                    MessageBox.Show(Lang.GetText(Lang.InvalidUsername, "Foundation"),
                        Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk); UserNameTextBox.Focus();
                    return false;
                }

                // Password rules apply only when _checkPassword is set, so editing an existing
                // local user without using the change link needs no password.
                if (_checkPassword)
                {
                    if (string.Compare(PasswordTextBox.Text, string.Empty) == 0)
                    {
                        MessageBox.Show(Lang.GetText(Lang.MustEnterPassword, "Foundation"),
                            Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        PasswordTextBox.Focus();
                        return false;
                    }
                    // The two boxes must match exactly; the first mismatch refocuses the password
                    // box, not the confirmation.
                    if (string.Compare(PasswordTextBox.Text, ConfirmPasswordTextBox.Text) != 0)
                    {
                        MessageBox.Show(Lang.GetText(Lang.NewAndConfirmationPasswordAreDifferent, "Foundation"),
                            Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        PasswordTextBox.Focus();
                        return false;
                    }
                }
            }
			return true;
		}

		//--------------------------------------------------
		// SetButtonState() Sub
		// 
		//--------------------------------------------------
		private void SetButtonsState()
		{
			// Cancel stays enabled at all times because closing is guarded by CanCloseForm
			// instead.
			this.SaveButton.Enabled = this._dataChanged;
			this.CancelUIButton.Enabled = true;
		}


		//----------------------------------------------------
		// CancelUIButton_Click Event
		// 
		// Closes the form
		//----------------------------------------------------
		private void CancelUIButton_Click(object sender, System.EventArgs e)
		{
			// Close raises FormClosing, which calls CanCloseForm again; by then the answer has
			// either saved or cleared _dataChanged, so the user is not asked twice.
			if(CanCloseForm())
			{
				this.Close();
			}
		}

		//----------------------------------------------------
		// Form_Load() Event
		// 
		//----------------------------------------------------
		private void UserForm_Load(object sender, System.EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");
			if(!IsAddMode())
			{
				IDbCommand cmd = Connection.CreateCommand();

				cmd.CommandText = "SELECT * FROM DynaUsers WHERE UserGUID = @UserGUID";
				AddParameter(cmd, "@UserGUID", this._recordGuid);
				cmd.CommandType = CommandType.Text;

				using(IDataReader rsUser = cmd.ExecuteReader())
				{
					//Not enabled for Update
					this.UserNameTextBox.Enabled = false;
					// Identity fields stay locked while editing: the user name, authentication
					// type and Windows account of an existing row cannot change.
					this.BrowseButton.Enabled = false;
					this.TordezoAuthRadioButton.Enabled = false;
					this.WindowsAuthRadioButton.Enabled = false;
					if(rsUser.Read())
					{
						// Checking a radio button below raises its CheckedChanged handler; for the
						// local one in edit mode that shows a masked placeholder, hides the
						// confirmation box and shows the change-password link.
						this._userType = (EvmeVio.UserTypeEnum)rsUser["UserType"];
						if(this._userType == EvmeVio.UserTypeEnum.utTordezo)
						{
							this.TordezoAuthRadioButton.Checked = true;
						}
						else if(this._userType == EvmeVio.UserTypeEnum.utNTGroup || this._userType == EvmeVio.UserTypeEnum.utNTUser)
						{
							this.WindowsAuthRadioButton.Checked = true;
						}
						// The guid is re-read from the row, so _recordGuid takes the database's
						// string form of it.
						_recordGuid = rsUser["UserGUID"].ToString();
						this.UserNameTextBox.Text = rsUser["UserName"].ToString();
						this.DisplayNameTextBox.Text = rsUser["DisplayName"].ToString();
						this.EmailTextBox.Text = rsUser["Email"].ToString();
					}
				}
				// Set admin checkbox state
				this.AdministratorCheckBox.Checked = Common.IsPowerUser(this._recordGuid, this._connection);
                this.BrowseButton.Enabled = false;
				// Example: if this user is the only power user, the box is checked and the count
				// is 1, so the box is disabled and the role cannot be removed.
				this.AdministratorCheckBox.Enabled = (/* Do not change if existing power user */ 
					 (!this.AdministratorCheckBox.Checked) ||

					 (/* Allow change only if more than one admin */
						Common.GetPowerUsersCount(this._connection) > 1));

			}
			else
			{
				// In add mode the admin box is set first, then local authentication is chosen; its
				// handler enables the password boxes and sets _checkPassword.
				SetPowerUserState();
				TordezoAuthRadioButton.Checked = true;
			}
			// The radio and text handlers fired during loading set _dataChanged; it is cleared
			// here so an untouched form closes without a save prompt.
			this._dataChanged = false;
			SetButtonsState();
		}


		//----------------------------------------------------
		// FormClosing() Event
		// 
		// Prevents the form from closing if errors occured
		//----------------------------------------------------
		private void UserForm_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Runs for every close, including the title-bar button; cancelling the event keeps the
			// form open when the user picks Cancel or the save fails.
			e.Cancel = !CanCloseForm();
		}

		//--------------------------------------------------
		// CanCloseForm() Function
		// 
		//--------------------------------------------------
		private bool CanCloseForm()
		{
			// Yes saves and allows closing only on success; No discards changes and clears
			// _dataChanged so the next pass here does not ask again; Cancel keeps the form open.
			if (this._dataChanged)
			{
                switch (MessageBox.Show(Lang.GetText(Lang.SaveYouChanges, "Foundation"),
						Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question))
				{
					case DialogResult.Yes:
						if (SaveChanges())
						{
							this.DialogResult = DialogResult.Yes;
							return true;
						}
						else
						{
							return false;
						}
					case DialogResult.No:
						this._dataChanged = false;
						this.DialogResult = DialogResult.No;
						return true;
					default:	// Cancel
						return false;
				}
			}
			else
			{
				// Even if the data did not change, we do not want no result but rather "No".
				if(this.DialogResult==DialogResult.None)
				{
					this.DialogResult = DialogResult.No;
				}
				return true;
			}
		}

		//--------------------------------------------------
		// SetPowerUserState() Function
		// 
		//--------------------------------------------------
		private void SetPowerUserState()
		{
			// Set administrator checkbox state first

            if (this._userType == EvmeVio.UserTypeEnum.utNTGroup)
			{
				// Do not allow administrator privileges for NT groups.
				AdministratorCheckBox.Enabled = false;
				AdministratorCheckBox.Checked = false;
			}
			else
			{
				// Grant the admin rights by default only if there is no user yet.
				int cnt = Common.GetUsersCount(this._connection);
				// Example: with no users yet cnt is 0, so the first user added is checked as
				// administrator and the box is disabled in add mode; with any users it starts
				// unchecked and enabled.
				bool adminEnabled = (cnt == 0);

				AdministratorCheckBox.Checked = adminEnabled; 
				AdministratorCheckBox.Enabled = (adminEnabled == false || IsAddMode() == false);
			}
		}

		//--------------------------------------------------
		// IsAddMode() Function
		//
		//--------------------------------------------------
		private bool IsAddMode()
		{
			// Compares with the empty string, so a null RecordGuid does not count as add mode.
			return (string.Compare(_recordGuid, string.Empty) == 0);
		}


		//----------------------------------------------------
		// WindowsAuthRadioButton_CheckedChanged() Event
		// 
		//----------------------------------------------------
		private void WindowsAuthRadioButton_CheckedChanged(object sender, System.EventArgs e)
		{
			// CheckedChanged also fires when a button is unchecked, so this runs on either
			// transition; the user name is cleared because a Windows name comes from BrowseButton.
			this._checkPassword = false;
			PasswordTextBox.Enabled = false;
			ConfirmPasswordTextBox.Enabled = false;

			UserNameTextBox.Text = string.Empty;
			UserNameTextBox.Enabled = false;
            
			_dataChanged = true;
			this.SetButtonsState();
		}

		//----------------------------------------------------
		// TordezoAuthRadioButton_CheckedChanged() Event
		// 
		//----------------------------------------------------
		private void TordezoAuthRadioButton_CheckedChanged(object sender, System.EventArgs e)
		{
			// In add mode this resets the form for a fresh local account; in edit mode it only
			// shows eight asterisks as a placeholder and offers the change-password link.
			if(IsAddMode())
			{
				PasswordTextBox.Enabled = true;
				ConfirmPasswordTextBox.Enabled = true;
				this.UserNameTextBox.Enabled = true;
				this._checkPassword = true;
				this.UserNameTextBox.Text = string.Empty;
				this._userType = EvmeVio.UserTypeEnum.utTordezo;
			}
			else
			{
				PasswordTextBox.Text = new string('*', 8);
				PasswordTextBox.Enabled = false;
				ConfirmPasswordTextBox.Visible = false;
				confirmPasswordLabel.Visible = false;
				ChangePasswordLinkLabel.Visible = true;
			}
			this._dataChanged = true;
			SetButtonsState();
		}

		//--------------------------------------------------
		// GetPassword() Function
		// 
		//--------------------------------------------------
		private Byte[] GetPassword(string Password, string Username)
		{
			// Both strings are uppercased before encryption, so 'Secret' and 'SECRET' give the
			// same bytes; the encrypted text is then hashed, and any check of a stored password
			// must apply the same steps.
			Byte[] Result;

			CHash objHash = new CHashClass();
			CEncrypt objENC = new CEncryptClass();

			Result = objHash.HashText(objENC.EncryptData(Password.ToUpper(), Username.ToUpper(), false, true));

			return Result;
		}

		//----------------------------------------------------
		// UserNameTextBox_Leave() Event
		// 
		//----------------------------------------------------
		private void UserNameTextBox_Leave(object sender, System.EventArgs e)
		{
			// Fills the display name from the user name only while it is empty, so a typed display
			// name is never overwritten.
			if(string.Compare(this.DisplayNameTextBox.Text, string.Empty) == 0)
			{
				this.DisplayNameTextBox.Text = this.UserNameTextBox.Text;
			}
		}

		//----------------------------------------------------
		// BrowseButton_Click Event
		// 
		//----------------------------------------------------
		private void BrowseButton_Click(object sender, System.EventArgs e)
		{
			RalleRix.CUsers users;

			// A null result or an empty collection leaves the form unchanged.
			users = Tordezo.Foundation.Instances.Application.Security.ShowWindowsObjects(this.Handle.ToInt32(), false);

			if (users != null)
			{
				if (users.Count > 0)
				{
					// The radio change comes first because its handler clears the user name, and
					// the fields are filled after it; only the entry at index 1 is read.
					this.WindowsAuthRadioButton.Checked = true;
					this.UserNameTextBox.Text = users[1].UserName;
					this.DisplayNameTextBox.Text = users[1].DisplayName;
					this.EmailTextBox.Text = users[1].Email;
					this._recordNTGuid = users[1].GUID;
					// Assigned after the radio change so the browsed type replaces any value set
					// by the radio handlers; SetPowerUserState then re-evaluates the admin box,
					// disabling it for an NT group.
					this._userType = (EvmeVio.UserTypeEnum)users[1].UserType;
					this.SetPowerUserState();
				}
			}
		}

		//----------------------------------------------------
		// ChangePasswordLinkLabel_LinkClicked() Event
		// 
		//----------------------------------------------------
		private void ChangePasswordLinkLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
		{
            ChangePasswordForm changePswdFrm = new ChangePasswordForm();
            if (changePswdFrm.ShowDialog() == DialogResult.OK)
            {
                // Both boxes get the new password so the confirmation check in ValidateUser
                // passes, and _checkPassword makes SaveChanges write it.
                PasswordTextBox.Text = changePswdFrm.NewPassword;
                ConfirmPasswordTextBox.Text = PasswordTextBox.Text;
                _checkPassword = true;
            }
            // Disposed whether or not the dialog was confirmed.
            changePswdFrm.Dispose();
		}


		//----------------------------------------------------
		// UserNameTextBox_TextChanged() Event
		// 
		//----------------------------------------------------
		private void UserNameTextBox_TextChanged(object sender, System.EventArgs e)
		{
			// Each edit handler below marks the form dirty and refreshes the Save button.
			this._dataChanged = true;
			SetButtonsState();
		}

		//----------------------------------------------------
		// DisplayNameTextBox_TextChanged() Event
		// 
		//----------------------------------------------------
		private void DisplayNameTextBox_TextChanged(object sender, System.EventArgs e)
		{
			this._dataChanged = true;
			SetButtonsState();
		}

		//----------------------------------------------------
		// PasswordTextBox_TextChanged() Event
		// 
		//----------------------------------------------------
		private void PasswordTextBox_TextChanged(object sender, System.EventArgs e)
		{
			this._dataChanged = true;
			SetButtonsState();
		}

		//----------------------------------------------------
		// ConfirmPasswordTextBox_TextChanged() Event
		// 
		//----------------------------------------------------
		private void ConfirmPasswordTextBox_TextChanged(object sender, System.EventArgs e)
		{
			this._dataChanged = true;
			SetButtonsState();
		}

		//----------------------------------------------------
		// EmailTextBox_TextChanged() Event
		// 
		//----------------------------------------------------
		private void EmailTextBox_TextChanged(object sender, System.EventArgs e)
		{
			this._dataChanged = true;
			SetButtonsState();
		}

		//----------------------------------------------------
		// AdministratorCheckBox_CheckedChanged() Event
		// 
		//----------------------------------------------------
		private void AdministratorCheckBox_CheckedChanged(object sender, System.EventArgs e)
		{
			// Also raised by the programmatic checks in Load and SetPowerUserState; Load clears
			// the flag afterwards.
			this._dataChanged = true;
			SetButtonsState();
		}
		#endregion

		#region Protected Methods
        /// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components holds designer-created components and is disposed only on an explicit
			// Dispose, not from the finalizer.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.SaveButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.DisplayNameTextBox = new System.Windows.Forms.TextBox();
			this.UserNameTextBox = new System.Windows.Forms.TextBox();
			this.RoleNameLabel = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.BrowseButton = new System.Windows.Forms.Button();
			this.AdministratorCheckBox = new System.Windows.Forms.CheckBox();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.ChangePasswordLinkLabel = new System.Windows.Forms.LinkLabel();
			this.ConfirmPasswordTextBox = new System.Windows.Forms.TextBox();
			this.PasswordTextBox = new System.Windows.Forms.TextBox();
			this.confirmPasswordLabel = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.TordezoAuthRadioButton = new System.Windows.Forms.RadioButton();
			this.WindowsAuthRadioButton = new System.Windows.Forms.RadioButton();
			this.groupBox3 = new System.Windows.Forms.GroupBox();
			this.EmailTextBox = new System.Windows.Forms.TextBox();
			this.label4 = new System.Windows.Forms.Label();
			this.panel1 = new System.Windows.Forms.Panel();
			this.label3 = new System.Windows.Forms.Label();
			this.AdminFeeNoteLabel = new System.Windows.Forms.Label();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.groupBox3.SuspendLayout();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// SaveButton
			// 
			this.SaveButton.Location = new System.Drawing.Point(302, 346);
			this.SaveButton.Name = "SaveButton";
			this.SaveButton.Size = new System.Drawing.Size(72, 24);
			this.SaveButton.TabIndex = 10;
			this.SaveButton.Tag = "Lng=1;";
			this.SaveButton.Text = "Save";
			this.SaveButton.UseVisualStyleBackColor = true;
			this.SaveButton.Click += new System.EventHandler(this.SaveButton_Click);
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.Location = new System.Drawing.Point(380, 346);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(72, 24);
			this.CancelUIButton.TabIndex = 11;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			this.CancelUIButton.UseVisualStyleBackColor = true;
			this.CancelUIButton.Click += new System.EventHandler(this.CancelUIButton_Click);
			// 
			// DisplayNameTextBox
			// 
			this.DisplayNameTextBox.Location = new System.Drawing.Point(163, 49);
			this.DisplayNameTextBox.MaxLength = 128;
			this.DisplayNameTextBox.Name = "DisplayNameTextBox";
			this.DisplayNameTextBox.Size = new System.Drawing.Size(256, 20);
			this.DisplayNameTextBox.TabIndex = 2;
			this.DisplayNameTextBox.TextChanged += new System.EventHandler(this.DisplayNameTextBox_TextChanged);
			// 
			// UserNameTextBox
			// 
			this.UserNameTextBox.Location = new System.Drawing.Point(163, 23);
			this.UserNameTextBox.MaxLength = 128;
			this.UserNameTextBox.Name = "UserNameTextBox";
			this.UserNameTextBox.Size = new System.Drawing.Size(256, 20);
			this.UserNameTextBox.TabIndex = 1;
			this.UserNameTextBox.TextChanged += new System.EventHandler(this.UserNameTextBox_TextChanged);
			this.UserNameTextBox.Leave += new System.EventHandler(this.UserNameTextBox_Leave);
			// 
			// RoleNameLabel
			// 
			this.RoleNameLabel.Location = new System.Drawing.Point(9, 52);
			this.RoleNameLabel.Name = "RoleNameLabel";
			this.RoleNameLabel.Size = new System.Drawing.Size(148, 17);
			this.RoleNameLabel.TabIndex = 2;
			this.RoleNameLabel.Tag = "Lng=217;";
			this.RoleNameLabel.Text = "Nom Complet";
			this.RoleNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(9, 26);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(148, 17);
			this.label1.TabIndex = 4;
			this.label1.Tag = "Lng=122;";
			this.label1.Text = "Nom d\'usager";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.BrowseButton);
			this.groupBox1.Controls.Add(this.AdministratorCheckBox);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.UserNameTextBox);
			this.groupBox1.Controls.Add(this.DisplayNameTextBox);
			this.groupBox1.Controls.Add(this.RoleNameLabel);
			this.groupBox1.Location = new System.Drawing.Point(3, 90);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(449, 110);
			this.groupBox1.TabIndex = 5;
			this.groupBox1.TabStop = false;
			this.groupBox1.Tag = "Lng=1513;";
			this.groupBox1.Text = "Informations de base";
			// 
			// BrowseButton
			// 
			this.BrowseButton.Location = new System.Drawing.Point(420, 23);
			this.BrowseButton.Name = "BrowseButton";
			this.BrowseButton.Size = new System.Drawing.Size(19, 20);
			this.BrowseButton.TabIndex = 5;
			this.BrowseButton.Text = "...";
			this.BrowseButton.UseVisualStyleBackColor = true;
			this.BrowseButton.Click += new System.EventHandler(this.BrowseButton_Click);
			// 
			// AdministratorCheckBox
			// 
			this.AdministratorCheckBox.AutoSize = true;
			this.AdministratorCheckBox.Location = new System.Drawing.Point(163, 87);
			this.AdministratorCheckBox.Name = "AdministratorCheckBox";
			this.AdministratorCheckBox.Size = new System.Drawing.Size(92, 17);
			this.AdministratorCheckBox.TabIndex = 3;
			this.AdministratorCheckBox.Tag = "Lng=80;";
			this.AdministratorCheckBox.Text = "Administrateur";
			this.AdministratorCheckBox.UseVisualStyleBackColor = true;
			this.AdministratorCheckBox.CheckedChanged += new System.EventHandler(this.AdministratorCheckBox_CheckedChanged);
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.ChangePasswordLinkLabel);
			this.groupBox2.Controls.Add(this.ConfirmPasswordTextBox);
			this.groupBox2.Controls.Add(this.PasswordTextBox);
			this.groupBox2.Controls.Add(this.confirmPasswordLabel);
			this.groupBox2.Controls.Add(this.label2);
			this.groupBox2.Controls.Add(this.TordezoAuthRadioButton);
			this.groupBox2.Controls.Add(this.WindowsAuthRadioButton);
			this.groupBox2.Location = new System.Drawing.Point(3, 206);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(449, 74);
			this.groupBox2.TabIndex = 6;
			this.groupBox2.TabStop = false;
			this.groupBox2.Tag = "Lng=291;";
			this.groupBox2.Text = "Authentification";
			// 
			// ChangePasswordLinkLabel
			// 
			this.ChangePasswordLinkLabel.AutoSize = true;
			this.ChangePasswordLinkLabel.Location = new System.Drawing.Point(275, 50);
			this.ChangePasswordLinkLabel.Name = "ChangePasswordLinkLabel";
			this.ChangePasswordLinkLabel.Size = new System.Drawing.Size(93, 13);
			this.ChangePasswordLinkLabel.TabIndex = 8;
			this.ChangePasswordLinkLabel.TabStop = true;
			this.ChangePasswordLinkLabel.Tag = "Lng=158;";
			this.ChangePasswordLinkLabel.Text = "Change Password";
			this.ChangePasswordLinkLabel.Visible = false;
			this.ChangePasswordLinkLabel.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.ChangePasswordLinkLabel_LinkClicked);
			// 
			// ConfirmPasswordTextBox
			// 
			this.ConfirmPasswordTextBox.Location = new System.Drawing.Point(310, 46);
			this.ConfirmPasswordTextBox.MaxLength = 256;
			this.ConfirmPasswordTextBox.Name = "ConfirmPasswordTextBox";
			this.ConfirmPasswordTextBox.PasswordChar = '*';
			this.ConfirmPasswordTextBox.Size = new System.Drawing.Size(109, 20);
			this.ConfirmPasswordTextBox.TabIndex = 7;
			this.ConfirmPasswordTextBox.TextChanged += new System.EventHandler(this.ConfirmPasswordTextBox_TextChanged);
			// 
			// PasswordTextBox
			// 
			this.PasswordTextBox.Location = new System.Drawing.Point(310, 19);
			this.PasswordTextBox.MaxLength = 256;
			this.PasswordTextBox.Name = "PasswordTextBox";
			this.PasswordTextBox.PasswordChar = '*';
			this.PasswordTextBox.Size = new System.Drawing.Size(109, 20);
			this.PasswordTextBox.TabIndex = 6;
			this.PasswordTextBox.TextChanged += new System.EventHandler(this.PasswordTextBox_TextChanged);
			// 
			// confirmPasswordLabel
			// 
			this.confirmPasswordLabel.Location = new System.Drawing.Point(163, 48);
			this.confirmPasswordLabel.Name = "confirmPasswordLabel";
			this.confirmPasswordLabel.Size = new System.Drawing.Size(141, 15);
			this.confirmPasswordLabel.TabIndex = 3;
			this.confirmPasswordLabel.Tag = "Lng=161;";
			this.confirmPasswordLabel.Text = "Confirmation";
			this.confirmPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(166, 22);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(138, 17);
			this.label2.TabIndex = 2;
			this.label2.Tag = "Lng=146;";
			this.label2.Text = "Mot de passe";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// TordezoAuthRadioButton
			// 
			this.TordezoAuthRadioButton.AutoSize = true;
			this.TordezoAuthRadioButton.Location = new System.Drawing.Point(6, 46);
			this.TordezoAuthRadioButton.Name = "TordezoAuthRadioButton";
			this.TordezoAuthRadioButton.Size = new System.Drawing.Size(146, 17);
			this.TordezoAuthRadioButton.TabIndex = 5;
			this.TordezoAuthRadioButton.Tag = "Lng=148;";
			this.TordezoAuthRadioButton.Text = "Authentification Tordezo";
			this.TordezoAuthRadioButton.UseVisualStyleBackColor = true;
			this.TordezoAuthRadioButton.CheckedChanged += new System.EventHandler(this.TordezoAuthRadioButton_CheckedChanged);
			// 
			// WindowsAuthRadioButton
			// 
			this.WindowsAuthRadioButton.AutoSize = true;
			this.WindowsAuthRadioButton.Location = new System.Drawing.Point(6, 22);
			this.WindowsAuthRadioButton.Name = "WindowsAuthRadioButton";
			this.WindowsAuthRadioButton.Size = new System.Drawing.Size(145, 17);
			this.WindowsAuthRadioButton.TabIndex = 4;
			this.WindowsAuthRadioButton.Tag = "Lng=145;";
			this.WindowsAuthRadioButton.Text = "Authentification Windows";
			this.WindowsAuthRadioButton.UseVisualStyleBackColor = true;
			this.WindowsAuthRadioButton.CheckedChanged += new System.EventHandler(this.WindowsAuthRadioButton_CheckedChanged);
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.EmailTextBox);
			this.groupBox3.Controls.Add(this.label4);
			this.groupBox3.Location = new System.Drawing.Point(3, 286);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(449, 54);
			this.groupBox3.TabIndex = 7;
			this.groupBox3.TabStop = false;
			this.groupBox3.Tag = "Lng=582;";
			this.groupBox3.Text = "Informations supplémentaires";
			// 
			// EmailTextBox
			// 
			this.EmailTextBox.Location = new System.Drawing.Point(134, 21);
			this.EmailTextBox.MaxLength = 150;
			this.EmailTextBox.Name = "EmailTextBox";
			this.EmailTextBox.Size = new System.Drawing.Size(255, 20);
			this.EmailTextBox.TabIndex = 9;
			this.EmailTextBox.TextChanged += new System.EventHandler(this.EmailTextBox_TextChanged);
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(12, 24);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(116, 17);
			this.label4.TabIndex = 0;
			this.label4.Tag = "Lng=218;";
			this.label4.Text = "Courriel";
			this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.SystemColors.Info;
			this.panel1.Controls.Add(this.label3);
			this.panel1.Controls.Add(this.AdminFeeNoteLabel);
			this.panel1.Location = new System.Drawing.Point(1, 4);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(453, 82);
			this.panel1.TabIndex = 15;
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.BackColor = System.Drawing.SystemColors.Info;
			this.label3.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label3.Location = new System.Drawing.Point(3, 4);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(69, 13);
			this.label3.TabIndex = 15;
			this.label3.Text = "Important.";
			// 
			// AdminFeeNoteLabel
			// 
			this.AdminFeeNoteLabel.BackColor = System.Drawing.SystemColors.Info;
			this.AdminFeeNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.AdminFeeNoteLabel.Location = new System.Drawing.Point(5, 20);
			this.AdminFeeNoteLabel.Name = "AdminFeeNoteLabel";
			this.AdminFeeNoteLabel.Size = new System.Drawing.Size(445, 58);
			this.AdminFeeNoteLabel.TabIndex = 14;
			this.AdminFeeNoteLabel.Tag = "Lng=1630;";
			// 
			// UserForm
			// 
			this.AcceptButton = this.SaveButton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(456, 377);
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.CancelUIButton);
			this.Controls.Add(this.SaveButton);
			this.Controls.Add(this.panel1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "UserForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=268;";
			this.Text = "Usager";
			this.Load += new System.EventHandler(this.UserForm_Load);
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.UserForm_FormClosing);
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.groupBox2.ResumeLayout(false);
			this.groupBox2.PerformLayout();
			this.groupBox3.ResumeLayout(false);
			this.groupBox3.PerformLayout();
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			this.ResumeLayout(false);

               
        }
		#endregion
    }
}
