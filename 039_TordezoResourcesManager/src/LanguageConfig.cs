/*
 * Dialog that chooses which cultures get a grid column. On Load it reads the current LCID list
 * from its owning ManagerView and offers every specific culture in both controls. On OK it
 * collects the checked LCIDs and insists on at least one. It then appends the source culture if
 * that is not already checked, and hands the array back through SetLanguagesColumn.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Windows.Forms;

namespace Tordezo.Resources.Manager
{
	/// <summary>
	/// Language configuration: the source language and the destination languages that get a
	/// column in the grid. Must be shown with a ManagerView as its Owner.
	/// </summary>
	public class LanguageConfig : Form
	{
		private Label			lblSource;
		private ComboBox		cmbSource;
		private Label			lblDestination;
		private CheckedListBox	lstDestination;
		private Button			cmdOk;
		private Button			cmdCancel;
		private IContainer		components = null;

		public LanguageConfig()
		{
			InitializeComponent();
		}

		private void LanguageConfig_Load(object sender, EventArgs e)
		{
			// Owner is read below as a ManagerView; a null Owner throws NullReferenceException and
			// another form throws InvalidCastException, and Load does not catch either.
			this.Text = Program.ResourceManager.GetString("LanguageConfiguration");
			this.lblSource.Text = Program.ResourceManager.GetString("SourceLanguage");
			this.lblDestination.Text = Program.ResourceManager.GetString("DestinationLangauges");
			this.cmdOk.Text = Program.ResourceManager.GetString("Ok");
			this.cmdCancel.Text = Program.ResourceManager.GetString("Cancel");

			// The languages the grid shows now come checked, the first of them as the source.
			int[] lcidList = ((ManagerView) Owner).TranslatedLanguages;
			foreach (CultureInfo culture in CultureInfo.GetCultures(CultureTypes.SpecificCultures))
			{
				cmbSource.Items.Add(culture);
				lstDestination.Items.Add(culture, Array.IndexOf(lcidList, culture.LCID) >= 0);
				// With an empty owner list no source is selected, so OK later sees a null
				// SelectedItem.
				if (lcidList.Length > 0 && culture.LCID == lcidList[0])
					cmbSource.SelectedItem = culture;
			}
		}

		private void cmdOk_Click(object sender, EventArgs e)
		{
			try
			{
				List<int>	lcidList = new List<int>();

				foreach (CultureInfo cInfo in lstDestination.CheckedItems)
					lcidList.Add(cInfo.LCID);

				if (lcidList.Count <= 0)
				{
					MessageBox.Show(this,Program.ResourceManager.GetString("SelectAtLeastOneLang"),Program.ResourceManager.GetString("LanguageConfiguration"),MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
					// Returning here skips Close, so the dialog stays open for another choice.
					return;
				}

				CultureInfo	source = (CultureInfo) cmbSource.SelectedItem;
				// Example: checked 1031 and 1036 with source 1033 gives both, then 1033 last; a
				// source that is already checked is not added twice.
				if (source != null && !lcidList.Contains(source.LCID))
					lcidList.Add(source.LCID);

				((ManagerView) Owner).SetLanguagesColumn(lcidList.ToArray());
			}
			catch( Exception exp )
			{ MessageBox.Show(this,exp.ToString(),Program.ResourceManager.GetString("CriticalErrorCaption"),MessageBoxButtons.OK,MessageBoxIcon.Stop); }

			// This line is reached after success and after a reported exception alike.
			this.Close();
		}

		private void cmdCancel_Click(object sender, EventArgs e)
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
			this.lblSource = new Label();
			this.cmbSource = new ComboBox();
			this.lblDestination = new Label();
			this.lstDestination = new CheckedListBox();
			this.cmdOk = new Button();
			this.cmdCancel = new Button();
			this.SuspendLayout();
			this.lblSource.Location = new System.Drawing.Point(12, 12);
			this.lblSource.Size = new System.Drawing.Size(300, 16);
			this.lblSource.Name = "lblSource";
			this.cmbSource.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbSource.DisplayMember = "DisplayName";
			this.cmbSource.Sorted = true;
			this.cmbSource.Location = new System.Drawing.Point(12, 30);
			this.cmbSource.Size = new System.Drawing.Size(300, 21);
			this.cmbSource.Name = "cmbSource";
			this.lblDestination.Location = new System.Drawing.Point(12, 60);
			this.lblDestination.Size = new System.Drawing.Size(300, 16);
			this.lblDestination.Name = "lblDestination";
			this.lstDestination.CheckOnClick = true;
			this.lstDestination.DisplayMember = "DisplayName";
			this.lstDestination.Sorted = true;
			this.lstDestination.Location = new System.Drawing.Point(12, 78);
			this.lstDestination.Size = new System.Drawing.Size(300, 244);
			this.lstDestination.Name = "lstDestination";
			this.cmdOk.Location = new System.Drawing.Point(156, 332);
			this.cmdOk.Size = new System.Drawing.Size(75, 23);
			this.cmdOk.Name = "cmdOk";
			this.cmdOk.Click += new EventHandler(this.cmdOk_Click);
			this.cmdCancel.Location = new System.Drawing.Point(237, 332);
			this.cmdCancel.Size = new System.Drawing.Size(75, 23);
			this.cmdCancel.Name = "cmdCancel";
			this.cmdCancel.Click += new EventHandler(this.cmdCancel_Click);
			this.AcceptButton = this.cmdOk;
			this.CancelButton = this.cmdCancel;
			this.ClientSize = new System.Drawing.Size(324, 367);
			this.Controls.Add(this.lblSource);
			this.Controls.Add(this.cmbSource);
			this.Controls.Add(this.lblDestination);
			this.Controls.Add(this.lstDestination);
			this.Controls.Add(this.cmdOk);
			this.Controls.Add(this.cmdCancel);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "LanguageConfig";
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.Load += new EventHandler(this.LanguageConfig_Load);
			this.ResumeLayout(false);
		}
	}
}
