/*
 * A modal dialog collects the path of a package file, either typed in or picked with a browse
 * dialog. OK is enabled only while that path names an existing file. OK and Cancel close the form
 * through their DialogResult.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Tordezo.Accounting.Packages.Wizard
{
	/// <summary>
	/// Asks for the package file to install. OK is offered once the path names an existing file;
	/// the caller reads Path afterwards.
	/// </summary>
	[ComVisible(false)]
	public class PackageSelector : Form
	{
		private Label PathLabel;
		private TextBox PathTextBox;
		private Button BrowseButton;
		private Button OKUIButton;
		private Button CancelUIButton;

		public PackageSelector()
		{
			InitializeComponent();
		}

		public string Path
		{
			get { return PathTextBox.Text; }
		}

		private void PackageSelector_Load(object sender, EventArgs e)
		{
			Tordezo.Foundation.Utils.InitializeForm(this, Lang.Project);
			PathLabel.Text = Lang.GetText(Lang.SelectPackageFromFile);
			// TextChanged does not fire for the empty starting text, so the handler is called here
			// to set OK's first state; with an empty box, File.Exists is false and OK starts
			// disabled.
			PathTextBox_TextChanged(sender, e);
		}

		private void BrowseButton_Click(object sender, EventArgs e)
		{
			using (OpenFileDialog dialog = new OpenFileDialog())
			{
				dialog.DefaultExt = "pkg";
				dialog.Filter = Lang.GetText(Lang.TordezoPackage) + " (*.pkg)|*.pkg";
				dialog.Multiselect = false;
				dialog.Title = Tordezo.Foundation.Instances.Application.Title;
				if (dialog.ShowDialog(this) == DialogResult.OK)
					PathTextBox.Text = dialog.FileName;
			}
		}

		private void PathTextBox_TextChanged(object sender, EventArgs e)
		{
			// File.Exists is false for an empty path, an invalid path or a directory, so any of
			// these keeps OK disabled.
			OKUIButton.Enabled = File.Exists(PathTextBox.Text);
		}

		private void InitializeComponent()
		{
			this.PathLabel = new System.Windows.Forms.Label();
			this.PathTextBox = new System.Windows.Forms.TextBox();
			this.BrowseButton = new System.Windows.Forms.Button();
			this.OKUIButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// PathLabel
			// 
			this.PathLabel.Location = new System.Drawing.Point(12, 12);
			this.PathLabel.Name = "PathLabel";
			this.PathLabel.Size = new System.Drawing.Size(400, 17);
			// 
			// PathTextBox
			// 
			this.PathTextBox.Location = new System.Drawing.Point(12, 34);
			this.PathTextBox.Name = "PathTextBox";
			this.PathTextBox.Size = new System.Drawing.Size(370, 20);
			this.PathTextBox.TabIndex = 0;
			this.PathTextBox.TextChanged += new System.EventHandler(this.PathTextBox_TextChanged);
			// 
			// BrowseButton
			// 
			this.BrowseButton.Location = new System.Drawing.Point(388, 33);
			this.BrowseButton.Name = "BrowseButton";
			this.BrowseButton.Size = new System.Drawing.Size(24, 22);
			this.BrowseButton.TabIndex = 1;
			this.BrowseButton.Text = "...";
			this.BrowseButton.Click += new System.EventHandler(this.BrowseButton_Click);
			// 
			// OKUIButton
			// 
			this.OKUIButton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKUIButton.Location = new System.Drawing.Point(256, 68);
			this.OKUIButton.Name = "OKUIButton";
			this.OKUIButton.Size = new System.Drawing.Size(75, 23);
			this.OKUIButton.TabIndex = 2;
			this.OKUIButton.Tag = "Lng=1;";
			this.OKUIButton.Text = "OK";
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelUIButton.Location = new System.Drawing.Point(337, 68);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(75, 23);
			this.CancelUIButton.TabIndex = 3;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			// 
			// PackageSelector
			// 
			this.AcceptButton = this.OKUIButton;
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(424, 103);
			this.Controls.Add(this.PathLabel);
			this.Controls.Add(this.PathTextBox);
			this.Controls.Add(this.BrowseButton);
			this.Controls.Add(this.OKUIButton);
			this.Controls.Add(this.CancelUIButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "PackageSelector";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Tag = "Lng=1086;";
			this.Text = "Tordezo Package";
			this.Load += new System.EventHandler(this.PackageSelector_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
