/*
 * Shows a package install as a live list. Each component queued for install or uninstall becomes a
 * row with an action label, an embedded progress bar and a result, grouped by component type. When
 * the form is first shown, it fills the list, subscribes to the package's progress and completion
 * events, and runs the install through a PackageHandler. The event handlers update the rows, the
 * overall bar and the status label as progress arrives. Failed actions and failed record
 * sub-components are built as detached rows during the run and appended after Install returns,
 * while OK and user closing are refused as long as the package reports it is processing.
 */
#region Using directives

using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Security.Cryptography;
using System.Windows.Forms;

using Tordezo.Extensibility.Packages;
using Tordezo.Common.Components;
using Tordezo.Foundation;

using Action = Tordezo.Extensibility.Packages.Action;
using Component = Tordezo.Extensibility.Packages.Component;

#endregion

namespace Tordezo.Accounting.Packages.Wizard
{
    [System.Runtime.InteropServices.ComVisible(false)]
    public class PackageInstall : Form
    {
        /// <summary>
        /// Each row holds its subitems in this order: name, icon key ("flags"), action text,
        /// progress (an embedded bar in column 3) and "result". The error rows copy this layout, so
        /// column indexes line up for every row.
        /// </summary>
        private ListViewEx ComponentsListView;
        private Button OKUIButton;
        private ImageList LVImageList;
        private ColumnHeader NameLVColumn;
        private ColumnHeader ProgressLVColumn;
        private ColumnHeader ResultLVColumn;
        private ColumnHeader ActionLVColumn;
        private ColumnHeader FlagLVColumn;
        private ProgressBar ProcessProgressBar;
        private Label ProgressInfoLabel;
        /// <summary>
        /// Set once in the constructor, which rejects null, so FormClosing and the OK handler read
        /// it without a check.
        /// </summary>
        private Package _package = null;
        /// <summary>
        /// Rows for failed record sub-components, kept outside the list until AddErrorsEntries
        /// appends them. Until then, GetListItemFromComponent cannot match them while progress
        /// events are still arriving.
        /// </summary>
        private List<ListViewItem> _recordErrors = new List<ListViewItem>();
        /// <summary>
        /// Rows for actions that ended with a non-zero error code; they are appended after the
        /// record error rows.
        /// </summary>
        private List<ListViewItem> _actionsErrors = new List<ListViewItem>();
        private System.ComponentModel.IContainer components = null;

        #region Initialize

        public PackageInstall(Package package)
        {
            if (package == null)
            {
                throw new ArgumentNullException("package");
            }

            this.InitializeComponent();

            this._package = package;
        }

        #region LoadComponents

        private void LoadComponents()
        {
            // BeginUpdate and EndUpdate suspend repainting, so filling many rows draws once.
            this.ComponentsListView.BeginUpdate();
            this.ComponentsListView.Items.Clear();

            if (_package != null)
            {
                foreach (Component component in this._package.Components)
                {
                    // Components with any other action get no row, so GetListItemFromComponent
                    // returns null for them and their progress events change nothing.
                    if ((component.Action == Component.ComponentAction.Install) ||
                        (component.Action == Component.ComponentAction.UnInstall))
                    {
                        this.LoadComponent(component);
                    }
                }
            }

            this.ComponentsListView.EndUpdate();
        }

        #region LoadComponent

        private void LoadComponent(Component component)
        {
            // The component ID is the item key and the description is its text. Image index 0 is
            // superseded by the ImageKey set in the switch below.
            ListViewItem item = this.ComponentsListView.Items.Add(component.ID,
                                                                 component.Description, 0);

            // The tag keeps the component so progress events can find this row by ID.
            item.Tag = component;

            // progress indicator.
            item.SubItems.Add(string.Empty).Name = "flags";
            
            // NextAction status.
            if (component.Action == Component.ComponentAction.Install)
            {
                // Only UnInstall reaches the else branch, because LoadComponents filters out every
                // other action.
                item.SubItems.Add(Lang.GetText(799));
            }
            else
            {
                item.SubItems.Add(Lang.GetText(800));
            }

            // Progress.
            item.SubItems.Add(string.Empty);
            ProgressBar bar = new ProgressBar();
            bar.Value = 0;
            // Add appends at the end, so Items.Count - 1 is the index of the row just added; the
            // bar goes into its column 3.
            this.ComponentsListView.AddEmbeddedControl(bar, 3,
                                                this.ComponentsListView.Items.Count - 1,
                                                DockStyle.Fill);

            // Action result.
            item.SubItems.Add(string.Empty).Name = "result";

            switch (component.Type)
            {
				// File.
                case Component.ComponentType.Binary:
                {
                    item.ImageKey = "file";
                    item.Group = this.ComponentsListView.Groups["FilesGroup"];
                    break;
                }

                // Record.
                case Component.ComponentType.TemplateRecord:
                {
                    item.ImageKey = "record";
                    item.Group = this.ComponentsListView.Groups["RecordsGroup"];
                    break;
                }

                // AddOn.
                case Component.ComponentType.Addon:
                {
					// Add-ons whose "addonkind" attribute converts to 2 are shown as languages;
					// every other kind goes to the Addons group.
					if (Convert.ToInt32(component.Attributes["addonkind"]) == 2)
                    {
                        item.ImageKey = "language";
                        item.Group = this.ComponentsListView.Groups["LanguagesGroup"];
                    }
                    else
                    {
                        item.ImageKey = "addon";
                        item.Group = this.ComponentsListView.Groups["AddonsGroup"];
                    }
                    break;
                }

                // AutomatedTask.
                case Component.ComponentType.AutoTask:
                {
                    item.ImageKey = "autotask";
                    item.Group = this.ComponentsListView.Groups["AutoTasksGroup"];
                    break;
                }

                // DataObjOutlook.
                case Component.ComponentType.CustomRecord:
                {
                    item.ImageKey = "record";
                    item.Group = this.ComponentsListView.Groups["RecordsGroup"];
                    break;
                }

				// AutomatedTaskOutlook
				case Component.ComponentType.DataObjOutlook:
				{
					item.ImageKey = "autotask";
					item.Group = this.ComponentsListView.Groups["DataObjOutlooksGroup"];
					break;
				}

                // SubComponent.
                case Component.ComponentType.None:
                default:
                {
					// The row is removed before throwing, so the rejected component leaves no list
					// item. The exception propagates out of LoadComponents and the Shown handler.
					item.Remove();
                    throw new InvalidComponentTypeException();
                }
            }
        }

        #endregion

        #region GetListItemFromComponent

        /// <summary>
        /// Scans rows in order and returns the first whose tag is a Component with the same ID, or
        /// null. Each progress event therefore costs one pass over the list.
        /// </summary>
        private ListViewItem GetListItemFromComponent(Component component)
        {
            foreach (ListViewItem item in this.ComponentsListView.Items)
            {
                // The exact type test skips rows tagged with an Action. All rows this form adds
                // set a Tag, so GetType is not called on null.
                if (item.Tag.GetType() == typeof(Component))
                {
                    if (((Component)item.Tag).ID == component.ID)
                    {
                        return item;
                    }
                }
            }

            return null;
        }

        #endregion

        #endregion

        #endregion

        #region Events

        private void PackageInstall_Load(object sender, EventArgs e)
        {
            Tordezo.Foundation.Utils.InitializeForm(this, "Common");
        }

        private void PackageInstall_Shown(object sender, EventArgs e)
        {
            // Rows must exist before the events are subscribed, because the progress handler looks
            // rows up.
            this.LoadComponents();

            if (_package != null)
            {
                _package.ComponentProgress += new Package.ComponentProgressDelegate(this.Package_ComponentProgress);
                _package.PackageProgress += new Package.PackageProgressDelegate(this.Package_PackageProgress);
                _package.ActionComplete += new Package.ActionCompleteDelegate(this.Package_ActionComplete);

                PackageHandler handler = new PackageHandler(_package);
                // Install runs inside the Shown handler, and AddErrorsEntries right after it
                // appends whatever error rows were collected by then.
                handler.Install();
                this.AddErrorsEntries();
            }

            // The designer creates OK disabled, so it becomes usable only once Install has
            // returned.
            this.OKUIButton.Enabled = true;
        }

        private void PackageInstall_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (e.CloseReason == CloseReason.UserClosing)
            {
                // A user close is cancelled while processing; closes for other reasons are not
                // blocked here.
                if (this._package.Processing == true)
                {
                    e.Cancel = true;
                }
            }
        }

        private void PackageInstall_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (this._package != null)
            {
                // Only the component-progress handler is detached here.
                this._package.ComponentProgress -= new Package.ComponentProgressDelegate(this.Package_ComponentProgress);
            }
        }

        private void Package_ActionComplete(Action action)
        {
            // An error code of zero means success; any other value queues an action error row.
            if (action.ErrorCode != 0)
            {
                this.CreateActionError(action);
            }
        }

        private void Package_PackageProgress(int percent)
        {
            // With the bar's default range, a percent outside 0 to 100 makes this assignment throw
            // ArgumentOutOfRangeException.
            this.ProcessProgressBar.Value = percent;
            if (percent == 100)
            {
                this.ProgressInfoLabel.Text = Lang.GetText(1085);
            }
            // DoEvents lets the form repaint and handle input while the install runs inside the
            // Shown handler. This is how a close attempt can arrive mid-run and be refused in
            // FormClosing.
            System.Windows.Forms.Application.DoEvents();
        }

        private void Package_ComponentProgress(Component component, int percent)
        {
            if (component.Action != Component.ComponentAction.None)
            {
                ListViewItem item = null;
                string iconKey = string.Empty;

                item = this.GetListItemFromComponent(component);
                if (item != null)
                {
                    this.ComponentsListView.EnsureVisible(item.Index);
                    // 100 ends the component: the SubComponentEnd handler added at 0 is removed,
                    // and the result shows success text or the error message, depending on
                    // ProcessResult. For example, events 0, 50 and 100 show current, current, then
                    // completed or failed.
                    if (percent == 100)
                    {
                        component.SubComponentEnd -= new Component.SubComponentEndDelegate(this.Component_SubComponentEnd);
                        if (((Component)item.Tag).ProcessResult == true)
                        {
                            iconKey = "completeditem";
                            item.SubItems["result"].Text = Lang.GetText(801); //Success
                        }
                        else
                        {
                            iconKey = "faileditem";
                            item.SubItems["result"].Text = component.ErrorMessage;
                        }
                    }
                    else
                    {
                        // 0 starts the component: it subscribes SubComponentEnd so failed record
                        // sub-components are captured, and it puts the install or uninstall text
                        // plus the description in the status label. Refresh repaints the label at
                        // once.
                        if (percent == 0)
                        {
                                component.SubComponentEnd += new Component.SubComponentEndDelegate(this.Component_SubComponentEnd);
                                this.ProgressInfoLabel.Text = (
                                                               (component.Action != Component.ComponentAction.Install)
                                                                   ? Lang.GetText(1084)
                                                                   : Lang.GetText(1083)
                                                              ) + " " + component.Description;
                                this.ProgressInfoLabel.Refresh();
                        }

                        iconKey = "currentitem";
                        item.SubItems["result"].Text = Lang.GetText(802); //Processing
                    }

                    // Subitem 1 stores the current icon key, so the embedded image is replaced
                    // only when the state changes. The first event compares against the empty text
                    // set in LoadComponent and always replaces it.
                    if (string.Compare(item.SubItems[1].Text, iconKey) != 0)
                    {
                        item.SubItems[1].Text = iconKey;
                        this.ComponentsListView.ReplaceEmbeddedImage(this.LVImageList.Images[iconKey], 1,
                                                                     item.Index);
                    }

                    // Column 3 holds the bar embedded by LoadComponent; the null check covers a
                    // row without one.
                    ProgressBar bar = (ProgressBar)this.ComponentsListView.GetEmbeddedControl(3, item.Index);
                    if (bar != null)
                    {
                        bar.Value = percent;
                    }
                }
            }
        }

        private void Component_SubComponentEnd(Component sender)
        {
            // Only failed TemplateRecord or CustomRecord senders produce error rows; other types
            // and successes are ignored.
            if ((sender.Type == Component.ComponentType.TemplateRecord) ||
                (sender.Type == Component.ComponentType.CustomRecord))
            {
                if (sender.ProcessResult == false)
                {
                    this.CreateRecordError(sender);
                }
            }
        }

        private void CreateActionError(Action action)
        {
            // The row mirrors the component layout, so the "faileditem" key sits in subitem 1 and
            // the message in "result". It is created detached and only queued here.
            ListViewItem item = new ListViewItem("Action", "action",
                                                 this.ComponentsListView.Groups["ActionsGroup"]);
            item.Tag = action;
            item.SubItems.Add(string.Empty).Name = "flags";
            item.SubItems[1].Text = "faileditem";
            item.SubItems.Add(string.Empty);
            item.SubItems.Add(string.Empty);
            item.SubItems.Add(action.ErrorMessage).Name = "result";
            this._actionsErrors.Add(item);
        }

        private void CreateRecordError(Component component)
        {
            // Same layout as an action error, but it goes to the sub-components error group and is
            // labelled with the component's description.
            ListViewItem item = new ListViewItem(component.Description, "record",
                                                 this.ComponentsListView.Groups["SubComponentsErrorGroup"]);
            item.Tag = component;
            item.SubItems.Add(string.Empty).Name = "flags";
            item.SubItems[1].Text = "faileditem";
            item.SubItems.Add(string.Empty);
            item.SubItems.Add(string.Empty);
            item.SubItems.Add(component.ErrorMessage).Name = "result";
            this._recordErrors.Add(item);
        }

        private void AddErrorsEntries()
        {
            // When nothing failed, the list is left untouched.
            if ((this._recordErrors.Count > 0) || (this._actionsErrors.Count > 0))
            {
                this.ComponentsListView.BeginUpdate();
                foreach (ListViewItem item in this._recordErrors)
                {
                    // A row's index exists only after Add, so the failed icon is embedded after
                    // the row is added; record errors come before action errors.
                    this.ComponentsListView.Items.Add(item);
                    this.ComponentsListView.AddEmbeddedImage(this.LVImageList.Images["faileditem"], 1,
                                                             item.Index);
                }
                foreach (ListViewItem item in this._actionsErrors)
                {
                    this.ComponentsListView.Items.Add(item);
                    this.ComponentsListView.AddEmbeddedImage(this.LVImageList.Images["faileditem"], 1,
                                                             item.Index);
                }
                this.ComponentsListView.EndUpdate();
            }
        }

        #endregion

        private void OKUIButton_Click(object sender, EventArgs e)
        {
            // Matches FormClosing: clicking OK while processing does nothing.
            if (this._package.Processing == false)
            {
                this.Close();
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The image list was created with this container, so disposing the container releases
            // it too.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }

            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// This method is required for Windows Forms designer support.
        /// Do not change the method contents inside the source code editor. The Forms designer might
        /// not be able to load this method if it was changed manually.
        /// </summary>
        private void InitializeComponent()
        {
			this.components = new System.ComponentModel.Container();
			System.Windows.Forms.Label DetailLabel;
            System.Windows.Forms.Label ProgressLabel;
            System.Windows.Forms.ListViewGroup LanguagesGroup = new System.Windows.Forms.ListViewGroup("Languages", System.Windows.Forms.HorizontalAlignment.Left);
            System.Windows.Forms.ListViewGroup AddonsGroup = new System.Windows.Forms.ListViewGroup("Addons", System.Windows.Forms.HorizontalAlignment.Left);
            System.Windows.Forms.ListViewGroup RecordsGroup = new System.Windows.Forms.ListViewGroup("Records", System.Windows.Forms.HorizontalAlignment.Left);
            System.Windows.Forms.ListViewGroup AutoTasksGroup = new System.Windows.Forms.ListViewGroup("Automated Tasks", System.Windows.Forms.HorizontalAlignment.Left);
            System.Windows.Forms.ListViewGroup FilesGroup = new System.Windows.Forms.ListViewGroup("Files", System.Windows.Forms.HorizontalAlignment.Left);
            System.Windows.Forms.ListViewGroup SubComponentsErrorGroup = new System.Windows.Forms.ListViewGroup("Sub-Components Errors", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup listViewGroup1 = new System.Windows.Forms.ListViewGroup("Actions Set Outlook Add-In", System.Windows.Forms.HorizontalAlignment.Left);
			System.Windows.Forms.ListViewGroup ActionsGroup = new System.Windows.Forms.ListViewGroup("Actions", System.Windows.Forms.HorizontalAlignment.Left);
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PackageInstall));
            this.ComponentsListView = new Tordezo.Common.Components.ListViewEx();
            this.NameLVColumn = new System.Windows.Forms.ColumnHeader();
            this.FlagLVColumn = new System.Windows.Forms.ColumnHeader();
            this.ActionLVColumn = new System.Windows.Forms.ColumnHeader();
            this.ProgressLVColumn = new System.Windows.Forms.ColumnHeader();
            this.ResultLVColumn = new System.Windows.Forms.ColumnHeader();
            this.LVImageList = new System.Windows.Forms.ImageList(this.components);
            this.OKUIButton = new System.Windows.Forms.Button();
            this.ProcessProgressBar = new System.Windows.Forms.ProgressBar();
            this.ProgressInfoLabel = new System.Windows.Forms.Label();
            DetailLabel = new System.Windows.Forms.Label();
            ProgressLabel = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// DetailLabel
			// 
            DetailLabel.AutoSize = true;
            DetailLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            DetailLabel.Location = new System.Drawing.Point(9, 83);
            DetailLabel.Name = "DetailLabel";
            DetailLabel.Size = new System.Drawing.Size(40, 13);
            DetailLabel.TabIndex = 2;
            DetailLabel.Tag = "lng=115;";
            DetailLabel.Text = "Detail";
			// 
			// ProgressLabel
			// 
            ProgressLabel.AutoSize = true;
            ProgressLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            ProgressLabel.Location = new System.Drawing.Point(9, 9);
            ProgressLabel.Name = "ProgressLabel";
            ProgressLabel.Size = new System.Drawing.Size(57, 13);
            ProgressLabel.TabIndex = 3;
            ProgressLabel.Tag = "Lng=796;";
            ProgressLabel.Text = "Progress";
			// 
			// ComponentsListView
			// 
            this.ComponentsListView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComponentsListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.NameLVColumn,
            this.FlagLVColumn,
            this.ActionLVColumn,
            this.ProgressLVColumn,
            this.ResultLVColumn});
            this.ComponentsListView.FullRowSelect = true;
            LanguagesGroup.Header = "Languages";
            LanguagesGroup.Name = "LanguagesGroup";
            LanguagesGroup.Tag = "lng=627;";
            AddonsGroup.Header = "Addons";
            AddonsGroup.Name = "AddonsGroup";
            AddonsGroup.Tag = "Lng=803;";
            RecordsGroup.Header = "Records";
            RecordsGroup.Name = "RecordsGroup";
            RecordsGroup.Tag = "Lng=805;";
            AutoTasksGroup.Header = "Automated Tasks";
            AutoTasksGroup.Name = "AutoTasksGroup";
            AutoTasksGroup.Tag = "Lng=1246;";
            FilesGroup.Header = "Files";
            FilesGroup.Name = "FilesGroup";
            FilesGroup.Tag = "Lng=804;";
            SubComponentsErrorGroup.Header = "Sub-Components Errors";
            SubComponentsErrorGroup.Name = "SubComponentsErrorGroup";
            SubComponentsErrorGroup.Tag = "lng=1096;";
			listViewGroup1.Header = "Actions Set Outlook Add-In";
			listViewGroup1.Name = "DataObjOutlooksGroup";
			listViewGroup1.Tag = "lng=1277;";
			ActionsGroup.Header = "Actions";
			ActionsGroup.Name = "ActionsGroup";
            this.ComponentsListView.Groups.AddRange(new System.Windows.Forms.ListViewGroup[] {
            LanguagesGroup,
            AddonsGroup,
            RecordsGroup,
            AutoTasksGroup,
            FilesGroup,
            SubComponentsErrorGroup,
            listViewGroup1,
            ActionsGroup});
            this.ComponentsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.ComponentsListView.HideSelection = false;
            this.ComponentsListView.Location = new System.Drawing.Point(12, 108);
            this.ComponentsListView.MultiSelect = false;
            this.ComponentsListView.Name = "ComponentsListView";
            this.ComponentsListView.OwnerDraw = true;
            this.ComponentsListView.Size = new System.Drawing.Size(773, 381);
            this.ComponentsListView.SmallImageList = this.LVImageList;
            this.ComponentsListView.TabIndex = 0;
            this.ComponentsListView.UseCompatibleStateImageBehavior = false;
            this.ComponentsListView.View = System.Windows.Forms.View.Details;
            // 
            // NameLVColumn
            // 
            this.NameLVColumn.DisplayIndex = 1;
            this.NameLVColumn.Tag = "Lng=137;";
            this.NameLVColumn.Text = "Name";
            this.NameLVColumn.Width = 250;
            // 
            // FlagLVColumn
            // 
            this.FlagLVColumn.DisplayIndex = 0;
            this.FlagLVColumn.Text = "";
            this.FlagLVColumn.Width = 30;
            // 
            // ActionLVColumn
            // 
            this.ActionLVColumn.Tag = "Lng=795;";
            this.ActionLVColumn.Text = "Action";
            this.ActionLVColumn.Width = 100;
            // 
            // ProgressLVColumn
            // 
            this.ProgressLVColumn.Tag = "Lng=796;";
            this.ProgressLVColumn.Text = "Progress";
            this.ProgressLVColumn.Width = 100;
            // 
            // ResultLVColumn
            // 
            this.ResultLVColumn.Tag = "Lng=797;";
            this.ResultLVColumn.Text = "Result";
            this.ResultLVColumn.Width = 500;
            // 
            // LVImageList
            // 
            this.LVImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("LVImageList.ImageStream")));
            this.LVImageList.TransparentColor = System.Drawing.Color.Transparent;
            this.LVImageList.Images.SetKeyName(0, "addon");
            this.LVImageList.Images.SetKeyName(1, "file");
            this.LVImageList.Images.SetKeyName(2, "record");
            this.LVImageList.Images.SetKeyName(3, "install");
            this.LVImageList.Images.SetKeyName(4, "faileditem");
            this.LVImageList.Images.SetKeyName(5, "completeditem");
            this.LVImageList.Images.SetKeyName(6, "currentitem");
            this.LVImageList.Images.SetKeyName(7, "autotask");
            this.LVImageList.Images.SetKeyName(8, "action");
            // 
            // OKUIButton
            // 
            this.OKUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.OKUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.OKUIButton.Enabled = false;
            this.OKUIButton.Location = new System.Drawing.Point(710, 495);
            this.OKUIButton.Name = "OKUIButton";
            this.OKUIButton.Size = new System.Drawing.Size(75, 23);
            this.OKUIButton.TabIndex = 1;
            this.OKUIButton.Tag = "Lng=1;";
            this.OKUIButton.Text = "OK";
            this.OKUIButton.UseVisualStyleBackColor = true;
            this.OKUIButton.Click += new System.EventHandler(this.OKUIButton_Click);
            // 
            // ProcessProgressBar
            // 
            this.ProcessProgressBar.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ProcessProgressBar.Location = new System.Drawing.Point(12, 51);
            this.ProcessProgressBar.Name = "ProcessProgressBar";
            this.ProcessProgressBar.Size = new System.Drawing.Size(773, 19);
            this.ProcessProgressBar.TabIndex = 4;
            // 
            // ProgressInfoLabel
            // 
            this.ProgressInfoLabel.AutoSize = true;
            this.ProgressInfoLabel.Location = new System.Drawing.Point(12, 30);
            this.ProgressInfoLabel.Name = "ProgressInfoLabel";
            this.ProgressInfoLabel.Size = new System.Drawing.Size(0, 13);
            this.ProgressInfoLabel.TabIndex = 5;
			// 
			// PackageInstall
			// 
			this.AcceptButton = this.OKUIButton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.OKUIButton;
			this.ClientSize = new System.Drawing.Size(797, 530);
            this.Controls.Add(this.ProgressInfoLabel);
            this.Controls.Add(this.ProcessProgressBar);
            this.Controls.Add(ProgressLabel);
            this.Controls.Add(DetailLabel);
            this.Controls.Add(this.OKUIButton);
            this.Controls.Add(this.ComponentsListView);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Name = "PackageInstall";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Tag = "Lng=783;";
			this.Text = "Package Install";
            this.Load += new System.EventHandler(this.PackageInstall_Load);
            this.Shown += new System.EventHandler(this.PackageInstall_Shown);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.PackageInstall_FormClosed);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.PackageInstall_FormClosing);
			this.ResumeLayout(false);
            this.PerformLayout();
		}

		#endregion
	}
}
