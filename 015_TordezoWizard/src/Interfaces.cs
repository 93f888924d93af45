using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Tordezo.Wizard
{
   #region "IWizard"

    /// <summary>
    /// Defines an interface that can be passed to a wizard page allowing the wizard page to 
    /// interact with the process that called the wizard
    /// </summary>
    public interface IWizard
    {
        /// <summary>
        /// Refreshes the information in the wizard dialog
        /// </summary>
        /// <param name="enableNavigation">Disables the buttons if required</param>
        void Refresh(Boolean enableNavigation);
        /// <summary>
        /// Causes the wizard to force a cancel of the wizard
        /// </summary>
        void Cancel();
        /// <summary>
        /// Causes the wizard to move to the next page
        /// </summary>
        void MoveNext();
        /// <summary>
        /// Causes the wizard to move to the previous page
        /// </summary>
        void MovePrevious();
        /// <summary>
        /// Causes the wizard to complete early
        /// </summary>
        void Finish();

        /// <summary>
        /// Gets the Control object of the Wizard
        /// </summary>
        System.Windows.Forms.Control WizardHostControl { get; }

        /// <summary>
        /// Gets the Wizard Data dictionary object.
        /// When the ShowWizard methods are called with a dictionary, the same
        /// instance is used here, so that the caller can get the returned data 
        /// from the wizard.
        /// </summary>
        Dictionary<string, object> WizardData
        {
            // This is null until the wizard is displayed. When ShowWizard receives null, a new
            // empty dictionary is created here that the caller holds no reference to.
            get;
        }
    }

    #endregion

    #region "Enumerations"

    /// <summary>
    /// States the behaviour for a wizard button to ensure the correct behaviour 
    /// is maintained by the wizard
    /// </summary>
    public enum ButtonStateEnum
    {
        /// <summary>
        /// This setting defines that the default inbuilt behaviour of the wizard is to 
        /// be used
        /// </summary>
        bsDefault,
        /// <summary>
        /// The Button is to be forced into an ENABLE state.
        /// </summary>
        bsEnabled,
        /// <summary>
        /// The button is to be forced into a DISABLE state
        /// </summary>
        bsDisabled
    }

    /// <summary>
    /// States the type of page change that is required
    /// </summary>
    public enum PageChangeEnum
    {
        /// <summary>
        /// Defines a NEXT page change
        /// </summary>
        pcNext,
        /// <summary>
        /// Defines a PREVIOUS page change
        /// </summary>
        pcPrevious,
        /// <summary>
        /// Defines a FINISH 'wizard'
        /// </summary>
        pcFinish,
        /// <summary>
        /// Defines a CANCEL 'wizard'
        /// </summary>
        pcCancel
    }

    #endregion 

    #region "IWizardHost"

    /// <summary>
    /// Defines an interface required for a derivative class that wishes to host a Wizard.
    /// </summary>
    public interface IWizardHost
    {
        /// <summary>
        /// Returns or sets the value of the Wizard Caption
        /// </summary>
        String Title { get;set;}
        /// <summary>
        /// Returns or sets the value of the Wizard Description
        /// </summary>
        String Description { get; set; }
        /// <summary>
        /// Returns or sets the enablment status of the Cancel button
        /// </summary>
        Boolean CancelEnabled { get; set; }
        /// <summary>
        /// Returns or sets the enablement status of the Back button
        /// </summary>
        Boolean BackEnabled { get; set; }
        /// <summary>
        /// Returns or sets the enablement status of the Next button
        /// </summary>
        Boolean NextEnabled { get; set; }
        /// <summary>
        /// Returns or sets the status of the Next button
        /// </summary>
        Boolean NextDefault { get; set; }
        /// <summary>
        /// Returns or sets the status of the Finish button
        /// </summary>
        Boolean FinishEnabled { get; set; }
        /// <summary>
        /// Returns or sets the finish state button default status
        /// </summary>
        Boolean FinishDefault { get; set; }
        /// <summary>
        /// Gets the hosted page control
        /// </summary>
        Control Control { get; }
        /// <summary>
        /// Displays the Wizard Host Window
        /// </summary>
        /// <param name="wizardHostCallBack">Holds a pointer to the object to accept the callback
        /// notification for wizard state changes such as the FINISH, CANCEL, NEXT and PREVIOUS buttons
        /// </param>
        void Display(IWizardHostCallBack wizardHostCallBack, Size pageSize);
        /// <summary>
        /// Hides the Wizard Host Window
        /// </summary>
        void Hide();
        /// <summary>
        /// Displays the supplied form or user control in the Client display area of the Wizard Host
        /// </summary>
        /// <param name="pageControl">The form or user control to display</param>
        void DisplayPage(Control pageControl);
        /// <summary>
        /// Releases the associated form or user control
        /// </summary>
        void ReleasePage();
    }

    /// <summary>
    /// Defines an interface for passing IWizardHost events to the instatiating controller class or the hosting class instance
    /// </summary>
    public interface IWizardHostCallBack
    {
        /// <summary>
        /// Defines a callback for a button click
        /// </summary>
        /// <param name="Button">Provides details of the page change requested</param>
        void ButtonClick(PageChangeEnum Button, ref Boolean blnCanChange);
        /// <summary>
        /// Notifies when the Wizard Host window is activated
        /// </summary>
        void OnShow();
        /// <summary>
        /// Notifies the wizard that the wizard host window is closing
        /// </summary>
        /// <param name="Cancel">Defines whether the wizard host may continue to close down</param>
        void OnUnload(out Boolean Cancel);

    }
    #endregion

    #region "IWizardPage"

    /// <summary>
    /// Defines an interface provided by all wizard pages.  All Wizard pages are simple forms of 
    /// some sort that also implement this interface to add the IWizardPage functionality to it.
    /// 
    /// Application forms may query for this functionality to ensure they provide the correct 
    /// functionality.
    /// </summary>
    public interface IWizardPage
    {
        /// <summary>
        /// Returns the title caption of the current page
        /// </summary>
        String Title { get; }
        /// <summary>
        /// Returns the description of the current page
        /// </summary>
        String Description { get; }
        /// <summary>
        /// Provides a pointer to an object that you can use to store
        /// any custom information that you need to pass to the next wizard page!
        /// </summary>
        Object Context { get; }
        /// <summary>
        /// Determines the excution of the CANCEL button state
        /// </summary>
        /// <returns>Returns the value used by the wizard host to determine 
        /// whether the CANCEL button should be enabled.
        /// </returns>
        ButtonStateEnum CancelEnabled();
        /// <summary>
        /// Determines the excution of the BACK button state
        /// </summary>
        /// <returns>Returns the value used by the wizard host to determine 
        /// whether the BACK button should be enabled.
        /// </returns>
        ButtonStateEnum BackEnabled();
        /// <summary>
        /// Determines the excution of the NEXT button state
        /// </summary>
        /// <returns>Returns the value used by the wizard host to determine 
        /// whether the NEXT button should be enabled.
        /// </returns>
        ButtonStateEnum NextEnabled();
        /// <summary>
        /// Determines the excution of the FINISH button state
        /// </summary>
        /// <returns>Returns the value used by the wizard host to determine 
        /// whether the FINISH button should be enabled.
        /// </returns>
        ButtonStateEnum FinishEnabled();
        /// <summary>
        /// Gives the user the oprotunity to stop the wizard navigating away from the current page due to 
        /// incorrect or invalid field data
        /// </summary>
        /// <param name="Direction">Defines the type of navigation direction</param>
        /// <param name="canChangePage">Determines whether the wizard host may continue</param>
        void BeforePageChange(PageChangeEnum Direction, out Boolean canChangePage );
        /// <summary>
        /// Passes the wizard and the context object to the wizard page before it is displayed.
        /// </summary>
        /// <param name="wizard">Provides a pointer to the wizard hosting instance</param>
        /// <param name="pageContext">Provides a pointer to the context object for the wizard page</param>
        void SetContext(IWizard wizard,Object pageContext);
        /// <summary>
        /// Requests the next page discovery method
        /// </summary>
        /// <param name="page">Returs the next IWizardPage instance</param>
        void GetNextPage(out IWizardPage page);
        /// <summary>
        /// Defines whether the next page exists
        /// </summary>
        /// <returns>Returns true if the current page is not the last page in the navigation chain</returns>
        Boolean HasNextPage();
        /// <summary>
        /// Notifies the wizard page that the page is displayed and activated by the wizard host.
        /// </summary>
        void Activated();
        /// <summary>
        /// Allows the wizard page host to terminate the page properly
        /// </summary>
        void Terminate();
     }

    /// <summary>
    /// Provides an interface to allow a wizard page or a class that uses the IWizardPage 
    /// interface but is not a form of any sort to provide the control object
    /// that is hosted by the wizard.
    /// </summary>
    public interface IWizardPageHandler : IWizardPage
    {
        /// <summary>
        /// The reference to the control that is owned by the outwith class and is
        /// being hosted as if were a form
        /// </summary>
        /// <returns>Returns the outwith control</returns>
        Control GetControlObject();
    }
    #endregion

    #region "IWizardDataControl"
    /// <summary>
    /// Defines an interface that can be passed to a wizard page, allowing the wizard page to retrieve the data from UserControls shown at the wizard page, and only then moves to next wizard page if the data is all valid.
    /// </summary>
    public interface IWizardDataControl
    {
        /// <summary>
        /// Retrieves the valid data feteched from the wizard user controls at last page.
        /// </summary>
        /// <param name="wizardData">wizard data dictionary</param>
        Boolean RetrieveValidData(Dictionary<string, object> wizardData);
    }
    #endregion

}
