/*
 * Dialog that lists the installed entries of a COM CDataObjOutlook collection as checkable rows
 * and returns the checked entries. On Load, LoadDataObjOutlooksList creates a fresh collection and
 * asks it to refresh each entry's installed flag. It then adds one row per installed entry and
 * keeps the object in that row's Tag. Each check change enables OK only while at least one row is
 * checked. Clicking OK copies the tagged objects of the checked rows into DataObjOutlookList,
 * which the caller reads after the dialog closes. The constructor and each event handler catch
 * exceptions and show their text in a message.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using static Tordezo.Foundation.Instances;

using ValraTro;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    public class DataObjOutlookSelector : System.Windows.Forms.Form
    {
        /// <summary>
        /// Null until OK is clicked with at least one row checked. Set back to null when OK runs
        /// with none checked.
        /// </summary>
        private List<CDataObjOutlook> _dataObjOutlookList = null;

        //-------------------------------------------------
        // CONTROLS DEFINITION
        //-------------------------------------------------
        // buttons
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;

        private System.Windows.Forms.Label lblActionsSetOutlookAddIn;
        private ListView lvwDataObjOutlooks;

        private ColumnHeader NameColumnHeader;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public DataObjOutlookSelector()
        {
            try
            {
                //
                // Required for Windows Form Designer support
                //
                InitializeComponent();

                // Fixes the minimum size at the designed size, so the anchored list, label and
                // buttons never shrink below their laid-out positions.
                this.MinimumSize = base.Size;
                Tordezo.Foundation.Utils.InitializeForm(this, "Common");
            }
            catch (Exception ex)
            {
                Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
            }
        }

        // Properties

        public List<CDataObjOutlook> DataObjOutlookList
        {
            get { return this._dataObjOutlookList; }
        }
        //-------------------------------------------------
        // METHODS
        //-------------------------------------------------

        private void LoadDataObjOutlooksList()
        {
            CDataObjOutlooks dataObjOutlooks = null;

            try
            {
                dataObjOutlooks = new CDataObjOutlooksClass();
                // The installed flag is refreshed before the loop, because only entries whose
                // IsInstalled is true get a row.
                dataObjOutlooks.CheckAndSetObjectsIsInstalled();

                // BeginUpdate holds off repainting while rows are added. The EndUpdate in the
                // finally block pairs with it when loading fails partway.
                this.lvwDataObjOutlooks.BeginUpdate();

                this.lvwDataObjOutlooks.Items.Clear();

                // This inner catch reports a failure during enumeration and keeps the rows already
                // added. The outer catch covers creating or refreshing the collection.
                try
                {
                    foreach (CDataObjOutlook dataObjOutlook in dataObjOutlooks)
                    {
                        if (dataObjOutlook.IsInstalled)
                        {
                            ListViewItem item = this.lvwDataObjOutlooks.Items.Add(dataObjOutlook.Name);

                            // The Tag carries the object itself, and btnOK_Click casts it back to
                            // CDataObjOutlook.
                            item.Tag = dataObjOutlook;
                            item.ToolTipText = dataObjOutlook.Name;
                        }
                    }

                }
                catch (Exception ex)
                {
                    Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
                }
            }
            catch (Exception ex)
            {
                Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
            }
            finally
            {
                // Releases the collection's COM wrapper when it is a COM object.
                if (System.Runtime.InteropServices.Marshal.IsComObject(dataObjOutlooks)) System.Runtime.InteropServices.Marshal.ReleaseComObject(dataObjOutlooks);
                lvwDataObjOutlooks.EndUpdate();
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                // Checked rows are gathered in list order. For example, with rows A, B and C, and
                // A and C checked, the result is [A, C].
                if (this.lvwDataObjOutlooks.CheckedItems != null &&
                    this.lvwDataObjOutlooks.CheckedItems.Count > 0)
                {
                    this._dataObjOutlookList = new List<CDataObjOutlook>();

                    foreach (ListViewItem item in this.lvwDataObjOutlooks.CheckedItems)
                    {
                        this._dataObjOutlookList.Add((CDataObjOutlook)item.Tag);
                    }
                }
                else
                    this._dataObjOutlookList = null;

            }
            catch (Exception ex)
            {
                Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
            }
        }

        private void lvwDataObjOutlooks_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            try
            {
                // Recomputed after every check change. OK starts disabled in InitializeComponent,
                // which matches the empty list.
                this.btnOK.Enabled = (this.lvwDataObjOutlooks.CheckedItems != null &&
                                           this.lvwDataObjOutlooks.CheckedItems.Count > 0);

            }
            catch (Exception ex)
            {
                Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
            }
        }

        /// <summary>
        /// Rows are filled on Load rather than in the constructor, so the COM collection is created
        /// only when the form is shown.
        /// </summary>
        private void DataObjOutlookSelector_Load(object sender, EventArgs e)
        {
            try
            {
                this.LoadDataObjOutlooksList();
            }
            catch (Exception ex)
            {
                Tordezo.Foundation.Instances.Application.ShowMessage(ex.ToString());
            }
        }

        //-------------------------------------------------
        // METHODS - DISPOSING
        //-------------------------------------------------
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it stays null and only the base
            // form's disposal runs.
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
            this.lblActionsSetOutlookAddIn = new System.Windows.Forms.Label();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.lvwDataObjOutlooks = new System.Windows.Forms.ListView();
            this.NameColumnHeader = new System.Windows.Forms.ColumnHeader();
            this.SuspendLayout();
            // 
            // lblActionsSetOutlookAddIn
            // 
            this.lblActionsSetOutlookAddIn.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.lblActionsSetOutlookAddIn.Location = new System.Drawing.Point(12, 9);
            this.lblActionsSetOutlookAddIn.Name = "lblActionsSetOutlookAddIn";
            this.lblActionsSetOutlookAddIn.Size = new System.Drawing.Size(647, 60);
            this.lblActionsSetOutlookAddIn.TabIndex = 10;
            this.lblActionsSetOutlookAddIn.Tag = "lng=1279;";
            this.lblActionsSetOutlookAddIn.Text = "Actions Set Outlook Add-In Info";
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(584, 381);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 9;
            this.btnCancel.Tag = "Lng=2;";
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Enabled = false;
            this.btnOK.Location = new System.Drawing.Point(503, 381);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 8;
            this.btnOK.Tag = "Lng=1;";
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // lvwDataObjOutlooks
            // 
            this.lvwDataObjOutlooks.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.lvwDataObjOutlooks.CheckBoxes = true;
            this.lvwDataObjOutlooks.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.NameColumnHeader});
            this.lvwDataObjOutlooks.FullRowSelect = true;
            this.lvwDataObjOutlooks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvwDataObjOutlooks.Location = new System.Drawing.Point(12, 72);
            this.lvwDataObjOutlooks.Name = "lvwDataObjOutlooks";
            this.lvwDataObjOutlooks.ShowItemToolTips = true;
            this.lvwDataObjOutlooks.Size = new System.Drawing.Size(647, 303);
            this.lvwDataObjOutlooks.TabIndex = 11;
            this.lvwDataObjOutlooks.UseCompatibleStateImageBehavior = false;
            this.lvwDataObjOutlooks.View = System.Windows.Forms.View.Details;
            this.lvwDataObjOutlooks.ItemChecked += new System.Windows.Forms.ItemCheckedEventHandler(this.lvwDataObjOutlooks_ItemChecked);
            // 
            // NameColumnHeader
            // 
            this.NameColumnHeader.Tag = "Lng=137;";
            this.NameColumnHeader.Text = "Name";
            this.NameColumnHeader.Width = 1500;
            // 
            // DataObjOutlookSelector
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(671, 416);
            this.Controls.Add(this.lvwDataObjOutlooks);
            this.Controls.Add(this.lblActionsSetOutlookAddIn);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Name = "DataObjOutlookSelector";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Lng=1280;";
            this.Text = "Actions Set Outlook Add-In List";
            this.Load += new System.EventHandler(this.DataObjOutlookSelector_Load);
            this.ResumeLayout(false);

        }
    }
}
