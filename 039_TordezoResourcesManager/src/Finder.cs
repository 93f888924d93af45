/*
 * Runs a find dialog that collects search text, match-case and whole-word flags and a search
 * scope, then passes them to the owning ManagerView's Find method. On load it takes control
 * captions from Program.ResourceManager. It fills the scope list with three fixed scopes plus one
 * entry per translated language. It restores the previous settings from static fields, so they
 * carry over to every later Finder instance. FindType wraps one scope, either a fixed kind or a
 * language LCID, and its ToString gives the text the combo box shows.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Linq;

namespace Tordezo.Resources.Manager
{
    public class Finder : Form
    {
        /// <summary>
        /// Static, so the search history lasts for the process and is shared by all dialogs. The 10
        /// is only the starting capacity, and the stack grows past it.
        /// </summary>
        static Stack<string> _findWhatHistory = new Stack<string>(10);
        static bool _matchCaseHistory = false;
        static bool _matchWholeWordHistory = false;
        /// <summary>
        /// Scope index saved at close and read back on the next load.
        /// </summary>
        static int _lookInIndexHistory = 0;

        private System.ComponentModel.IContainer components = null;
        private Label lblFindWhat;
        private Button btnFindNext;
        private GroupBox grpFindOptions;
        private Label lblLookIn;
        private ComboBox cmbFind;
        private ComboBox cmbLookIn;
        private CheckBox chkWholeWord;
        private CheckBox chkMatchCase;

        public Finder()
        {
            InitializeComponent();
        }

        private void Finder_Load(object sender, EventArgs e)
        {
            grpFindOptions.Text = Program.ResourceManager.GetString("FindOptions");
            lblFindWhat.Text = Program.ResourceManager.GetString("FindWhat");
            lblLookIn.Text = Program.ResourceManager.GetString("LookIn");
            chkMatchCase.Text = Program.ResourceManager.GetString("MatchCase");
            chkWholeWord.Text = Program.ResourceManager.GetString("MatchWholeWord");
            btnFindNext.Text = Program.ResourceManager.GetString("FindNext");
            this.Text = Program.ResourceManager.GetString("Find");

            // Owner must be a ManagerView. Any other owner type makes this cast throw, and a null
            // owner fails when TranslatedLanguages is read.
            var managerView = (ManagerView)Owner;
            cmbLookIn.Items.Add(new FindType(FindTypeEnum.AllLanguages));
            cmbLookIn.Items.Add(new FindType(FindTypeEnum.AllControls));
            cmbLookIn.Items.Add(new FindType(FindTypeEnum.TranslatedControlsOnly));

            var translatedLanguages = managerView.TranslatedLanguages;
            foreach (var lcid in translatedLanguages)
            {
                cmbLookIn.Items.Add(new FindType(lcid));
            }

            // The list of languages can shrink between openings. With a saved index of 5 but only
            // 4 items (3 fixed, 1 language), the selection falls back to 0, which is AllLanguages.
            cmbLookIn.SelectedIndex = _lookInIndexHistory < cmbLookIn.Items.Count ? _lookInIndexHistory : 0;

            // Stack.ToArray returns the newest entry first, which matches the Insert(0) done on
            // each click.
            cmbFind.Items.AddRange(_findWhatHistory.ToArray());
            if (cmbFind.Items.Count > 0) cmbFind.SelectedIndex = 0;
            chkMatchCase.Checked = _matchCaseHistory;
            chkWholeWord.Checked = _matchWholeWordHistory;
        }

        private void btnFindNext_Click(object sender, EventArgs e)
        {
            FindOptionEnum options;

            // Contains uses exact string equality, so "Foo" and "foo" are stored as two entries,
            // while a repeated search adds nothing.
            if (!_findWhatHistory.Contains(cmbFind.Text))
            {
                cmbFind.Items.Insert(0, cmbFind.Text);
                _findWhatHistory.Push(cmbFind.Text);
            }

            // Turns the two check boxes into a flag set: both checked gives MatchCase |
            // MatchWholeWord, and neither gives None.
            if ((chkMatchCase.Checked && chkWholeWord.Checked))
            {
                options = FindOptionEnum.MatchCase | FindOptionEnum.MatchWholeWord;
            }
            else if (chkMatchCase.Checked)
                options = FindOptionEnum.MatchCase;
            else if (chkWholeWord.Checked)
                options = FindOptionEnum.MatchWholeWord;
            else
                options = FindOptionEnum.None;

            var owner = (ManagerView)Owner;
            // SelectedItem holds a FindType, because only FindType objects are added to cmbLookIn.
            // When Find returns false, the search text fills the TextWasNotFound format in a
            // warning box.
            bool found = owner.Find(cmbFind.Text, (FindType)cmbLookIn.SelectedItem, options);
            if (!found) MessageBox.Show(this, string.Format(Program.ResourceManager.GetString("TextWasNotFound"), cmbFind.Text), Program.ResourceManager.GetString("ProgramName"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }

        private void Finder_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Saves the scope and option settings when the dialog closes. Search text history is
            // saved earlier, on each click.
            _lookInIndexHistory = cmbLookIn.SelectedIndex;
            _matchCaseHistory = chkMatchCase.Checked;
            _matchWholeWordHistory = chkWholeWord.Checked;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Sets up the controls and applies their layout from the form's resources. This is also
        /// where the Click, Load and FormClosing handlers are wired.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Finder));
            this.lblFindWhat = new Label();
            this.btnFindNext = new Button();
            this.grpFindOptions = new GroupBox();
            this.chkWholeWord = new CheckBox();
            this.chkMatchCase = new CheckBox();
            this.lblLookIn = new Label();
            this.cmbFind = new ComboBox();
            this.cmbLookIn = new ComboBox();
            this.grpFindOptions.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblFindWhat
            // 
            resources.ApplyResources(this.lblFindWhat, "lblFindWhat");
            this.lblFindWhat.Name = "lblFindWhat";
            // 
            // btnFindNext
            // 
            resources.ApplyResources(this.btnFindNext, "btnFindNext");
            this.btnFindNext.Name = "btnFindNext";
            this.btnFindNext.UseVisualStyleBackColor = true;
            this.btnFindNext.Click += new EventHandler(this.btnFindNext_Click);
            // 
            // grpFindOptions
            // 
            resources.ApplyResources(this.grpFindOptions, "grpFindOptions");
            this.grpFindOptions.Controls.Add(this.chkWholeWord);
            this.grpFindOptions.Controls.Add(this.chkMatchCase);
            this.grpFindOptions.Name = "grpFindOptions";
            this.grpFindOptions.TabStop = false;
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
            // lblLookIn
            // 
            resources.ApplyResources(this.lblLookIn, "lblLookIn");
            this.lblLookIn.Name = "lblLookIn";
            // 
            // cmbFind
            // 
            this.cmbFind.AutoCompleteSource = AutoCompleteSource.HistoryList;
            resources.ApplyResources(this.cmbFind, "cmbFind");
            this.cmbFind.Name = "cmbFind";
            // 
            // cmbLookIn
            // 
            resources.ApplyResources(this.cmbLookIn, "cmbLookIn");
            this.cmbLookIn.Name = "cmbLookIn";
            // 
            // Finder
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.cmbLookIn);
            this.Controls.Add(this.cmbFind);
            this.Controls.Add(this.lblLookIn);
            this.Controls.Add(this.grpFindOptions);
            this.Controls.Add(this.btnFindNext);
            this.Controls.Add(this.lblFindWhat);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Finder";
            this.ShowInTaskbar = false;
            this.Load += new EventHandler(this.Finder_Load);
            this.FormClosing += new FormClosingEventHandler(this.Finder_FormClosing);
            this.grpFindOptions.ResumeLayout(false);
            this.grpFindOptions.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }

    class FindType
    {
        /// <summary>
        /// For SpecificLanguage, fills the OnlyInLanguage format with the culture's display name,
        /// and GetCultureInfo throws for an LCID it does not know. Any enum value without a case
        /// throws NotImplementedException.
        /// </summary>
        public string Description
        {
            get
            {
                switch (Type)
                {
                    case FindTypeEnum.AllLanguages:
                        return Program.ResourceManager.GetString("AllLanguages");
                    case FindTypeEnum.TranslatedControlsOnly:
                        return Program.ResourceManager.GetString("TranslatedControlsOnly");
                    case FindTypeEnum.AllControls:
                        return Program.ResourceManager.GetString("AllControls");
                    case FindTypeEnum.SpecificLanguage:
                        return String.Format(Program.ResourceManager.GetString("OnlyInLanguage"), System.Globalization.CultureInfo.GetCultureInfo(SpecificLanguageLCID).DisplayName);
                    default:
                        throw new NotImplementedException(Type.ToString());
                }
            }
        }

        /// <summary>
        /// SpecificLanguage is rejected here because it needs an LCID, which only the int
        /// constructor accepts.
        /// </summary>
        public FindType(FindTypeEnum findOptionType)
        {
            if (findOptionType == FindTypeEnum.SpecificLanguage)
                throw new ArgumentException("Use other constructor for specific language");
            _Type = findOptionType;
        }

        public FindType(int specificLanguageLCID)
        {
            _Type = FindTypeEnum.SpecificLanguage;
            _specificLanguageLCID = specificLanguageLCID;
        }

        private readonly FindTypeEnum _Type;
        private readonly int _specificLanguageLCID;

        public FindTypeEnum Type
        {
            get { return _Type; }
        }

        public int SpecificLanguageLCID
        {
            get { return _specificLanguageLCID; }
        }

        /// <summary>
        /// The combo box shows each item's ToString, so this is the text the user sees for every
        /// scope.
        /// </summary>
        public override string ToString()
        {
            return Description;
        }
    }
}
