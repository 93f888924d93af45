/*
 * Lets the user pick where a package is installed: a base of either the documents or the data
 * location plus a relative folder, joined into a token-prefixed string such as "$doc_path\Addons"
 * that is kept in _path and exposed through Path. A caller may set Path before showing the form,
 * and Load splits it back into the radio buttons and the text box. Each edit to those controls
 * rebuilds _path through GetPath and refreshes the preview. OK closes with DialogResult.OK only
 * when _path is non-empty, so a caller reads Path after that result.
 */
using System;
using System.Windows.Forms;
using Tordezo.Extensibility.Packages;
using Application = Tordezo.Foundation.Application;

namespace Tordezo.Accounting.Packages.Wizard
{
    /// <summary>
    /// Represents a dialog where a user will be able to select a path where the package can be installed.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public class InstallPathSelector : Form
    {
		private System.Windows.Forms.GroupBox BasePathSelectionGroup;
		private System.Windows.Forms.RadioButton DataPathRadioButton;
		private System.Windows.Forms.RadioButton DocumentsPathRadioButton;
		private System.Windows.Forms.TextBox FolderTextBox;
		private System.Windows.Forms.Label FolderLabel;
		private System.Windows.Forms.Label PreviewLabelTitle;
		private System.Windows.Forms.Label PreviewLabel;
		private System.Windows.Forms.Button OKUIButton;
		private System.Windows.Forms.Button CancelUIButton;
		
		/// <summary>
		/// True only while Load fills the controls, so the change handler fired by those
		/// assignments cannot rebuild _path from a half-filled form and overwrite the incoming
		/// value.
		/// </summary>
		private bool _initializing = false;
		/// <summary>
		/// Holds the token-prefixed path; an empty string means no valid path yet.
		/// </summary>
		private string _path = String.Empty;
		private System.ComponentModel.IContainer components = null;

        public InstallPathSelector()
        {
            InitializeComponent();
        }

        #region Properties

        /// <summary>
        /// Gets or sets the current path.
        /// </summary>
        public string Path
        {
            get { return _path; }
            set { _path = value; }
        }

        #endregion

        #region Methods

        private string GetPath()
        {
            try
            {
                // Example: with Documents checked, the text "Addons\Bank" gives
                // "$doc_path\Addons\Bank", while "\Addons" keeps its own backslash, so exactly one
                // separator follows the token.
                if (Extensibility.Packages.Utils.ValidatePath(FolderTextBox.Text))
                {
                    return ((DocumentsPathRadioButton.Checked) ? "$doc_path" : "$data_path") + ((FolderTextBox.Text.Substring(0, 1) == "\\") ? FolderTextBox.Text : "\\" + FolderTextBox.Text);
                }
                else
                {
                    return String.Empty;
                }
            }
            catch
            {
                // Any exception, for instance Substring on an empty text box, is handled the same
                // way as a failed validation.
                return String.Empty;
            }
        }

        private void SetPath(string path)
        {
            char[] splitter = { '\\' };
            // Each prefix is compared and then stripped together with any leading backslashes; a
            // path with neither prefix leaves the controls unchanged.
            if (path.Substring(0, "$doc_path".Length) == "$doc_path")
            {
                DocumentsPathRadioButton.Checked = true;
                FolderTextBox.Text = path.Substring("$doc_path".Length).TrimStart(splitter);
            }
            else if (path.Substring(0, "$data_path".Length) == "$data_path")
            {
                DataPathRadioButton.Checked = true;
                FolderTextBox.Text = path.Substring("$data_path".Length).TrimStart(splitter);
            }
            PreviewPath();
        }

        private void PreviewPath()
        {
            PreviewLabel.Text = Extensibility.Packages.Utils.PreviewParsePath(_path);
        }

        #endregion

        #region UI

        private void InstallPathSelector_Load(object sender, EventArgs e)
        {
            Tordezo.Foundation.Utils.InitializeForm(this, Lang.Project);
            _initializing = true;
            // With no incoming path the dialog defaults to Data Path, but the handler is
            // suppressed, so _path stays empty and OK is refused until the user edits something.
            if (_path == String.Empty)
            {
                DataPathRadioButton.Checked = true;
            }
            else
            {
                SetPath(_path);
            }
            _initializing = false;
        }

        private void FormDataChangedHandler(object sender, EventArgs e)
        {
            if (!_initializing)
            {
                // Wired to both radio buttons' CheckedChanged and to the text box's TextChanged,
                // so switching the base fires it once per button; each call recomputes from the
                // current controls.
                _path = GetPath();
                if (String.IsNullOrEmpty(_path))
                {
                    PreviewLabel.Text = Lang.GetText(Lang.InvalidPathChars);
                }
                else
                {
                    PreviewPath();
                }
            }
        }

        private void OKUIButton_Click(object sender, EventArgs e)
        {
            // An empty path keeps the form open with a warning; Cancel closes through the button's
            // own DialogResult instead.
            if (String.IsNullOrEmpty(_path))
            {
                Application.ShowMessage(Lang.GetText(Lang.InvalidPathChars), Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            else
            {
                DialogResult = DialogResult.OK;
                this.Close();
            }
        }
        #region Windows Form Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.BasePathSelectionGroup = new System.Windows.Forms.GroupBox();
			this.DataPathRadioButton = new System.Windows.Forms.RadioButton();
			this.DocumentsPathRadioButton = new System.Windows.Forms.RadioButton();
			this.FolderTextBox = new System.Windows.Forms.TextBox();
			this.FolderLabel = new System.Windows.Forms.Label();
			this.PreviewLabelTitle = new System.Windows.Forms.Label();
			this.PreviewLabel = new System.Windows.Forms.Label();
			this.OKUIButton = new System.Windows.Forms.Button();
			this.CancelUIButton = new System.Windows.Forms.Button();
			this.BasePathSelectionGroup.SuspendLayout();
			this.SuspendLayout();
			// 
			// BasePathSelectionGroup
			// 
			this.BasePathSelectionGroup.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.BasePathSelectionGroup.Controls.Add(this.DataPathRadioButton);
			this.BasePathSelectionGroup.Controls.Add(this.DocumentsPathRadioButton);
			this.BasePathSelectionGroup.Location = new System.Drawing.Point(12, 12);
			this.BasePathSelectionGroup.Name = "BasePathSelectionGroup";
			this.BasePathSelectionGroup.Size = new System.Drawing.Size(461, 69);
			this.BasePathSelectionGroup.TabIndex = 0;
			this.BasePathSelectionGroup.TabStop = false;
			this.BasePathSelectionGroup.Tag = "Lng=778;";
			this.BasePathSelectionGroup.Text = "Base path";
			// 
			// DataPathRadioButton
			// 
			this.DataPathRadioButton.AutoSize = true;
			this.DataPathRadioButton.Location = new System.Drawing.Point(6, 43);
			this.DataPathRadioButton.Name = "DataPathRadioButton";
			this.DataPathRadioButton.Size = new System.Drawing.Size(73, 17);
			this.DataPathRadioButton.TabIndex = 1;
			this.DataPathRadioButton.TabStop = true;
			this.DataPathRadioButton.Tag = "Lng=780;";
			this.DataPathRadioButton.Text = "Data Path";
			this.DataPathRadioButton.UseVisualStyleBackColor = true;
			this.DataPathRadioButton.CheckedChanged += new System.EventHandler(this.FormDataChangedHandler);
			// 
			// DocumentsPathRadioButton
			// 
			this.DocumentsPathRadioButton.AutoSize = true;
			this.DocumentsPathRadioButton.Location = new System.Drawing.Point(6, 20);
			this.DocumentsPathRadioButton.Name = "DocumentsPathRadioButton";
			this.DocumentsPathRadioButton.Size = new System.Drawing.Size(142, 17);
			this.DocumentsPathRadioButton.TabIndex = 0;
			this.DocumentsPathRadioButton.TabStop = true;
			this.DocumentsPathRadioButton.Tag = "Lng=779;";
			this.DocumentsPathRadioButton.Text = "User \"Documents\" folder";
			this.DocumentsPathRadioButton.UseVisualStyleBackColor = true;
			this.DocumentsPathRadioButton.CheckedChanged += new System.EventHandler(this.FormDataChangedHandler);
			// 
			// FolderTextBox
			// 
			this.FolderTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.FolderTextBox.Location = new System.Drawing.Point(12, 111);
			this.FolderTextBox.Name = "FolderTextBox";
			this.FolderTextBox.Size = new System.Drawing.Size(461, 21);
			this.FolderTextBox.TabIndex = 2;
			this.FolderTextBox.TextChanged += new System.EventHandler(this.FormDataChangedHandler);
			// 
			// FolderLabel
			// 
			this.FolderLabel.AutoSize = true;
			this.FolderLabel.Location = new System.Drawing.Point(9, 91);
			this.FolderLabel.Name = "FolderLabel";
			this.FolderLabel.Size = new System.Drawing.Size(37, 13);
			this.FolderLabel.TabIndex = 2;
			this.FolderLabel.Tag = "Lng=781;";
			this.FolderLabel.Text = "Folder";
			// 
			// PreviewLabelTitle
			// 
			this.PreviewLabelTitle.AutoSize = true;
			this.PreviewLabelTitle.Location = new System.Drawing.Point(9, 139);
			this.PreviewLabelTitle.Name = "PreviewLabelTitle";
			this.PreviewLabelTitle.Size = new System.Drawing.Size(45, 13);
			this.PreviewLabelTitle.TabIndex = 3;
			this.PreviewLabelTitle.Tag = "Lng=782;";
			this.PreviewLabelTitle.Text = "Preview";
			// 
			// PreviewLabel
			// 
			this.PreviewLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.PreviewLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.PreviewLabel.Location = new System.Drawing.Point(12, 160);
			this.PreviewLabel.Name = "PreviewLabel";
			this.PreviewLabel.Size = new System.Drawing.Size(461, 35);
			this.PreviewLabel.TabIndex = 4;
			// 
			// OKUIButton
			// 
			this.OKUIButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.OKUIButton.Location = new System.Drawing.Point(317, 203);
			this.OKUIButton.Name = "OKUIButton";
			this.OKUIButton.Size = new System.Drawing.Size(75, 23);
			this.OKUIButton.TabIndex = 3;
			this.OKUIButton.Tag = "Lng=1;";
			this.OKUIButton.Text = "OK";
			this.OKUIButton.UseVisualStyleBackColor = true;
			this.OKUIButton.Click += new System.EventHandler(this.OKUIButton_Click);
			// 
			// CancelUIButton
			// 
			this.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.CancelUIButton.Location = new System.Drawing.Point(398, 203);
			this.CancelUIButton.Name = "CancelUIButton";
			this.CancelUIButton.Size = new System.Drawing.Size(75, 23);
			this.CancelUIButton.TabIndex = 4;
			this.CancelUIButton.Tag = "Lng=2;";
			this.CancelUIButton.Text = "Cancel";
			this.CancelUIButton.UseVisualStyleBackColor = true;
			// 
			// InstallPathSelector
			// 
			this.AcceptButton = this.OKUIButton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.CancelUIButton;
			this.ClientSize = new System.Drawing.Size(485, 236);
			this.Controls.Add(this.CancelUIButton);
			this.Controls.Add(this.OKUIButton);
			this.Controls.Add(this.PreviewLabel);
			this.Controls.Add(this.PreviewLabelTitle);
			this.Controls.Add(this.FolderLabel);
			this.Controls.Add(this.FolderTextBox);
			this.Controls.Add(this.BasePathSelectionGroup);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "InstallPathSelector";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Tag = "Lng=777;";
			this.Text = "Install Path Selector";
			this.Load += new System.EventHandler(this.InstallPathSelector_Load);
			this.BasePathSelectionGroup.ResumeLayout(false);
			this.BasePathSelectionGroup.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion

        #endregion
    }
}
