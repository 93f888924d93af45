/*
 * Fixed-size dialog that shows the program name with the assembly version and a legal notice, all
 * texts read from Program.ResourceManager on Load. OK is both the accept and the cancel button, so
 * Enter, Escape or a click all close it.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Tordezo.Resources.Manager
{
	/// <summary>
	/// The About box: the program's name and version, and the legal notice.
	/// </summary>
	public class About : Form
	{
		private Label		lblProgram;
		private Label		lblLegalNotice;
		private Button		cmdOk;
		private IContainer	components = null;

		public About()
		{
			InitializeComponent();
		}

		private void About_Load(object sender, EventArgs e)
		{
			this.Text = Program.ResourceManager.GetString("About");
			this.lblProgram.Text = Program.ResourceManager.GetString("ProgramName") + " " + typeof(About).Assembly.GetName().Version;
			this.lblLegalNotice.Text = Program.ResourceManager.GetString("AboutLegalNotice");
			this.cmdOk.Text = Program.ResourceManager.GetString("Ok");
		}

		private void cmdOk_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
				components.Dispose();
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.lblProgram = new Label();
			this.lblLegalNotice = new Label();
			this.cmdOk = new Button();
			this.SuspendLayout();
			this.lblProgram.Location = new System.Drawing.Point(12, 12);
			this.lblProgram.Size = new System.Drawing.Size(320, 20);
			this.lblProgram.Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 9.75f, System.Drawing.FontStyle.Bold);
			this.lblProgram.Name = "lblProgram";
			this.lblLegalNotice.Location = new System.Drawing.Point(12, 40);
			this.lblLegalNotice.Size = new System.Drawing.Size(320, 44);
			this.lblLegalNotice.Name = "lblLegalNotice";
			this.cmdOk.Location = new System.Drawing.Point(257, 92);
			this.cmdOk.Size = new System.Drawing.Size(75, 23);
			this.cmdOk.Name = "cmdOk";
			this.cmdOk.Click += new EventHandler(this.cmdOk_Click);
			this.AcceptButton = this.cmdOk;
			this.CancelButton = this.cmdOk;
			this.ClientSize = new System.Drawing.Size(344, 127);
			this.Controls.Add(this.lblProgram);
			this.Controls.Add(this.lblLegalNotice);
			this.Controls.Add(this.cmdOk);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "About";
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Load += new EventHandler(this.About_Load);
			this.ResumeLayout(false);
		}
	}
}
