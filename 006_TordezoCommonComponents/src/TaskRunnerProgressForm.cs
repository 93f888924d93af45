/*
 * Progress dialog that acts as a status agent UI for a task runner: it shows extra text in the top
 * label, status text below it, bar 0 scaled onto a 0–1000 progress bar, and a prefixed
 * remaining-time line. Its cancel button and remaining-time texts come from static defaults that
 * must be set before any instance is built. The cancel button forwards a click to the runner
 * handed over through ShowCancelButton.
 */
using System;
using System.Windows.Forms;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// Implementation of ITaskRunnerControlUI interface as Form.
    /// </summary>
    public class TaskRunnerProgressForm : System.Windows.Forms.Form, IStatusAgentUI, ITaskRunnerControlUI
    {
        #region ------------------------------------------------- static members 

        /// <summary>
        /// Shared by all instances; set through SetDefaultTexts or its English and French
        /// shortcuts.
        /// </summary>
        static string _cancelButtonText = null;
        static string _remainingTimeText = null;

        #endregion static members


        #region ---------------------------------------------------- constructor 

        /// <summary>
        /// Initializes a new instance of the <see cref="TaskRunnerProgressForm"/> class.
        /// </summary>
        public TaskRunnerProgressForm()
        {
            // Throws when either default text is missing; after building the controls it replaces
            // their design-time placeholder texts and starts with the cancel button hidden, no
            // runner stored and a wait cursor.
            if (_cancelButtonText == null || _remainingTimeText == null)
                throw new Exception("TaskRunnerProgressForm texts must be initialized with non-null texts before the form is used. Use the TaskRunnerProgressForm.SetDefaultTexts(...) method.");
            InitializeComponent();
            CancelButton2.Text = _cancelButtonText;
            ((ITaskRunnerControlUI)this).ShowCancelButton(false, null);
            Level1StatusTextLabel.Text = "";
            StatusTextLabel.Text = "";
            RemainingTimeLabel.Text = "";
        }

        #endregion constructor


        #region -------------------------------------------------- private data 

        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Runner to cancel; stays null until ShowCancelButton passes one.
        /// </summary>
        private TaskRunner _taskRunner = null;

        private System.Windows.Forms.ProgressBar ProgressBar;
        private System.Windows.Forms.Button CancelButton2;
        private System.Windows.Forms.Label StatusTextLabel;
        private System.Windows.Forms.Label RemainingTimeLabel;
        private System.Windows.Forms.Label Level1StatusTextLabel;

        #endregion private data


        #region ------------------------------------------------- default texts 

        /// <summary>
        /// Sets the default english texts.
        /// </summary>
        public static void SetDefaultTexts_English()
        {
            SetDefaultTexts("Cancel", "Remaining Time");
        }

        /// <summary>
        /// Sets the default french texts.
        /// </summary>
        public static void SetDefaultTexts_French()
        {
            SetDefaultTexts("Annuler", "Temps restant");
        }

        /// <summary>
        /// Sets the default texts.
        /// </summary>
        /// <param name="cancelButtonText">The cancel button text.</param>
        /// <param name="remainingTimeText">The remaining time text.</param>
        public static void SetDefaultTexts(string cancelButtonText, string remainingTimeText)
        {
            _cancelButtonText = cancelButtonText;
            _remainingTimeText = remainingTimeText;
        }

        #endregion default texts


        #region -------------------------------------------- IStatusAgentUI impl

        void IStatusAgentUI.SetText(string text)
        {
            StatusTextLabel.Text = text;
        }

        /// <summary>
        /// Expects a fraction from 0 to 1: multiplying by 1000 matches the bar's Maximum, e.g.
        /// 0.4567 becomes 456.7, rounded to 457. Index 1 is ignored because the form has a single
        /// bar.
        /// </summary>
        void IStatusAgentUI.SetProgressBarValue(int index, double progressValue)
        {
            if (index == 0)
                ProgressBar.Value = Convert.ToInt32(progressValue * 1000);
        }

        void IStatusAgentUI.SetExtraText(string text)
        {
            Level1StatusTextLabel.Text = text;
        }

        /// <summary>
        /// Accepts any count, so StatusAgent records Dual too, though only bar 0 is drawn.
        /// </summary>
        bool IStatusAgentUI.SetProgressBarCount(ProgressBarCount count)
        {
            return true;
        }

        /// <summary>
        /// A waited show is modal and blocks until the form closes; otherwise the form is shown
        /// modelessly with the owner.
        /// </summary>
        void IStatusAgentUI.Show(Form owner, bool waited)
        {
            if (waited)
                ShowDialog(owner);
            else
                Show(owner);
        }

        void IStatusAgentUI.Close()
        {
            Close();
        }

        #endregion IStatusAgentUI impl


        #region -------------------------------------------- ITaskRunnerControlUI impl 

        /// <summary>
        /// Stores the runner for the click handler; a visible button comes with the default cursor,
        /// a hidden one with the wait cursor.
        /// </summary>
        void ITaskRunnerControlUI.ShowCancelButton(bool state, TaskRunner taskRunner)
        {
            CancelButton2.Visible = state;
            _taskRunner = taskRunner;
            if (state)
                Cursor = Cursors.Default;
            else
                Cursor = Cursors.WaitCursor;
        }

        IStatusAgentUI ITaskRunnerControlUI.StatusAgentUI
        {
            get
            {
                return this;
            }
        }

        #endregion ITaskRunnerControlUI impl


        #region ------------------------------------------------ public members

        /// <summary>
        /// Null or empty clears the line; otherwise it reads like "Remaining Time: 62 seconds" with
        /// the English defaults.
        /// </summary>
        void IStatusAgentUI.SetRemainingTime(string text)
        {
            if (string.IsNullOrEmpty(text))
                RemainingTimeLabel.Text = "";
            else
                RemainingTimeLabel.Text = _remainingTimeText + ": " + text;
        }

        #endregion public members


        #region -------------------------------------------------- events handling

        /// <summary>
        /// Disables the button after forwarding, so a repeated click cannot call Cancel again.
        /// </summary>
        private void CancelButton_Click(object sender, EventArgs e)
        {
            _taskRunner.Cancel();
            CancelButton2.Enabled = false;
        }

        #endregion events handling


        #region ------------------------------------------- dispose, initialization 

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }

            base.Dispose(disposing);
        }

        #region ----------------------------------------------- InitializeComponent

        /// <summary>
        /// The bar Maximum of 1000 set here is the scale SetProgressBarValue relies on; ControlBox
        /// false leaves the window without title-bar buttons.
        /// </summary>
        private void InitializeComponent()
        {
            this.ProgressBar = new System.Windows.Forms.ProgressBar();
            this.CancelButton2 = new System.Windows.Forms.Button();
            this.StatusTextLabel = new System.Windows.Forms.Label();
            this.RemainingTimeLabel = new System.Windows.Forms.Label();
            this.Level1StatusTextLabel = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // ProgressBar
            // 
            this.ProgressBar.Location = new System.Drawing.Point(11, 45);
            this.ProgressBar.Maximum = 1000;
            this.ProgressBar.Name = "ProgressBar";
            this.ProgressBar.Size = new System.Drawing.Size(518, 19);
            this.ProgressBar.Step = 1;
            this.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            this.ProgressBar.TabIndex = 0;
            // 
            // CancelButton2
            // 
            this.CancelButton2.Location = new System.Drawing.Point(435, 71);
            this.CancelButton2.Name = "CancelButton2";
            this.CancelButton2.Size = new System.Drawing.Size(94, 23);
            this.CancelButton2.TabIndex = 1;
            this.CancelButton2.Tag = "lng=705";
            this.CancelButton2.Text = "Cancel";
            this.CancelButton2.UseVisualStyleBackColor = true;
            this.CancelButton2.Click += new System.EventHandler(this.CancelButton_Click);
            // 
            // StatusTextLabel
            // 
            this.StatusTextLabel.AutoEllipsis = true;
            this.StatusTextLabel.Location = new System.Drawing.Point(11, 28);
            this.StatusTextLabel.Name = "StatusTextLabel";
            this.StatusTextLabel.Size = new System.Drawing.Size(518, 14);
            this.StatusTextLabel.TabIndex = 2;
            this.StatusTextLabel.Text = "[status text]";
            // 
            // RemainingTimeLabel
            // 
            this.RemainingTimeLabel.AutoEllipsis = true;
            this.RemainingTimeLabel.Location = new System.Drawing.Point(11, 67);
            this.RemainingTimeLabel.Name = "RemainingTimeLabel";
            this.RemainingTimeLabel.Size = new System.Drawing.Size(403, 14);
            this.RemainingTimeLabel.TabIndex = 3;
            this.RemainingTimeLabel.Text = "[remaining]";
            // 
            // Level1StatusTextLabel
            // 
            this.Level1StatusTextLabel.AutoEllipsis = true;
            this.Level1StatusTextLabel.Location = new System.Drawing.Point(11, 9);
            this.Level1StatusTextLabel.Name = "Level1StatusTextLabel";
            this.Level1StatusTextLabel.Size = new System.Drawing.Size(518, 14);
            this.Level1StatusTextLabel.TabIndex = 4;
            this.Level1StatusTextLabel.Text = "[level1 status text]";
            // 
            // TaskRunnerProgressForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(540, 104);
            this.ControlBox = false;
            this.Controls.Add(this.Level1StatusTextLabel);
            this.Controls.Add(this.RemainingTimeLabel);
            this.Controls.Add(this.StatusTextLabel);
            this.Controls.Add(this.CancelButton2);
            this.Controls.Add(this.ProgressBar);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "TaskRunnerProgressForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[ProgressForm]";
            this.ResumeLayout(false);

        }

        #endregion InitializeComponent

        #endregion dispose, initialization
    }
}
