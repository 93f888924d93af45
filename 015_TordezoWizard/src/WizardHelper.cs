/*
 * Drives a wizard. ShowWizard pairs a new helper with a new WizardForm, and Display stores the
 * host, the data dictionary and the first page before blocking in the host's modal Display. The
 * host calls OnShow to show the first page and ButtonClick for each button, where the current
 * page's BeforePageChange can veto the move. Next pushes the current page onto a history stack and
 * asks it for its successor, Previous pops that stack, and Cancel or Finish hide the host so
 * Display can return the result.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Tordezo.Wizard
{
    public class WizardHelper : IWizard, IWizardHostCallBack
    {
        private IWizardHost _wizardHost;
        private PageInfo _currentPage;
        /// <summary>
        /// History for Back. Next pushes onto it and Previous pops from it, so Back returns to the
        /// same page instances in reverse order.
        /// </summary>
        private Stack<PageInfo> _previousPages = new Stack<PageInfo>();
        private IWizardPage _firstPage;
        private Dictionary<string, object> _wizardData;
        /// <summary>
        /// Display sets this to true, and only an accepted Cancel sets it to false.
        /// </summary>
        private bool _result;
        private const string DevLabelText = "Add your controls here";

        public static Size WizardPageDefaultSize = new Size(500, 250);
        public static Size WizardPageMinimumSize = new Size(450, 200);
        public static Padding WizardClientAreaDefaultPadding = new Padding(4);

        #region "Constructors"

        /// <summary>
        /// Hide the constructor so this class can only be instantiated through ShowWizard
        /// </summary>
        private WizardHelper()
        {
        }

        #endregion

        #region "IWizard Implementation"

        void IWizard.Refresh(bool enableNavigation)
        {
            _wizardHost.Title = _currentPage.Page.Title;
            _wizardHost.Description = _currentPage.Page.Description;

            switch (_currentPage.Page.CancelEnabled())
            {
                case ButtonStateEnum.bsDefault:
                    _wizardHost.CancelEnabled = true;
                    break;
                case ButtonStateEnum.bsEnabled:
                    _wizardHost.CancelEnabled = true;
                    break;
                case ButtonStateEnum.bsDisabled:
                    _wizardHost.CancelEnabled = false;
                    break;
            }


            switch (_currentPage.Page.BackEnabled())
            {
                case ButtonStateEnum.bsDefault:
                    // By default Back needs both some history and enableNavigation. On the first
                    // page the stack is empty, so Back stays off.
                    _wizardHost.BackEnabled = (_previousPages.Count > 0) ? enableNavigation : false;
                    break;
                case ButtonStateEnum.bsEnabled:
                    _wizardHost.BackEnabled = true;
                    break;
                case ButtonStateEnum.bsDisabled:
                    _wizardHost.BackEnabled = false;
                    break;
            }
            switch (_currentPage.Page.NextEnabled())
            {
                case ButtonStateEnum.bsDefault:
                    _wizardHost.NextEnabled = _currentPage.Page.HasNextPage() ? enableNavigation : false;
                    break;
                case ButtonStateEnum.bsEnabled:
                    _wizardHost.NextEnabled = true;
                    break;
                case ButtonStateEnum.bsDisabled:
                    _wizardHost.NextEnabled = false;
                    break;
            }
            switch (_currentPage.Page.FinishEnabled())
            {
                case ButtonStateEnum.bsDefault:
                    // By default Finish takes the inverse of Next's final state. On a last page
                    // with navigation on, Next is false and Finish becomes true; with navigation
                    // off, both are false. It reads the host's NextEnabled, so a Next state forced
                    // by the page also drives Finish.
                    _wizardHost.FinishEnabled = (!_wizardHost.NextEnabled & enableNavigation);
                    break;
                case ButtonStateEnum.bsEnabled:
                    _wizardHost.FinishEnabled = true;
                    break;
                case ButtonStateEnum.bsDisabled:
                    _wizardHost.FinishEnabled = false;
                    break;
            }
            // Next is set before Finish, so when both are on, Finish ends up as the accept button.
            _wizardHost.NextDefault = _wizardHost.NextEnabled;
            _wizardHost.FinishDefault = _wizardHost.FinishEnabled;

            if (_wizardHost is Control)
                ((Control)(object)_wizardHost).Refresh();
        }

        void IWizard.Cancel()
        {
            // Routes through ButtonClick, so programmatic navigation gets the same
            // BeforePageChange veto as a button press.
            Boolean blnCanContinue = false;
            ((IWizardHostCallBack)this).ButtonClick(PageChangeEnum.pcCancel, ref blnCanContinue);
        }

        void IWizard.MovePrevious()
        {
            Boolean blnCanContinue = false;
            ((IWizardHostCallBack)this).ButtonClick(PageChangeEnum.pcPrevious, ref blnCanContinue);
        }

        void IWizard.MoveNext()
        {
            Boolean blnCanContinue = false;
            ((IWizardHostCallBack)this).ButtonClick(PageChangeEnum.pcNext, ref blnCanContinue);
        }

        void IWizard.Finish()
        {
            Boolean blnCanContinue = false;
            ((IWizardHostCallBack)this).ButtonClick(PageChangeEnum.pcFinish, ref blnCanContinue);
        }

        #endregion

        #region "IWizardHostCallBack Implementation"

        void IWizardHostCallBack.ButtonClick(PageChangeEnum buttonType, ref bool blnCanContinue)
        {
            // With no current page nothing happens, and blnCanContinue keeps the caller's value.
            if (_currentPage.Page != null)
            {
                Boolean blnCanChange;
                // The page may refuse any of the four moves, including Cancel.
                _currentPage.Page.BeforePageChange(buttonType, out blnCanChange);

                if (blnCanChange)
                {
                    switch (buttonType)
                    {
                        case PageChangeEnum.pcCancel:
                            _result = false;
                            // Hiding the host ends its modal display, so Display returns false.
                            _wizardHost.Hide();
                            break;
                        case PageChangeEnum.pcNext:
                        case PageChangeEnum.pcPrevious:
                            PageInfo page;
                            this.GetPage(buttonType, out page);
                            ShowPage(page);
                            break;
                        case PageChangeEnum.pcFinish:
                            // _result is left true, so ShowWizard reports success.
                            _wizardHost.Hide();
                            break;
                    }
                }

                blnCanContinue = blnCanChange;
            }
        }

        #endregion

        #region "Helper Methods"

        /// <summary>
        /// Fills an empty placeholder page with a large grey hint label and watches that page for
        /// controls added later.
        /// </summary>
        private void AddDevLabel()
        {
            Label lblDev = new Label();
            lblDev.Text = DevLabelText;
            lblDev.Font = new Font(lblDev.Font.FontFamily, 24);
            lblDev.ForeColor = SystemColors.GrayText;
            lblDev.Dock = DockStyle.Fill;
            lblDev.TextAlign = ContentAlignment.MiddleCenter;
            _wizardHost.Control.Controls.Add(lblDev);
            _wizardHost.Control.ControlAdded += new ControlEventHandler(_activePageControl_ControlAdded);
        }

        private void _activePageControl_ControlAdded(object sender, ControlEventArgs e)
        {
            // The hint was added first, so it sits at index 0 and is removed when the first other
            // control arrives. The handler then unsubscribes; a new delegate over the same method
            // and target compares equal, so the removal matches the earlier subscription.
            if (_wizardHost.Control.Controls[0].Text == DevLabelText)
            {
                _wizardHost.Control.Controls.RemoveAt(0);
                _wizardHost.Control.ControlAdded -= new ControlEventHandler(_activePageControl_ControlAdded);
            }
        }


        private void AddLicense(IWizardPage page)
        {
        }

        private void ShowPage(PageInfo pageInfo)
        {
            FreeCurrentPage();
            _currentPage = pageInfo;

            // SetContext runs before the control is requested, so the page already has the wizard
            // when it returns its control.
            pageInfo.Page.SetContext(this, pageInfo.Context);
            AddLicense(pageInfo.Page);

            Control pageControl;
            // IWizardPageHandler is checked first, so a page that is both a handler and a Control
            // is shown through GetControlObject.
            if (pageInfo.Page is IWizardPageHandler)
            {
                pageControl = ((IWizardPageHandler)(object)pageInfo.Page).GetControlObject();
            }
            else if (pageInfo.Page is Control)
            {
                pageControl = (Control)(object)pageInfo.Page;
            }
            else
            {
                pageControl = null;
            }


            Boolean blnIsDefaultControl = false;
            // A page with no control still gets an empty Panel, so the page area always shows
            // something.
            if (pageControl == null)
            {
                pageControl = new Panel();
                blnIsDefaultControl = true;
            }

            _wizardHost.DisplayPage(pageControl);

            if (blnIsDefaultControl)
                AddDevLabel();



            // Activated runs after the control is in place. Refresh(true) then reads the page's
            // title and button preferences.
            _currentPage.Page.Activated();
            ((IWizard)this).Refresh(true);
        }


        private void GetPage(PageChangeEnum Direction, out PageInfo page)
        {
            if (_currentPage.Page != null)
            {
                IWizardPage currPage;
                if (Direction == PageChangeEnum.pcPrevious)
                {
                    page = _previousPages.Pop();
                }
                else if (Direction == PageChangeEnum.pcNext)
                {
                    page = new PageInfo();
                    // PageInfo is a struct, so the pushed copy keeps its Page reference even
                    // though FreeCurrentPage later nulls the field on _currentPage.
                    _previousPages.Push(_currentPage);
                    _currentPage.Page.GetNextPage(out currPage);
                    page.Page = currPage;
                    // The new page's context comes from its own Context property, not from the
                    // page that led to it.
                    page.Context = currPage.Context;

                }
                else
                {
                    page = new PageInfo();
                }
            }
            else
            {
                page = new PageInfo();
            }
        }

        private void FreeCurrentPage()
        {
            if (_currentPage.Page != null)
            {
                _wizardHost.ReleasePage();
                _currentPage.Page.Terminate();
                // Nulling Page turns a second call into a no-op, so the OnUnload after a Finish or
                // Cancel terminates the last page only once.
                _currentPage.Page = null;
            }
        }

        void IWizardHostCallBack.OnShow()
        {
            PageInfo pageInfo = new PageInfo();
            pageInfo.Page = _firstPage;
            pageInfo.Context = _firstPage.Context;
            ShowPage(pageInfo);
        }

        void IWizardHostCallBack.OnUnload(out bool cancel)
        {
            // Never vetoes the close. It only releases and terminates the current page.
            cancel = false;

            this.FreeCurrentPage();
        }

        private bool Display(IWizardHost wizardHost, IWizardPage firstPage, Dictionary<string, object> wizardData, Size pageSize)
        {
            _wizardHost = wizardHost;

            // When the caller passes no dictionary, a private one is created, which the caller
            // cannot read back.
            if (wizardData == null)
            {
                _wizardData = new Dictionary<string, object>();
            }
            else
            {
                _wizardData = wizardData;
            }

            _firstPage = firstPage;
            _result = true;
            
            _wizardHost.Display(this, pageSize);

            return _result;
        }

        #endregion

        #region "Static Methods and Components"

        public static bool ShowWizard(Dictionary<string, object> wizardData, IWizardPage page)
        {
            Size pageSize;
            // The size comes from the handler's control when it has one, otherwise from the page
            // itself if it is a Control, otherwise the default. A 600x300 UserControl page asks
            // for 600x300.
            if (page is IWizardPageHandler && ((IWizardPageHandler)page).GetControlObject() != null)
            {
                pageSize = new Size(((IWizardPageHandler)page).GetControlObject().Width, ((IWizardPageHandler)page).GetControlObject().Height);
            }
            else if (page is Control)
            {
                pageSize = new Size(((Control)page).Width, ((Control)page).Height);
            }
            else
            {
                pageSize = WizardHelper.WizardPageDefaultSize;
            }

            return ShowWizard(wizardData, page, pageSize);
        }

        public static bool ShowWizard(Dictionary<string, object> wizardData, IWizardPage page, Size pageSize)
        {
            // Each call uses a new helper and a new form, so no wizard state carries over between
            // calls.
            return new WizardHelper().Display(new WizardForm(), page, wizardData, pageSize);
        }

        #endregion

        #region "Structures"

        public struct PageInfo
        {
            public IWizardPage Page;
            public Object Context;

            public PageInfo(IWizardPage page, Object context)
            {
                this.Page = page;
                this.Context = context;
            }
        }

        #endregion

        System.Windows.Forms.Control IWizard.WizardHostControl
        {
            get
            {
                if (_wizardHost != null)
                {
                    return _wizardHost.Control;
                }
                else
                {
                    return null;
                }
            }
        }

        Dictionary<string, object> IWizard.WizardData
        {
            get { return _wizardData; }
        }
    }
}
