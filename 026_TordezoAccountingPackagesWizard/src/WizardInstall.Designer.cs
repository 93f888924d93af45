namespace Tordezo.Accounting.Packages.Wizard
{
	partial class WizardInstall
	{
		private System.Windows.Forms.ListView ComponentsListView;
		private System.Windows.Forms.ColumnHeader NameLVColumn;
		private System.Windows.Forms.ColumnHeader InstallLocationLVColumn;
		private System.Windows.Forms.ImageList LVImageList;
		private System.Windows.Forms.Label NameValueLabel;
		private System.Windows.Forms.Label VersionValueLabel;
		private System.Windows.Forms.Button CancelUIButton;
		private System.Windows.Forms.Button InstallUIButton;
		private System.Windows.Forms.ColumnHeader StatusLVColumn;
		private System.Windows.Forms.TextBox DescriptionTextBox;
		private System.Windows.Forms.Label AuthorValueLabel;
		private System.Windows.Forms.Label UrlValueLabel;
		private System.Windows.Forms.Panel pnlAbstract;
		private System.Windows.Forms.Label AbstractValueLabel;
		private System.Windows.Forms.ColumnHeader ActionLVColumn;

		private System.ComponentModel.IContainer components = null;

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Tordezo.Common.Components.Pane DeveloperHeaderPane;
			System.Windows.Forms.Label DeveloperLabel;
			System.Windows.Forms.Label AuthorLabel;
			System.Windows.Forms.Label VersionLabel;
			System.Windows.Forms.Label UrlLabel;
			Tordezo.Common.Components.Pane DetailedDescriptionHeaderPane;
			System.Windows.Forms.Label DetailedDescriptionLabel;
			Tordezo.Common.Components.Pane DetailsHeaderPane;
			System.Windows.Forms.Label DetailsLabel;
			System.Windows.Forms.Label DescriptionLabel;
			System.Windows.Forms.Label AbstractLabel;
			System.Windows.Forms.Label NameLabel;
			System.Windows.Forms.ListViewGroup listViewGroup1 = new System.Windows.Forms.ListViewGroup("Languages", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup2 = new System.Windows.Forms.ListViewGroup("Addons", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup3 = new System.Windows.Forms.ListViewGroup("Records", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup4 = new System.Windows.Forms.ListViewGroup("Automated Tasks", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup5 = new System.Windows.Forms.ListViewGroup("Files", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup6 = new System.Windows.Forms.ListViewGroup("Actions Set Outlook Add-In", System.Windows.Forms.HorizontalAlignment.Left);
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(WizardInstall));
			this.ComponentsListView = new System.Windows.Forms.ListView();
			this.NameLVColumn = new System.Windows.Forms.ColumnHeader();
			this.StatusLVColumn = new System.Windows.Forms.ColumnHeader();
			this.ActionLVColumn = new System.Windows.Forms.ColumnHeader();
			this.InstallLocationLVColumn = new System.Windows.Forms.ColumnHeader("install");
			this.LVImageList = new System.Windows.Forms.ImageList(this.components);
			this.NameValueLabel = new System.Windows.Forms.Label();
			this.VersionValueLabel = new System.Windows.Forms.Label();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.InstallUIButton = new System.Windows.Forms.Button();
			this.DescriptionTextBox = new System.Windows.Forms.TextBox();
			this.AuthorValueLabel = new System.Windows.Forms.Label();
			this.UrlValueLabel = new System.Windows.Forms.Label();
			this.pnlAbstract = new System.Windows.Forms.Panel();
			this.AbstractValueLabel = new System.Windows.Forms.Label();
			DeveloperHeaderPane = new Tordezo.Common.Components.Pane(this.components);
			DeveloperLabel = new System.Windows.Forms.Label();
			AuthorLabel = new System.Windows.Forms.Label();
			VersionLabel = new System.Windows.Forms.Label();
			UrlLabel = new System.Windows.Forms.Label();
			DetailedDescriptionHeaderPane = new Tordezo.Common.Components.Pane(this.components);
			DetailedDescriptionLabel = new System.Windows.Forms.Label();
			DetailsHeaderPane = new Tordezo.Common.Components.Pane(this.components);
			DetailsLabel = new System.Windows.Forms.Label();
			DescriptionLabel = new System.Windows.Forms.Label();
			AbstractLabel = new System.Windows.Forms.Label();
			NameLabel = new System.Windows.Forms.Label();
			DeveloperHeaderPane.SuspendLayout();
			DetailedDescriptionHeaderPane.SuspendLayout();
			DetailsHeaderPane.SuspendLayout();
			this.pnlAbstract.SuspendLayout();
			this.SuspendLayout();
			// 
			// DeveloperHeaderPane
			// 
			DeveloperHeaderPane.Angle = 90F;
			DeveloperHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All;
			DeveloperHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter;
			DeveloperHeaderPane.Controls.Add(DeveloperLabel);
			DeveloperHeaderPane.FromColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(223)))), ((int)(((byte)(154)))));
			DeveloperHeaderPane.Image = null;
			DeveloperHeaderPane.Location = new System.Drawing.Point(12, 12);
			DeveloperHeaderPane.Name = "DeveloperHeaderPane";
			DeveloperHeaderPane.Size = new System.Drawing.Size(371, 20);
			DeveloperHeaderPane.TabIndex = 138;
			DeveloperHeaderPane.ToColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(166)))), ((int)(((byte)(76)))));
			DeveloperHeaderPane.UseBorderStyle = false;
			DeveloperHeaderPane.UseCustomBorder = false;
			DeveloperHeaderPane.UseCustomColors = true;
			DeveloperHeaderPane.UseFrameBorder = true;
			// 
			// DeveloperLabel
			// 
			DeveloperLabel.AutoSize = true;
			DeveloperLabel.BackColor = System.Drawing.Color.Transparent;
			DeveloperLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			DeveloperLabel.Location = new System.Drawing.Point(3, 4);
			DeveloperLabel.Name = "DeveloperLabel";
			DeveloperLabel.Size = new System.Drawing.Size(65, 13);
			DeveloperLabel.TabIndex = 0;
			DeveloperLabel.Tag = "lng=622";
			DeveloperLabel.Text = "Developer";
			// 
			// AuthorLabel
			// 
			AuthorLabel.AutoSize = true;
			AuthorLabel.BackColor = System.Drawing.Color.Transparent;
			AuthorLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			AuthorLabel.Location = new System.Drawing.Point(17, 46);
			AuthorLabel.Name = "AuthorLabel";
			AuthorLabel.Size = new System.Drawing.Size(46, 13);
			AuthorLabel.TabIndex = 136;
			AuthorLabel.Tag = "lng=623";
			AuthorLabel.Text = "Author";
			// 
			// VersionLabel
			// 
			VersionLabel.AutoSize = true;
			VersionLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			VersionLabel.Location = new System.Drawing.Point(17, 157);
			VersionLabel.Name = "VersionLabel";
			VersionLabel.Size = new System.Drawing.Size(49, 13);
			VersionLabel.TabIndex = 130;
			VersionLabel.Tag = "Lng=467;";
			VersionLabel.Text = "Version";
			// 
			// UrlLabel
			// 
			UrlLabel.AutoSize = true;
			UrlLabel.BackColor = System.Drawing.Color.Transparent;
			UrlLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			UrlLabel.Location = new System.Drawing.Point(17, 69);
			UrlLabel.Name = "UrlLabel";
			UrlLabel.Size = new System.Drawing.Size(53, 13);
			UrlLabel.TabIndex = 137;
			UrlLabel.Tag = "lng=624";
			UrlLabel.Text = "Website";
			// 
			// DetailedDescriptionHeaderPane
			// 
			DetailedDescriptionHeaderPane.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			DetailedDescriptionHeaderPane.Angle = 90F;
			DetailedDescriptionHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All;
			DetailedDescriptionHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter;
			DetailedDescriptionHeaderPane.Controls.Add(DetailedDescriptionLabel);
			DetailedDescriptionHeaderPane.FromColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(223)))), ((int)(((byte)(154)))));
			DetailedDescriptionHeaderPane.Image = null;
			DetailedDescriptionHeaderPane.Location = new System.Drawing.Point(422, 12);
			DetailedDescriptionHeaderPane.Name = "DetailedDescriptionHeaderPane";
			DetailedDescriptionHeaderPane.Size = new System.Drawing.Size(384, 20);
			DetailedDescriptionHeaderPane.TabIndex = 135;
			DetailedDescriptionHeaderPane.ToColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(166)))), ((int)(((byte)(76)))));
			DetailedDescriptionHeaderPane.UseBorderStyle = false;
			DetailedDescriptionHeaderPane.UseCustomBorder = false;
			DetailedDescriptionHeaderPane.UseCustomColors = true;
			DetailedDescriptionHeaderPane.UseFrameBorder = true;
			// 
			// DetailedDescriptionLabel
			// 
			DetailedDescriptionLabel.AutoSize = true;
			DetailedDescriptionLabel.BackColor = System.Drawing.Color.Transparent;
			DetailedDescriptionLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			DetailedDescriptionLabel.Location = new System.Drawing.Point(3, 4);
			DetailedDescriptionLabel.Name = "DetailedDescriptionLabel";
			DetailedDescriptionLabel.Size = new System.Drawing.Size(121, 13);
			DetailedDescriptionLabel.TabIndex = 0;
			DetailedDescriptionLabel.Tag = "lng=625";
			DetailedDescriptionLabel.Text = "Detailed Description";
			// 
			// DetailsHeaderPane
			// 
			DetailsHeaderPane.Angle = 90F;
			DetailsHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All;
			DetailsHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter;
			DetailsHeaderPane.Controls.Add(DetailsLabel);
			DetailsHeaderPane.FromColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(223)))), ((int)(((byte)(154)))));
			DetailsHeaderPane.Image = null;
			DetailsHeaderPane.Location = new System.Drawing.Point(12, 101);
			DetailsHeaderPane.Name = "DetailsHeaderPane";
			DetailsHeaderPane.Size = new System.Drawing.Size(371, 20);
			DetailsHeaderPane.TabIndex = 134;
			DetailsHeaderPane.ToColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(166)))), ((int)(((byte)(76)))));
			DetailsHeaderPane.UseBorderStyle = false;
			DetailsHeaderPane.UseCustomBorder = false;
			DetailsHeaderPane.UseCustomColors = true;
			DetailsHeaderPane.UseFrameBorder = true;
			// 
			// DetailsLabel
			// 
			DetailsLabel.AutoSize = true;
			DetailsLabel.BackColor = System.Drawing.Color.Transparent;
			DetailsLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			DetailsLabel.Location = new System.Drawing.Point(3, 4);
			DetailsLabel.Name = "DetailsLabel";
			DetailsLabel.Size = new System.Drawing.Size(97, 13);
			DetailsLabel.TabIndex = 0;
			DetailsLabel.Tag = "lng=1056";
			DetailsLabel.Text = "Package Details";
			// 
			// DescriptionLabel
			// 
			DescriptionLabel.AutoSize = true;
			DescriptionLabel.BackColor = System.Drawing.Color.Transparent;
			DescriptionLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			DescriptionLabel.Location = new System.Drawing.Point(427, 43);
			DescriptionLabel.Name = "DescriptionLabel";
			DescriptionLabel.Size = new System.Drawing.Size(71, 13);
			DescriptionLabel.TabIndex = 133;
			DescriptionLabel.Tag = "lng=626";
			DescriptionLabel.Text = "Description";
			// 
			// AbstractLabel
			// 
			AbstractLabel.AutoSize = true;
			AbstractLabel.BackColor = System.Drawing.Color.Transparent;
			AbstractLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			AbstractLabel.Location = new System.Drawing.Point(17, 179);
			AbstractLabel.Name = "AbstractLabel";
			AbstractLabel.Size = new System.Drawing.Size(56, 13);
			AbstractLabel.TabIndex = 132;
			AbstractLabel.Tag = "lng=620;";
			AbstractLabel.Text = "Abstract";
			// 
			// NameLabel
			// 
			NameLabel.AutoSize = true;
			NameLabel.BackColor = System.Drawing.Color.Transparent;
			NameLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			NameLabel.Location = new System.Drawing.Point(17, 135);
			NameLabel.Name = "NameLabel";
			NameLabel.Size = new System.Drawing.Size(39, 13);
			NameLabel.TabIndex = 131;
			NameLabel.Tag = "lng=137;";
			NameLabel.Text = "Name";
			// 
			// ComponentsListView
			// 
			this.ComponentsListView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
			| System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.ComponentsListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
			this.NameLVColumn,
			this.StatusLVColumn,
			this.ActionLVColumn,
			this.InstallLocationLVColumn});
			this.ComponentsListView.FullRowSelect = true;
			listViewGroup1.Header = "Languages";
			listViewGroup1.Name = "LanguagesGroup";
			listViewGroup1.Tag = "lng=627;";
			listViewGroup2.Header = "Addons";
			listViewGroup2.Name = "AddonsGroup";
			listViewGroup2.Tag = "Lng=803;";
			listViewGroup3.Header = "Records";
			listViewGroup3.Name = "RecordsGroup";
			listViewGroup3.Tag = "Lng=805;";
			listViewGroup4.Header = "Automated Tasks";
			listViewGroup4.Name = "AutoTasksGroup";
			listViewGroup4.Tag = "Lng=1246;";
			listViewGroup5.Header = "Files";
			listViewGroup5.Name = "FilesGroup";
			listViewGroup5.Tag = "Lng=804;";
			listViewGroup6.Header = "Actions Set Outlook Add-In";
			listViewGroup6.Name = "DataObjOutlooksGroup";
			listViewGroup6.Tag = "Lng=1277;";
			this.ComponentsListView.Groups.AddRange(new System.Windows.Forms.ListViewGroup[] {
			listViewGroup1,
			listViewGroup2,
			listViewGroup3,
			listViewGroup4,
			listViewGroup5,
			listViewGroup6});
			this.ComponentsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
			this.ComponentsListView.Location = new System.Drawing.Point(12, 219);
			this.ComponentsListView.MultiSelect = false;
			this.ComponentsListView.Name = "ComponentsListView";
			this.ComponentsListView.Size = new System.Drawing.Size(794, 292);
			this.ComponentsListView.SmallImageList = this.LVImageList;
			this.ComponentsListView.TabIndex = 2;
			this.ComponentsListView.UseCompatibleStateImageBehavior = false;
			this.ComponentsListView.View = System.Windows.Forms.View.Details;
			this.ComponentsListView.MouseClick += new System.Windows.Forms.MouseEventHandler(this.ComponentsListView_MouseClick);
			// 
			// NameLVColumn
			// 
			this.NameLVColumn.Tag = "Lng=137;";
			this.NameLVColumn.Text = "Name";
			this.NameLVColumn.Width = 250;
			// 
			// StatusLVColumn
			// 
			this.StatusLVColumn.Tag = "Lng=798;";
			this.StatusLVColumn.Text = "Status";
			this.StatusLVColumn.Width = 140;
			// 
			// ActionLVColumn
			// 
			this.ActionLVColumn.Tag = "Lng=795;";
			this.ActionLVColumn.Text = "Action";
			this.ActionLVColumn.Width = 140;
			// 
			// InstallLocationLVColumn
			// 
			this.InstallLocationLVColumn.Tag = "Lng=794;";
			this.InstallLocationLVColumn.Text = "Install Location";
			this.InstallLocationLVColumn.Width = 500;
			// 
			// LVImageList
			// 
			this.LVImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("LVImageList.ImageStream")));
			this.LVImageList.TransparentColor = System.Drawing.Color.Transparent;
			this.LVImageList.Images.SetKeyName(0, "addon");
			this.LVImageList.Images.SetKeyName(1, "file");
			this.LVImageList.Images.SetKeyName(2, "record");
			this.LVImageList.Images.SetKeyName(3, "install");
			this.LVImageList.Images.SetKeyName(4, "language");
			this.LVImageList.Images.SetKeyName(5, "autotask");
			// 
			// NameValueLabel
			// 
			this.NameValueLabel.AutoSize = true;
			this.NameValueLabel.Location = new System.Drawing.Point(94, 135);
			this.NameValueLabel.Name = "NameValueLabel";
			this.NameValueLabel.Size = new System.Drawing.Size(49, 13);
			this.NameValueLabel.TabIndex = 43;
			this.NameValueLabel.Text = "<name>";
			// 
			// VersionValueLabel
			// 
			this.VersionValueLabel.AutoSize = true;
			this.VersionValueLabel.Location = new System.Drawing.Point(94, 157);
			this.VersionValueLabel.Name = "VersionValueLabel";
			this.VersionValueLabel.Size = new System.Drawing.Size(58, 13);
			this.VersionValueLabel.TabIndex = 44;
			this.VersionValueLabel.Text = "<version>";
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelUIButton.Location = new System.Drawing.Point(731, 517);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(75, 23);
			this.CancelUIButton.TabIndex = 4;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			this.CancelUIButton.UseVisualStyleBackColor = true;
			this.CancelUIButton.Click += new System.EventHandler(this.CancelUIButton_Click);
			// 
			// InstallUIButton
			// 
			this.InstallUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.InstallUIButton.Location = new System.Drawing.Point(650, 517);
			this.InstallUIButton.Name = "InstallUIButton";
			this.InstallUIButton.Size = new System.Drawing.Size(75, 23);
			this.InstallUIButton.TabIndex = 3;
			this.InstallUIButton.Tag = "Lng=799;";
			this.InstallUIButton.Text = "Install";
			this.InstallUIButton.UseVisualStyleBackColor = true;
			this.InstallUIButton.Click += new System.EventHandler(this.InstallUIButton_Click);
			// 
			// DescriptionTextBox
			// 
			this.DescriptionTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.DescriptionTextBox.Location = new System.Drawing.Point(430, 59);
			this.DescriptionTextBox.Multiline = true;
			this.DescriptionTextBox.Name = "DescriptionTextBox";
			this.DescriptionTextBox.ReadOnly = true;
			this.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.DescriptionTextBox.Size = new System.Drawing.Size(376, 142);
			this.DescriptionTextBox.TabIndex = 139;
			// 
			// AuthorValueLabel
			// 
			this.AuthorValueLabel.AutoSize = true;
			this.AuthorValueLabel.Location = new System.Drawing.Point(94, 46);
			this.AuthorValueLabel.Name = "AuthorValueLabel";
			this.AuthorValueLabel.Size = new System.Drawing.Size(55, 13);
			this.AuthorValueLabel.TabIndex = 140;
			this.AuthorValueLabel.Text = "<author>";
			// 
			// UrlValueLabel
			// 
			this.UrlValueLabel.AutoSize = true;
			this.UrlValueLabel.Cursor = System.Windows.Forms.Cursors.Hand;
			this.UrlValueLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.UrlValueLabel.ForeColor = System.Drawing.Color.Blue;
			this.UrlValueLabel.Location = new System.Drawing.Point(94, 69);
			this.UrlValueLabel.Name = "UrlValueLabel";
			this.UrlValueLabel.Size = new System.Drawing.Size(35, 13);
			this.UrlValueLabel.TabIndex = 141;
			this.UrlValueLabel.Text = "<url>";
			this.UrlValueLabel.Click += new System.EventHandler(this.UrlValueLabel_Click);
			// 
			// pnlAbstract
			// 
			this.pnlAbstract.AutoScroll = true;
			this.pnlAbstract.Controls.Add(this.AbstractValueLabel);
			this.pnlAbstract.Location = new System.Drawing.Point(93, 173);
			this.pnlAbstract.Name = "pnlAbstract";
			this.pnlAbstract.Size = new System.Drawing.Size(290, 40);
			this.pnlAbstract.TabIndex = 142;
			// 
			// AbstractValueLabel
			// 
			this.AbstractValueLabel.AutoSize = true;
			this.AbstractValueLabel.Location = new System.Drawing.Point(1, 0);
			this.AbstractValueLabel.MaximumSize = new System.Drawing.Size(275, 0);
			this.AbstractValueLabel.Name = "AbstractValueLabel";
			this.AbstractValueLabel.Size = new System.Drawing.Size(63, 13);
			this.AbstractValueLabel.TabIndex = 143;
			this.AbstractValueLabel.Text = "<abstract>";
			// 
			// WizardInstall
			// 
			this.AcceptButton = this.InstallUIButton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(818, 552);
			this.Controls.Add(this.pnlAbstract);
			this.Controls.Add(this.UrlValueLabel);
			this.Controls.Add(this.AuthorValueLabel);
			this.Controls.Add(this.DescriptionTextBox);
			this.Controls.Add(DeveloperHeaderPane);
			this.Controls.Add(AuthorLabel);
			this.Controls.Add(VersionLabel);
			this.Controls.Add(UrlLabel);
			this.Controls.Add(DetailedDescriptionHeaderPane);
			this.Controls.Add(DetailsHeaderPane);
			this.Controls.Add(DescriptionLabel);
			this.Controls.Add(AbstractLabel);
			this.Controls.Add(NameLabel);
			this.Controls.Add(this.CancelUIButton);
			this.Controls.Add(this.InstallUIButton);
			this.Controls.Add(this.VersionValueLabel);
			this.Controls.Add(this.NameValueLabel);
			this.Controls.Add(this.ComponentsListView);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Name = "WizardInstall";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Tag = "Lng=783;";
			this.Text = "Package Install";
			this.Load += new System.EventHandler(this.WizardInstall_Load);
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.WizardInstall_FormClosed);
			DeveloperHeaderPane.ResumeLayout(false);
			DeveloperHeaderPane.PerformLayout();
			DetailedDescriptionHeaderPane.ResumeLayout(false);
			DetailedDescriptionHeaderPane.PerformLayout();
			DetailsHeaderPane.ResumeLayout(false);
			DetailsHeaderPane.PerformLayout();
			this.pnlAbstract.ResumeLayout(false);
			this.pnlAbstract.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
