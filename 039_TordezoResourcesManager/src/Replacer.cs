/*
 * Runs a find-and-replace dialog that collects a search text, a replacement text, a look-in scope
 * and two match options. It hands each request to the owning ManagerView's Find, Replace or
 * ReplaceAll. On load it captions its controls by key from Program.ResourceManager and builds the
 * look-in list: an all-languages entry, then one entry per culture ID the owner lists as
 * translated. It then restores the last settings from static fields, which outlive any one window,
 * so every Replacer in the process shares one history. Each click records new texts there, and
 * closing records the scope and check boxes.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Windows.Forms;

namespace Tordezo.Resources.Manager
{
    public partial class Replacer : Form
    {
        #region _ Constructors _

        /// <summary>
        /// The form must be shown with a ManagerView as its Owner, because the load and click
        /// handlers cast Owner to that type.
        /// </summary>
        public Replacer()
        {
            InitializeComponent();
        }

        #endregion


        #region _ Events handlers _

        private void Replacer_Load(object sender, EventArgs e)
        {
            // These captions are read by resource key at load time and replace whatever
            // ApplyResources set in InitializeComponent.
            this.grpFindOptions.Text = Program.ResourceManager.GetString("FindOptions");
            this.lblFindWhat.Text = Program.ResourceManager.GetString("FindWhat");
            this.lblLookIn.Text = Program.ResourceManager.GetString("LookIn");
            this.lblReplaceBy.Text = Program.ResourceManager.GetString("ReplaceBy");
            this.chkMatchCase.Text = Program.ResourceManager.GetString("MatchCase");
            this.chkWholeWord.Text = Program.ResourceManager.GetString("MatchWholeWord");
            this.btnFindNext.Text = Program.ResourceManager.GetString("FindNext");
            this.btnReplace.Text = Program.ResourceManager.GetString("Replace");
            this.btnReplaceAll.Text = Program.ResourceManager.GetString("ReplaceAll");

            this.Text = Program.ResourceManager.GetString("FindAndReplace");
            ManagerView mainForm = (ManagerView)this.Owner;

            // Index 0 always holds the all-languages entry; the culture entries follow in the
            // order TranslatedLanguages yields them.
            this.cmbLookIn.Items.Add(new FindType(FindTypeEnum.AllLanguages));

            foreach (int cultureID in mainForm.TranslatedLanguages)
            {
                this.cmbLookIn.Items.Add(new FindType(cultureID));
            }

            // The saved index can point past the list when the owner now has fewer languages. For
            // example, a saved 3 with two cultures gives a count of 3, so it falls back to 0, the
            // all-languages entry.
            if (_lookInIndexHistory >= this.cmbLookIn.Items.Count) _lookInIndexHistory = 0;
            this.cmbLookIn.SelectedIndex = _lookInIndexHistory;
            // Stack.ToArray yields the most recent push first, so selecting index 0 restores the
            // last text used.
            this.cmbFind.Items.AddRange(_findWhatHistory.ToArray());
            if (this.cmbFind.Items.Count > 0) this.cmbFind.SelectedIndex = 0;
            this.cmbReplaceBy.Items.AddRange(_replaceByHistory.ToArray());
            if (this.cmbReplaceBy.Items.Count > 0) this.cmbReplaceBy.SelectedIndex = 0;
            this.chkMatchCase.Checked = _matchCaseHistory;
            this.chkWholeWord.Checked = _matchWholeWordHistory;
            
        }

        /// <summary>
        /// Texts are already recorded on each click, so only the scope index and the check boxes
        /// are saved here.
        /// </summary>
        private void Replacer_FormClosing(object sender, FormClosingEventArgs e)
        {
            _lookInIndexHistory = this.cmbLookIn.SelectedIndex;
            _matchCaseHistory = this.chkMatchCase.Checked;
            _matchWholeWordHistory = this.chkWholeWord.Checked;
        }

        /// <summary>
        /// Both histories are fed before searching, including the replacement text that the search
        /// itself does not use.
        /// </summary>
        private void btnFindNext_Click(object sender, EventArgs e)
        {
            try
            {
                FeedFindWhatStack();
                FeedReplaceByStack();

                FindOptionEnum foundOption = ExtractFindOption();

                // When Find returns false, a warning is shown with the search text as format
                // argument 0 of TextWasNotFound; the dialog stays open either way.
                if (!((ManagerView)this.Owner).Find(this.cmbFind.Text, (FindType)this.cmbLookIn.SelectedItem, foundOption))
                    MessageBox.Show(this, string.Format(Program.ResourceManager.GetString("TextWasNotFound"), this.cmbFind.Text)
                        , Program.ResourceManager.GetString("ProgramName")
                        , MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            catch (Exception ex)
            {
                // Any exception from the owner's call is shown in full, stack trace included,
                // instead of leaving the handler.
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Unlike Find next and Replace all, this request passes no look-in scope, only the two
        /// texts and the options.
        /// </summary>
        private void btnReplace_Click(object sender, EventArgs e)
        {
            try
            {
                FeedFindWhatStack();
                FeedReplaceByStack();

                ((ManagerView)this.Owner).Replace(cmbFind.Text, cmbReplaceBy.Text, this.ExtractFindOption());
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void btnReplaceAll_Click(object sender, EventArgs e)
        {
            try
            {
                FeedFindWhatStack();
                FeedReplaceByStack();

                // The returned count fills argument 0 of OccurencesReplaced and is shown even when
                // it is zero.
                int replaced = ((ManagerView)this.Owner).ReplaceAll(this.cmbFind.Text, this.cmbReplaceBy.Text, (FindType)this.cmbLookIn.SelectedItem, this.ExtractFindOption());
                MessageBox.Show(this, string.Format(Program.ResourceManager.GetString("OccurencesReplaced"), replaced), Program.ResourceManager.GetString("ProgramName"), MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.ToString(), Program.ResourceManager.GetString("CriticalErrorCaption"), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        #endregion


        #region _ Methodes _

        /// <summary>
        /// Maps the check boxes onto FindOptionEnum flags: both checked gives MatchCase |
        /// MatchWholeWord, one checked gives that flag alone, and neither gives None.
        /// </summary>
        private FindOptionEnum ExtractFindOption()
        {
            FindOptionEnum foundOption;

            if (this.chkMatchCase.Checked && this.chkWholeWord.Checked)
            {
                foundOption = FindOptionEnum.MatchCase;
                foundOption = foundOption | FindOptionEnum.MatchWholeWord;
            }
            else
            {
                if (this.chkMatchCase.Checked)
                    foundOption = FindOptionEnum.MatchCase;
                else if (this.chkWholeWord.Checked)
                    foundOption = FindOptionEnum.MatchWholeWord;
                else
                    foundOption = FindOptionEnum.None;
            }

            return foundOption;
        }

        /// <summary>
        /// Puts the search text at the top of the combo list and the shared stack only when the
        /// stack lacks it. A repeated text keeps its old position, and an empty box adds an empty
        /// entry once.
        /// </summary>
        private void FeedFindWhatStack()
        {
            if (!_findWhatHistory.Contains(this.cmbFind.Text))
            {
                this.cmbFind.Items.Insert(0, this.cmbFind.Text);
                _findWhatHistory.Push(this.cmbFind.Text);
            }
        }
		
        /// <summary>
        /// Same rule as FeedFindWhatStack, applied to the replacement text and its own history.
        /// </summary>
        private void FeedReplaceByStack()
        {
            if (!_replaceByHistory.Contains(this.cmbReplaceBy.Text))
            {
                this.cmbReplaceBy.Items.Insert(0, this.cmbReplaceBy.Text);
                _replaceByHistory.Push(this.cmbReplaceBy.Text);
            }
        }

        #endregion


        #region _ Attributs _

        /// <summary>
        /// The 10 is only the stack's initial capacity; the stack grows past it, so the history has
        /// no size limit.
        /// </summary>
        private static Stack<string> _findWhatHistory = new Stack<string>(10); //store the most recent stuff found
        private static Stack<string> _replaceByHistory = new Stack<string>(10); //store the most recent stuff to replace by
        /// <summary>
        /// Restored on every load and rewritten on closing, so one dialog's choices carry over to
        /// the next.
        /// </summary>
        private static bool _matchCaseHistory = false;
        private static bool _matchWholeWordHistory = false;
        private static int _lookInIndexHistory = 0;

        #endregion
    }
}
