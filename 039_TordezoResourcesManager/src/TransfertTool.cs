/*
 * Dialog that copies one language's translations into other languages. On load it fills a source
 * list and a checkable target list with the same cultures, read from the owner's
 * TranslatedLanguages, so it must be shown with a ManagerView as Owner. OK checks that a source is
 * selected and at least one target is checked, then passes the source LCID, the target LCIDs and
 * the skip option to the owner's CopyColumnData.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.Globalization;

namespace Tordezo.Resources.Manager
{
	public class TransfertTool : Form
	{
		private CheckedListBox	lstTo;
		private ListBox			lstFrom;
		private Button			cmdOk;
		private Button			cmdCancel;
		/// <summary>
		/// Checked by default and labelled with the DontCopyOver string; its value is the third
		/// argument to CopyColumnData.
		/// </summary>
		private CheckBox		chkSkipOption;
		private IContainer		components = null;

		public TransfertTool()
		{
			InitializeComponent();
		}

		private void cmdOk_Click(object sender, EventArgs e)
		{
			try
			{
				CultureInfo					cultureInfo		= (CultureInfo) lstFrom.SelectedItem;
				CheckedListBox.CheckedItemCollection	collection = lstTo.CheckedItems;
				List<int>					lcidList;
				
				// A failed check returns before Close, so the dialog stays open for another try.
				if ( cultureInfo == null )
				{
					MessageBox.Show(this,Program.ResourceManager.GetString("SelectFrom"),Program.ResourceManager.GetString("MassTransfert"),MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
					return;
				}

				if( collection == null || collection.Count <= 0 )
				{
					MessageBox.Show(this,Program.ResourceManager.GetString("SelectTo"),Program.ResourceManager.GetString("MassTransfert"),MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
					return;
				}

				lcidList	= new List<int>();
				// The checked target cultures are reduced to their LCIDs for CopyColumnData.
				foreach (CultureInfo cInfo in collection)
					lcidList.Add(cInfo.LCID);

				((ManagerView) Owner).CopyColumnData(cultureInfo.LCID,lcidList.ToArray(),chkSkipOption.Checked);
			}
			catch( Exception exp )
			{ MessageBox.Show(this,exp.ToString(),Program.ResourceManager.GetString("CriticalErrorCaption"),MessageBoxButtons.OK,MessageBoxIcon.Stop); }

			// Reached after a copy or after an error message, so the dialog closes in both cases.
			this.Close();
		}

		private void TransfertTool_Load(object sender, EventArgs e)
		{
			this.cmdOk.Text = Program.ResourceManager.GetString("Ok");
			this.cmdCancel.Text = Program.ResourceManager.GetString("Cancel");
			this.chkSkipOption.Text = Program.ResourceManager.GetString("DontCopyOver");

			this.Text = Program.ResourceManager.GetString("MassTransfert");

			int[] lcidList = ((ManagerView) Owner).TranslatedLanguages;
			foreach (int lcid in lcidList)
			{
				// Each LCID is added to both lists as a separate CultureInfo, and both lists are
				// sorted.
				lstTo.Items.Add(new CultureInfo(lcid));
				lstFrom.Items.Add(new CultureInfo(lcid));
			}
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
			ComponentResourceManager resources = new ComponentResourceManager(typeof(TransfertTool));
			this.lstTo = new CheckedListBox();
			this.lstFrom = new ListBox();
			this.cmdOk = new Button();
			this.cmdCancel = new Button();
			this.chkSkipOption = new CheckBox();
			this.SuspendLayout();
			// 
			// lstTo
			// 
			this.lstTo.CheckOnClick = true;
			this.lstTo.FormattingEnabled = true;
			resources.ApplyResources(this.lstTo, "lstTo");
			this.lstTo.Name = "lstTo";
			this.lstTo.Sorted = true;
			// 
			// lstFrom
			// 
			this.lstFrom.FormattingEnabled = true;
			resources.ApplyResources(this.lstFrom, "lstFrom");
			this.lstFrom.Name = "lstFrom";
			this.lstFrom.Sorted = true;
			// 
			// cmdOk
			// 
			resources.ApplyResources(this.cmdOk, "cmdOk");
			this.cmdOk.Name = "cmdOk";
			this.cmdOk.UseVisualStyleBackColor = true;
			this.cmdOk.Click += new EventHandler(this.cmdOk_Click);
			// 
			// cmdCancel
			// 
			resources.ApplyResources(this.cmdCancel, "cmdCancel");
			this.cmdCancel.Name = "cmdCancel";
			this.cmdCancel.UseVisualStyleBackColor = true;
			this.cmdCancel.Click += new EventHandler(this.cmdCancel_Click);
			// 
			// chkSkipOption
			// 
			resources.ApplyResources(this.chkSkipOption, "chkSkipOption");
			this.chkSkipOption.Checked = true;
			this.chkSkipOption.CheckState = CheckState.Checked;
			this.chkSkipOption.Name = "chkSkipOption";
			this.chkSkipOption.UseVisualStyleBackColor = true;
			// 
			// TransfertTool
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = AutoScaleMode.Font;
			this.Controls.Add(this.chkSkipOption);
			this.Controls.Add(this.cmdCancel);
			this.Controls.Add(this.cmdOk);
			this.Controls.Add(this.lstFrom);
			this.Controls.Add(this.lstTo);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "TransfertTool";
			this.ShowInTaskbar = false;
			this.Load += new EventHandler(this.TransfertTool_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
