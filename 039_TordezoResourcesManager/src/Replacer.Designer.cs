namespace Tordezo.Resources.Manager
{
    public partial class Replacer
    {
        #region _ Windows Form Designer generated code _

        protected override void Dispose(bool disposing) { if (disposing && (components != null)) { components.Dispose(); } base.Dispose(disposing); }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Replacer));
            this.cmbFind = new System.Windows.Forms.ComboBox();
            this.lblLookIn = new System.Windows.Forms.Label();
            this.lblFindWhat = new System.Windows.Forms.Label();
            this.chkWholeWord = new System.Windows.Forms.CheckBox();
            this.chkMatchCase = new System.Windows.Forms.CheckBox();
            this.cmbLookIn = new System.Windows.Forms.ComboBox();
            this.grpFindOptions = new System.Windows.Forms.GroupBox();
            this.btnFindNext = new System.Windows.Forms.Button();
            this.cmbReplaceBy = new System.Windows.Forms.ComboBox();
            this.lblReplaceBy = new System.Windows.Forms.Label();
            this.btnReplace = new System.Windows.Forms.Button();
            this.btnReplaceAll = new System.Windows.Forms.Button();
            this.grpFindOptions.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmbFind
            // 
            this.cmbFind.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList;
            resources.ApplyResources(this.cmbFind, "cmbFind");
            this.cmbFind.Name = "cmbFind";
            // 
            // lblLookIn
            // 
            resources.ApplyResources(this.lblLookIn, "lblLookIn");
            this.lblLookIn.Name = "lblLookIn";
            // 
            // lblFindWhat
            // 
            resources.ApplyResources(this.lblFindWhat, "lblFindWhat");
            this.lblFindWhat.Name = "lblFindWhat";
            // 
            // chkWholeWord
            // 
            resources.ApplyResources(this.chkWholeWord, "chkWholeWord");
            this.chkWholeWord.Name = "chkWholeWord";
            this.chkWholeWord.UseVisualStyleBackColor = true;
            // 
            // chkMatchCase
            // 
            resources.ApplyResources(this.chkMatchCase, "chkMatchCase");
            this.chkMatchCase.Name = "chkMatchCase";
            this.chkMatchCase.UseVisualStyleBackColor = true;
            // 
            // cmbLookIn
            // 
            resources.ApplyResources(this.cmbLookIn, "cmbLookIn");
            this.cmbLookIn.Name = "cmbLookIn";
            // 
            // grpFindOptions
            // 
            resources.ApplyResources(this.grpFindOptions, "grpFindOptions");
            this.grpFindOptions.Controls.Add(this.chkWholeWord);
            this.grpFindOptions.Controls.Add(this.chkMatchCase);
            this.grpFindOptions.Name = "grpFindOptions";
            this.grpFindOptions.TabStop = false;
            // 
            // btnFindNext
            // 
            resources.ApplyResources(this.btnFindNext, "btnFindNext");
            this.btnFindNext.Name = "btnFindNext";
            this.btnFindNext.UseVisualStyleBackColor = true;
            this.btnFindNext.Click += new System.EventHandler(this.btnFindNext_Click);
            // 
            // cmbReplaceBy
            // 
            this.cmbReplaceBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList;
            resources.ApplyResources(this.cmbReplaceBy, "cmbReplaceBy");
            this.cmbReplaceBy.Name = "cmbReplaceBy";
            // 
            // lblReplaceBy
            // 
            resources.ApplyResources(this.lblReplaceBy, "lblReplaceBy");
            this.lblReplaceBy.Name = "lblReplaceBy";
            // 
            // btnReplace
            // 
            resources.ApplyResources(this.btnReplace, "btnReplace");
            this.btnReplace.Name = "btnReplace";
            this.btnReplace.UseVisualStyleBackColor = true;
            this.btnReplace.Click += new System.EventHandler(this.btnReplace_Click);
            // 
            // btnReplaceAll
            // 
            resources.ApplyResources(this.btnReplaceAll, "btnReplaceAll");
            this.btnReplaceAll.Name = "btnReplaceAll";
            this.btnReplaceAll.UseVisualStyleBackColor = true;
            this.btnReplaceAll.Click += new System.EventHandler(this.btnReplaceAll_Click);
            // 
            // Replacer
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.btnReplaceAll);
            this.Controls.Add(this.btnReplace);
            this.Controls.Add(this.cmbReplaceBy);
            this.Controls.Add(this.lblReplaceBy);
            this.Controls.Add(this.cmbFind);
            this.Controls.Add(this.lblLookIn);
            this.Controls.Add(this.lblFindWhat);
            this.Controls.Add(this.cmbLookIn);
            this.Controls.Add(this.grpFindOptions);
            this.Controls.Add(this.btnFindNext);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Replacer";
            this.ShowInTaskbar = false;
            this.Load += new System.EventHandler(this.Replacer_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Replacer_FormClosing);
            this.grpFindOptions.ResumeLayout(false);
            this.grpFindOptions.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        #region _ Designer variable declarations _

        private System.Windows.Forms.ComboBox cmbFind;
        private System.Windows.Forms.Label lblLookIn;
        private System.Windows.Forms.Label lblFindWhat;
        private System.Windows.Forms.CheckBox chkWholeWord;
        private System.Windows.Forms.CheckBox chkMatchCase;
        private System.Windows.Forms.ComboBox cmbLookIn;
        private System.Windows.Forms.GroupBox grpFindOptions;
        private System.Windows.Forms.Button btnFindNext;
        private System.Windows.Forms.ComboBox cmbReplaceBy;
        private System.Windows.Forms.Label lblReplaceBy;
        private System.Windows.Forms.Button btnReplace;
        private System.Windows.Forms.Button btnReplaceAll;
        private System.ComponentModel.IContainer components = null;

        #endregion
    }
}
