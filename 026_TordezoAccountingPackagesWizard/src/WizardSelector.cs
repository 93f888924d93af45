/*
 * A fixed-size dialog offering three radio choices plus OK and Cancel. Install starts checked, so
 * Type reads Install unless the user picks another button. Enter and Escape work through
 * AcceptButton and CancelButton. On load, the form is passed with Lang.Project to
 * Tordezo.Foundation.Utils.InitializeForm.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// Asks which package wizard to run: create or edit a package (developers) or install one.
	/// OK closes it with the choice in Type.
	/// </summary>
	[ComVisible(false)]
	public class WizardSelector : Form
	{
		public enum WizardType
		{
			None,
			Create,
			Edit,
			Install
		}

		private RadioButton CreateRadioButton;
		private RadioButton EditRadioButton;
		private RadioButton InstallRadioButton;
		private Button OKUIButton;
		private Button CancelUIButton;

		public WizardSelector()
		{
			InitializeComponent();
		}

		/// <summary>
		/// The buttons are tested in the order Create, Edit, Install, and the first checked one
		/// wins. None comes back only when no button is checked.
		/// </summary>
		public WizardType Type
		{
			get
			{
				if (CreateRadioButton.Checked) return WizardType.Create;
				if (EditRadioButton.Checked) return WizardType.Edit;
				if (InstallRadioButton.Checked) return WizardType.Install;
				return WizardType.None;
			}
		}

		private void WizardSelector_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, Lang.Project);
		}

		private void InitializeComponent()
		{
			this.CreateRadioButton = new System.Windows.Forms.RadioButton();
			this.EditRadioButton = new System.Windows.Forms.RadioButton();
			this.InstallRadioButton = new System.Windows.Forms.RadioButton();
			this.OKUIButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// CreateRadioButton
			// 
			this.CreateRadioButton.Location = new System.Drawing.Point(16, 12);
			this.CreateRadioButton.Name = "CreateRadioButton";
			this.CreateRadioButton.Size = new System.Drawing.Size(280, 20);
			this.CreateRadioButton.TabIndex = 0;
			this.CreateRadioButton.Text = "Create a package";
			// 
			// EditRadioButton
			// 
			this.EditRadioButton.Location = new System.Drawing.Point(16, 38);
			this.EditRadioButton.Name = "EditRadioButton";
			this.EditRadioButton.Size = new System.Drawing.Size(280, 20);
			this.EditRadioButton.TabIndex = 1;
			this.EditRadioButton.Text = "Edit a package";
			// 
			// InstallRadioButton
			// 
			this.InstallRadioButton.Checked = true;
			this.InstallRadioButton.Location = new System.Drawing.Point(16, 64);
			this.InstallRadioButton.Name = "InstallRadioButton";
			this.InstallRadioButton.Size = new System.Drawing.Size(280, 20);
			this.InstallRadioButton.TabIndex = 2;
			this.InstallRadioButton.TabStop = true;
			this.InstallRadioButton.Text = "Install a package";
			// 
			// OKUIButton
			// 
			this.OKUIButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKUIButton.Location = new System.Drawing.Point(140, 98);
			this.OKUIButton.Name = "OKUIButton";
			this.OKUIButton.Size = new System.Drawing.Size(75, 23);
			this.OKUIButton.TabIndex = 3;
			this.OKUIButton.Tag = "Lng=1;";
			this.OKUIButton.Text = "OK";
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelUIButton.Location = new System.Drawing.Point(221, 98);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(75, 23);
			this.CancelUIButton.TabIndex = 4;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			// 
			// WizardSelector
			// 
			this.AcceptButton = this.OKUIButton;
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(308, 133);
			this.Controls.Add(this.CreateRadioButton);
			this.Controls.Add(this.EditRadioButton);
			this.Controls.Add(this.InstallRadioButton);
			this.Controls.Add(this.OKUIButton);
			this.Controls.Add(this.CancelUIButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "WizardSelector";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=1086;";
			this.Text = "Tordezo Package";
			this.Load += new System.EventHandler(this.WizardSelector_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
