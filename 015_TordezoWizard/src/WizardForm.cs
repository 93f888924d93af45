/*
 * Shows a wizard as a modal dialog with a title band, a page area and Back, Next, Finish and
 * Cancel buttons, and leaves every navigation decision to an IWizardHostCallBack. Display stores
 * the callback and blocks in ShowDialog. The first Activated event asks the callback to show the
 * first page, and each button click or user close is forwarded to ButtonClick. The callback
 * answers through the IWizardHost members: it swaps pages, sets captions and button states, or
 * hides the form to end ShowDialog.
 */
using Tordezo.Foundation;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Tordezo.Wizard
{
    public partial class WizardForm : Form, IWizardHost
    {
        /// <summary>
        /// Set by Display before ShowDialog. The event handlers rely on it until FormClosed clears
        /// it.
        /// </summary>
        private IWizardHostCallBack _wizardHostCallBack;
        private Boolean _shown = false;
        /// <summary>
        /// The page control currently docked in the form. ReleasePage removes it from Controls but
        /// leaves this reference set until the next DisplayPage replaces it.
        /// </summary>
        private Control _activePageControl;

        public WizardForm()
        {
            InitializeComponent();

            if (Instances.Application.AppObject.IsFrameworkInitialized)
            {
                Tordezo.Foundation.Utils.InitializeForm(this, string.Empty);
            }

            this.Text = Instances.Application.Title;
            // Finish sits exactly over Next. FinishEnabled shows one and hides the other, so the
            // two buttons share a single slot.
            this.cmdFinish.Location = this.cmdNext.Location;
            this.Cursor = Cursors.Default;
        }

        #region "Events"

        private void WizardForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            Boolean blnCanContinue;

            // A user close (title bar or Alt+F4) is always cancelled here and routed as a Cancel
            // click, so the current page's BeforePageChange decides whether the wizard ends. A form
            // already hidden by Finish or Cancel has ended (Mono reports that end as a user close).
            if (e.CloseReason == CloseReason.UserClosing && this.Visible)
            {
                e.Cancel = true;
                blnCanContinue = false;
                _wizardHostCallBack.ButtonClick(PageChangeEnum.pcCancel, ref blnCanContinue);
            }
            else
            {
                this._wizardHostCallBack.OnUnload(out blnCanContinue);
                // The callback's out value becomes e.Cancel, so the callback decides whether this
                // close goes ahead.
                e.Cancel = blnCanContinue;
                // A result closes the ended dialog, on which Mono gives back the windows that
                // ShowDialog disabled (Windows does on the hide).
                this.DialogResult = DialogResult.Cancel;
            }
        }

        private void WizardForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            _wizardHostCallBack = null;
        }

        private void WizardForm_Activated(object sender, EventArgs e)
        {
            // Activated fires on every activation, so this flag stops the first page from being
            // shown again when the user returns to the dialog.
            if (!_shown)
            {
                _shown = true;
                cmdNext.Focus();
                _wizardHostCallBack.OnShow(); //Move to the first page
            }
        }

        #endregion

        #region "IWizardHost Implementation"

        String IWizardHost.Title
        {
            set { lblTitle.Text = value; }
            get { return lblTitle.Text; }
        }

        String IWizardHost.Description
        {
            set { lblDescription.Text = value; }
            get { return lblDescription.Text; }
        }

        System.Windows.Forms.Control IWizardHost.Control
        {
            get { return _activePageControl; }
        }

        bool IWizardHost.CancelEnabled
        {
            set { cmdCancel.Enabled = value; }
            get { return cmdCancel.Enabled; }
        }

        bool IWizardHost.BackEnabled
        {
            set { cmdBack.Enabled = value; }
            get { return cmdBack.Enabled; }
        }

        bool IWizardHost.NextEnabled
        {
            set { cmdNext.Enabled = value; }
            get { return cmdNext.Enabled; }
        }

        bool IWizardHost.NextDefault
        {
            set
            {
                // Clearing only resets AcceptButton when Next holds it, so turning Next off does
                // not undo a Finish default set earlier. When both are set true, the later setter
                // wins.
                if (value)
                    this.AcceptButton = cmdNext;
                else if (this.AcceptButton == cmdNext)
                    this.AcceptButton = null;
            }
            get { return (this.AcceptButton == cmdNext); }
        }

        bool IWizardHost.FinishEnabled
        {
            set
            {
                cmdNext.Visible = !value;
                cmdFinish.Visible = (value);
            }
            // Reports whether Finish is visible, not whether it is enabled, because visibility is
            // what the setter changes.
            get { return cmdFinish.Visible; }
        }

        bool IWizardHost.FinishDefault
        {
            set
            {
                if (value)
                    this.AcceptButton = cmdFinish;
                else if (this.AcceptButton == cmdFinish)
                    this.AcceptButton = null;
            }
            get { return (this.AcceptButton == cmdFinish); }
        }

        void IWizardHost.Hide()
        {
            this.Hide();
        }

        void IWizardHost.Display(IWizardHostCallBack WizardHostCallBack, Size pageSize)
        {
            _wizardHostCallBack = WizardHostCallBack;
            this.Cursor = Cursors.Default;

            int width = pageSize.Width;
            int height = pageSize.Height;

            // A page smaller than WizardPageMinimumSize is grown to it, in each dimension
            // separately.
            if (width < WizardHelper.WizardPageMinimumSize.Width)
            {
                width = WizardHelper.WizardPageMinimumSize.Width;
            }

            if (height < WizardHelper.WizardPageMinimumSize.Height)
            {
                height = WizardHelper.WizardPageMinimumSize.Height;
            }

            // The page area gets the clamped height, and the chrome above and below it is added on
            // top. With the designer sizes, a 300x150 page becomes 450x200, giving a client size
            // of 450 by 200+57+2+2+34 = 295.
            this.ClientSize = new Size(width, height + lblTopLine.Top + lblTopLine.Height + lblBottomLine.Height + buttonsPanel.Height);
            
            // Blocks until the form is hidden or closed. All page navigation happens in event
            // handlers while this call waits.
            this.ShowDialog();
        }

        void IWizardHost.DisplayPage(Control pageControl)
        {
            try
            {
                // A null control is ignored and the current page stays shown.
                if (pageControl != null)
                {
                    this.SuspendLayout();

                    ((IWizardHost)this).ReleasePage();
                    _activePageControl = pageControl;

                    this.Controls.Add(_activePageControl);
                    _activePageControl.Dock = DockStyle.Fill;
                    // Brought to the front so it is docked last. Fill then takes only the space
                    // left by the labels and button panel docked to the top and bottom edges.
                    _activePageControl.BringToFront();
                    _activePageControl.Visible = true;
                    _activePageControl.Focus();

                    this.ResumeLayout();
                }
            }
            catch
            {
                // A failure while swapping pages is swallowed. Only the layout is resumed, and
                // whatever was added so far stays.
                this.ResumeLayout();
            }
        }

        void IWizardHost.ReleasePage()
        {
            // Only detaches the control from the form. It is not disposed here.
            this.Controls.Remove(_activePageControl);
        }

        #endregion

        #region "Button Events"

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            Boolean blnCanContinue = false;
            // The result of ButtonClick is not used, because the callback acts on the host
            // directly.
            _wizardHostCallBack.ButtonClick(PageChangeEnum.pcCancel, ref blnCanContinue);
        }

        private void cmdBack_Click(object sender, EventArgs e)
        {
            Boolean blnCanContinue = false;
            _wizardHostCallBack.ButtonClick(PageChangeEnum.pcPrevious, ref blnCanContinue);
        }

        private void cmdNext_Click(object sender, EventArgs e)
        {
            Boolean blnCanContinue = false;
            _wizardHostCallBack.ButtonClick(PageChangeEnum.pcNext, ref blnCanContinue);
        }

        private void cmdFinish_Click(object sender, EventArgs e)
        {
            Boolean blnCanContinue = false;
            _wizardHostCallBack.ButtonClick(PageChangeEnum.pcFinish, ref blnCanContinue);
        }

        #endregion

        
    }
}
