/*
 * Dialog that lists installed language cultures and returns the resource file paths of those the
 * user checks. On Load, LoadCulturesList reads culture elements from the application's
 * installed-cultures helper. It adds a LanguageInfo to a sorted checked list box for each entry
 * whose add-on ID is non-empty and which the helper's add-on check rejects. Each entry's path is
 * built under the user resources folder. Clicking OK rebuilds FileNames from the checked entries,
 * and the caller reads it after the dialog closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using static Tordezo.Foundation.Instances;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    public class InstalledLanguagesSelector : Form
    {
        /// <summary>
        /// One culture's attributes. ToString returns Description, so the sorted list box both
        /// shows and orders entries by that text.
        /// </summary>
        private struct LanguageInfo
        {
            public string ID;
            public string LCID;
            public string Description;
            public string FileName;

            public LanguageInfo(string id, string lcid, string description, string filename)
            {
                ID = id;
                LCID = lcid;
                Description = description;
                FileName = filename;
            }

            public override string ToString()
            {
                return Description;
            }
        }

        private CheckedListBox LanguagesCheckedListBox;
        private Button CancelUIButton;
        private Button OKUIButton;

        /// <summary>
        /// Created with the form and only cleared and refilled by OK, so callers get an empty list
        /// rather than null when nothing is checked.
        /// </summary>
        private List<string> _filenames = new List<string>();

        private IContainer components = null;

        public InstalledLanguagesSelector()
        {            
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            this.MinimumSize = base.Size;
            Tordezo.Foundation.Utils.InitializeForm(this, "Common");
        }
        //---Properties------------------------------
        public List<string> FileNames
        {
            get { return _filenames; }
        }
        //---+---+---+---+---+---+---+---+---+---+---+

        private void LoadCulturesList()
        {
            MSXML2.IXMLDOMNodeList nodelist = Tordezo.Foundation.Instances.Application.Languages.ResourcesHelper.InstalledCulturesHelper.GetCulturesList();
            
            // A null node list leaves the box empty.
            if (nodelist != null)
            {
                foreach (MSXML2.IXMLDOMElement node in nodelist)
                {
                    string id = (string)node.getAttribute("AddonId");
                    string lcid = (string)node.getAttribute("LCID-Hex");
                    string description = Tordezo.Foundation.Instances.Application.Languages.GetLangFromXML((string)node.getAttribute("DisplayName"), null);

                    // An entry is kept only when the add-on check returns false and the ID is
                    // non-empty. The ID also names the resource file.
                    if (!Tordezo.Foundation.Instances.Application.Languages.ResourcesHelper.InstalledCulturesHelper.IsTordezoAddon(id))
                    {
                        if (!string.IsNullOrEmpty(id))
                        {
                            string filename = GetUserAddonFilename(id);
                            LanguagesCheckedListBox.Items.Add(new LanguageInfo(id, lcid, description, filename));
                        }
                    }
                }
            }
        }

        private string GetUserAddonFilename(string addonId)
        {
            // For an ID of "abc", Path.Combine yields the user resources path, then "resource",
            // then "abc.sxm", joined with the platform separator.
            string filename = System.IO.Path.Combine(
                System.IO.Path.Combine(
                    Tordezo.Foundation.Instances.Application.Languages.GetUserResourcesPath(), "resource"), addonId + ".sxm");
           return filename;
        }

        // - Events                        
        private void OKUIButton_Click(object sender, EventArgs e)
        {
            // Cleared first, so paths from an earlier OK on the same form are not kept.
            _filenames.Clear();

            // CheckedItems come in list order, which is sorted by Description, so FileNames
            // follows that order.
            foreach (LanguageInfo info in LanguagesCheckedListBox.CheckedItems)
            {
                _filenames.Add(info.FileName);             
            }
        }
       
        // ~ - Events

        //-------------------------------------------------
        // METHODS - FORM EVENTS
        //-------------------------------------------------
        private void InstalledLanguagesSelector_Load(object sender, EventArgs e)
        {
            LoadCulturesList();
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
            if (disposing && (components != null))
                components.Dispose();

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
            LanguagesCheckedListBox = new CheckedListBox();
            CancelUIButton = new Button();
            OKUIButton = new Button();
            Label lblInstalledLanguagesInfo = new Label();
            this.SuspendLayout();
            // 
            // lblInstalledLanguagesInfo
            // 
            lblInstalledLanguagesInfo.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left)
                        | AnchorStyles.Right)));
            lblInstalledLanguagesInfo.Location = new Point(12, 9);
            lblInstalledLanguagesInfo.Name = "InstalledLanguagesInfoLabel";
            lblInstalledLanguagesInfo.Size = new Size(345, 60);
            lblInstalledLanguagesInfo.TabIndex = 8;
            lblInstalledLanguagesInfo.Tag = "lng=1082;";
            lblInstalledLanguagesInfo.Text = "Installed languages info";
            // 
            // LanguagesCheckedListBox
            // 
            this.LanguagesCheckedListBox.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Left)
                        | AnchorStyles.Right)));
            this.LanguagesCheckedListBox.CheckOnClick = true;
            this.LanguagesCheckedListBox.IntegralHeight = false;
            this.LanguagesCheckedListBox.Location = new Point(12, 72);
            this.LanguagesCheckedListBox.Name = "LanguagesCheckedListBox";
            this.LanguagesCheckedListBox.ScrollAlwaysVisible = true;
            this.LanguagesCheckedListBox.Size = new Size(345, 192);
            this.LanguagesCheckedListBox.Sorted = true;
            this.LanguagesCheckedListBox.TabIndex = 1;
            // 
            // CancelUIButton
            // 
            this.CancelUIButton.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.CancelUIButton.DialogResult = DialogResult.Cancel;
            this.CancelUIButton.Location = new Point(282, 270);
            this.CancelUIButton.Name = "CancelUIButton";
            this.CancelUIButton.Size = new Size(75, 23);
            this.CancelUIButton.TabIndex = 7;
            this.CancelUIButton.Tag = "Lng=2;";
            this.CancelUIButton.Text = "Cancel";
            this.CancelUIButton.UseVisualStyleBackColor = true;
            // 
            // OKUIButton
            // 
            this.OKUIButton.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.OKUIButton.DialogResult = DialogResult.OK;
            this.OKUIButton.Location = new Point(201, 270);
            this.OKUIButton.Name = "OKUIButton";
            this.OKUIButton.Size = new Size(75, 23);
            this.OKUIButton.TabIndex = 6;
            this.OKUIButton.Tag = "Lng=1;";
            this.OKUIButton.Text = "OK";
            this.OKUIButton.UseVisualStyleBackColor = true;
            this.OKUIButton.Click += new EventHandler(OKUIButton_Click);
            // 
            // InstalledLanguagesSelector
            // 
            this.AcceptButton = this.OKUIButton;
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.CancelButton = this.CancelUIButton;
            this.ClientSize = new Size(369, 305);
            this.Controls.Add(lblInstalledLanguagesInfo);
            this.Controls.Add(this.CancelUIButton);
            this.Controls.Add(this.OKUIButton);
            this.Controls.Add(this.LanguagesCheckedListBox);
            this.Font = new Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.Name = "InstalledLanguagesSelector";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Tag = "lng=1081;";
            this.Text = "Installed Languages";
            this.Load += new EventHandler(InstalledLanguagesSelector_Load);            
            this.ResumeLayout(false);
        }
    }
}
