/*
 * Dialog that lists automated tasks with their data object and next run time, and returns the IDs
 * of the tasks the user checks. On Load, LoadAutoTasksList loads a COM task collection. It skips
 * system tasks and those AutoTasksHelper reports as unavailable, and adds one row per remaining
 * task with the task object in the row's Tag. Check changes enable OK only while one or more rows
 * are checked. Clicking OK turns the checked rows into the SelectedIds array, which the caller
 * reads after the dialog closes.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using static Tordezo.Foundation.Instances;

using GarreZo;
using Tordezo.Extensibility.Packages;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    public class InstalledAutoTasksSelector : System.Windows.Forms.Form
    {
        /// <summary>
        /// Filled by OKUIButton_Click in checked-row order. Null means nothing was chosen or OK was
        /// not clicked.
        /// </summary>
        private int[] _selectedIds = null;

        //-------------------------------------------------
        // CONTROLS DEFINITION
        //-------------------------------------------------
        // buttons
        private System.Windows.Forms.Button CancelUIButton;
        private System.Windows.Forms.Button OKUIButton;

        private System.Windows.Forms.Label InstalledAutoTasksInfoLabel;
        private ListView AutoTasksListView;

        private ColumnHeader NameColumnHeader;
        private ColumnHeader DataObjectColumnHeader;
        private ColumnHeader NextRunColumnHeader;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public InstalledAutoTasksSelector()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Keeps the form from being resized below its designed size.
            this.MinimumSize    = base.Size ;
            Tordezo.Foundation.Utils.InitializeForm(this, "Common");
        }        

        // Properties

        public int[] SelectedIds
        {
            get { return this._selectedIds; }
        }

        //-------------------------------------------------
        // METHODS
        //-------------------------------------------------

        private void LoadAutoTasksList()
        {
            CAutoTasks autotasks = null;

            // Created before BeginUpdate and outside the try, so an exception here leaves the list
            // untouched and propagates out of the Load handler.
            autotasks = new CAutoTasksClass();

            this.AutoTasksListView.BeginUpdate();

            this.AutoTasksListView.Items.Clear();

            try
            {
                try
                {
                    // A false result leaves the list empty. The empty catch below swallows any
                    // exception and keeps the rows added before it.
                    if (autotasks.Load(-1, false, string.Empty, false, true, true, true))
                    {
                        foreach (CAutoTask autotask in autotasks)
                        {
                            // skip system autotasks
                            if (autotask.System)
                                continue;

                            // skip autotasks which their underline objects are not available
                            if (!AutoTasksHelper.IsAutoTaskAvailable(autotask))
                                continue;

                            ListViewItem item = this.AutoTasksListView.Items.Add(autotask.ParsedName);

                            item.Tag = autotask;
                            item.ToolTipText = autotask.ParsedDescription;

                            item.SubItems.Add(autotask.DataObjectName);

                            // A task without a recurrence manager gets an empty Next run cell, so
                            // every row still fills all three columns.
                            if (autotask.RecurrenceManager == null)
                                item.SubItems.Add(String.Empty);
                            else
                                item.SubItems.Add(autotask.RecurrenceManager.NextRun.ToString());
                        }
                    }
                }
                catch { }
            }
            finally
            {
                if (System.Runtime.InteropServices.Marshal.IsComObject(autotasks)) System.Runtime.InteropServices.Marshal.ReleaseComObject(autotasks);
            }

            // Runs after the finally block, so it is reached only when the load and release steps
            // complete without throwing.
            this.AutoTasksListView.EndUpdate();
        }


        private void InstalledAutoTasksSelector_Load(object sender, EventArgs e)
        {
            this.LoadAutoTasksList();
        }

        private void OKUIButton_Click(object sender, EventArgs e)
        {            
            if (this.AutoTasksListView.CheckedItems != null && 
                this.AutoTasksListView.CheckedItems.Count > 0)
            {
                int i = 0;
                // The array is sized to the checked count and filled by a running index. For
                // example, three checked rows holding tasks with IDs 7, 12 and 40 give [7, 12,
                // 40].
                this._selectedIds = new int[this.AutoTasksListView.CheckedItems.Count ];

                foreach (ListViewItem item in this.AutoTasksListView.CheckedItems)
                {                    
                    // Every row's Tag is set to its CAutoTask in LoadAutoTasksList, so this cast
                    // finds a task.
                    this._selectedIds[i] = (item.Tag as CAutoTask).ID ;

                    i += 1 ;
                }
            }
            else
                this._selectedIds = null ;
        }

        private void AutoTasksListView_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            // OK is enabled only while at least one row is checked. It starts disabled in
            // InitializeComponent.
            this.OKUIButton.Enabled = (this.AutoTasksListView.CheckedItems != null && 
                                       this.AutoTasksListView.CheckedItems.Count > 0);
        }

        //-------------------------------------------------
        // METHODS - DISPOSING
        //-------------------------------------------------
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so only the base disposal runs.
            if (disposing && (this.components != null))
                this.components.Dispose();

            base.Dispose(disposing);
        }

        //-------------------------------------------------
        // METHODS - CONTROLS INITIALIZATION
        //-------------------------------------------------
        /// <summary>
        /// Initializes all controls
        /// </summary>
        private void InitializeComponent()
        {
            this.InstalledAutoTasksInfoLabel = new System.Windows.Forms.Label();
            this.CancelUIButton = new System.Windows.Forms.Button();
            this.OKUIButton = new System.Windows.Forms.Button();
            this.AutoTasksListView = new System.Windows.Forms.ListView();
            this.NameColumnHeader = new System.Windows.Forms.ColumnHeader();
            this.DataObjectColumnHeader = new System.Windows.Forms.ColumnHeader();
            this.NextRunColumnHeader = new System.Windows.Forms.ColumnHeader();
            this.SuspendLayout();
            // 
            // InstalledAutoTasksInfoLabel
            // 
            this.InstalledAutoTasksInfoLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.InstalledAutoTasksInfoLabel.Location = new System.Drawing.Point(12, 9);
            this.InstalledAutoTasksInfoLabel.Name = "InstalledAutoTasksInfoLabel";
            this.InstalledAutoTasksInfoLabel.Size = new System.Drawing.Size(647, 60);
            this.InstalledAutoTasksInfoLabel.TabIndex = 10;
            this.InstalledAutoTasksInfoLabel.Tag = "lng=1248;";
            this.InstalledAutoTasksInfoLabel.Text = "Installed autotasks info";
            // 
            // CancelUIButton
            // 
            this.CancelUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.CancelUIButton.Location = new System.Drawing.Point(584, 381);
            this.CancelUIButton.Name = "CancelUIButton";
            this.CancelUIButton.Size = new System.Drawing.Size(75, 23);
            this.CancelUIButton.TabIndex = 9;
            this.CancelUIButton.Tag = "Lng=2;";
            this.CancelUIButton.Text = "Cancel";
            this.CancelUIButton.UseVisualStyleBackColor = true;
            // 
            // OKUIButton
            // 
            this.OKUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.OKUIButton.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.OKUIButton.Enabled = false;
            this.OKUIButton.Location = new System.Drawing.Point(503, 381);
            this.OKUIButton.Name = "OKUIButton";
            this.OKUIButton.Size = new System.Drawing.Size(75, 23);
            this.OKUIButton.TabIndex = 8;
            this.OKUIButton.Tag = "Lng=1;";
            this.OKUIButton.Text = "OK";
            this.OKUIButton.UseVisualStyleBackColor = true;
            this.OKUIButton.Click += new System.EventHandler(this.OKUIButton_Click);
            // 
            // AutoTasksListView
            // 
            this.AutoTasksListView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.AutoTasksListView.CheckBoxes = true;
            this.AutoTasksListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.NameColumnHeader,
            this.DataObjectColumnHeader,
            this.NextRunColumnHeader});
            this.AutoTasksListView.FullRowSelect = true;
            this.AutoTasksListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.AutoTasksListView.Location = new System.Drawing.Point(12, 72);
            this.AutoTasksListView.Name = "AutoTasksListView";
            this.AutoTasksListView.ShowItemToolTips = true;
            this.AutoTasksListView.Size = new System.Drawing.Size(647, 303);
            this.AutoTasksListView.TabIndex = 11;
            this.AutoTasksListView.UseCompatibleStateImageBehavior = false;
            this.AutoTasksListView.View = System.Windows.Forms.View.Details;
            this.AutoTasksListView.ItemChecked += new System.Windows.Forms.ItemCheckedEventHandler(this.AutoTasksListView_ItemChecked);
            // 
            // NameColumnHeader
            // 
            this.NameColumnHeader.Tag = "Lng=137;";
            this.NameColumnHeader.Text = "Name";
            this.NameColumnHeader.Width = 150;
            // 
            // DataObjectColumnHeader
            // 
            this.DataObjectColumnHeader.Tag = "Lng=153;";
            this.DataObjectColumnHeader.Text = "Data object";
            this.DataObjectColumnHeader.Width = 150;
            // 
            // NextRunColumnHeader
            // 
            this.NextRunColumnHeader.Tag = "Lng=1250;";
            this.NextRunColumnHeader.Text = "Next run";
            this.NextRunColumnHeader.Width = 150;
            // 
            // InstalledAutoTasksSelector
            // 
            this.AcceptButton = this.OKUIButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.CancelUIButton;
            this.ClientSize = new System.Drawing.Size(671, 416);
            this.Controls.Add(this.AutoTasksListView);
            this.Controls.Add(this.InstalledAutoTasksInfoLabel);
            this.Controls.Add(this.CancelUIButton);
            this.Controls.Add(this.OKUIButton);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "InstalledAutoTasksSelector";
            this.Tag = "Lng=1249;";
            this.Text = "Installed automated tasks";
            this.Load += new System.EventHandler(this.InstalledAutoTasksSelector_Load);
            this.ResumeLayout(false);

        }
    }
}
