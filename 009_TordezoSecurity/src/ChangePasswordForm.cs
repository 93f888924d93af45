/*
 * A modal dialog whose OK button sets DialogResult only from code, after the checks pass. Cancel
 * and the Escape key close it through the Cancel button's own DialogResult.
 */
using System;
using System.Windows.Forms;

namespace Tordezo.Security
{
	/// <summary>
	/// Asks for a new password twice. OK closes it only when the password is not empty and both
	/// entries match; the caller reads NewPassword afterwards.
	/// </summary>
	public class ChangePasswordForm : Form
	{
		private Label PasswordLabel;
		private Label ConfirmPasswordLabel;
		private TextBox PasswordTextBox;
		private TextBox ConfirmPasswordTextBox;
		private Button OKUIButton;
		private Button CancelUIButton;

		public ChangePasswordForm()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Reads the first box live, so it only has meaning once the dialog has closed with OK.
		/// </summary>
		public string NewPassword
		{
			get { return PasswordTextBox.Text; }
		}

		private void ChangePasswordForm_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, "Foundation");
		}

		private void OKUIButton_Click(object sender, EventArgs e)
		{
			// Emptiness is checked before the match, so two empty boxes report the missing
			// password rather than a mismatch.
			if (PasswordTextBox.Text.Length == 0)
			{
				MessageBox.Show(Lang.GetText(Lang.MustEnterPassword, Lang.FoundationProject),
					Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				PasswordTextBox.Focus();
				return;
			}
			// The comparison is case-sensitive, so "Abc" and "abc" count as different.
			if (string.Compare(PasswordTextBox.Text, ConfirmPasswordTextBox.Text) != 0)
			{
				MessageBox.Show(Lang.GetText(Lang.NewAndConfirmationPasswordAreDifferent, Lang.FoundationProject),
					Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				PasswordTextBox.Focus();
				return;
			}
			DialogResult = DialogResult.OK;
			Close();
		}

		private void InitializeComponent()
		{
			this.PasswordLabel = new System.Windows.Forms.Label();
			this.ConfirmPasswordLabel = new System.Windows.Forms.Label();
			this.PasswordTextBox = new System.Windows.Forms.TextBox();
			this.ConfirmPasswordTextBox = new System.Windows.Forms.TextBox();
			this.OKUIButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// PasswordLabel
			// 
			this.PasswordLabel.Location = new System.Drawing.Point(12, 15);
			this.PasswordLabel.Name = "PasswordLabel";
			this.PasswordLabel.Size = new System.Drawing.Size(140, 17);
			this.PasswordLabel.Tag = "Lng=146;";
			this.PasswordLabel.Text = "Password";
			// 
			// ConfirmPasswordLabel
			// 
			this.ConfirmPasswordLabel.Location = new System.Drawing.Point(12, 41);
			this.ConfirmPasswordLabel.Name = "ConfirmPasswordLabel";
			this.ConfirmPasswordLabel.Size = new System.Drawing.Size(140, 17);
			this.ConfirmPasswordLabel.Tag = "Lng=161;";
			this.ConfirmPasswordLabel.Text = "Confirm password";
			// 
			// PasswordTextBox
			// 
			this.PasswordTextBox.Location = new System.Drawing.Point(158, 12);
			this.PasswordTextBox.Name = "PasswordTextBox";
			this.PasswordTextBox.PasswordChar = '*';
			this.PasswordTextBox.Size = new System.Drawing.Size(150, 20);
			this.PasswordTextBox.TabIndex = 0;
			// 
			// ConfirmPasswordTextBox
			// 
			this.ConfirmPasswordTextBox.Location = new System.Drawing.Point(158, 38);
			this.ConfirmPasswordTextBox.Name = "ConfirmPasswordTextBox";
			this.ConfirmPasswordTextBox.PasswordChar = '*';
			this.ConfirmPasswordTextBox.Size = new System.Drawing.Size(150, 20);
			this.ConfirmPasswordTextBox.TabIndex = 1;
			// 
			// OKUIButton
			// 
			this.OKUIButton.Location = new System.Drawing.Point(158, 72);
			this.OKUIButton.Name = "OKUIButton";
			this.OKUIButton.Size = new System.Drawing.Size(72, 24);
			this.OKUIButton.TabIndex = 2;
			this.OKUIButton.Tag = "Lng=1;";
			this.OKUIButton.Text = "OK";
			this.OKUIButton.Click += new System.EventHandler(this.OKUIButton_Click);
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelUIButton.Location = new System.Drawing.Point(236, 72);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(72, 24);
			this.CancelUIButton.TabIndex = 3;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			// 
			// ChangePasswordForm
			// 
			this.AcceptButton = this.OKUIButton;
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(322, 108);
			this.Controls.Add(this.PasswordLabel);
			this.Controls.Add(this.ConfirmPasswordLabel);
			this.Controls.Add(this.PasswordTextBox);
			this.Controls.Add(this.ConfirmPasswordTextBox);
			this.Controls.Add(this.OKUIButton);
			this.Controls.Add(this.CancelUIButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "ChangePasswordForm";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=158;";
			this.Text = "Change password";
			this.Load += new System.EventHandler(this.ChangePasswordForm_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
