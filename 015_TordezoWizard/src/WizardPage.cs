using System.ComponentModel;
using System.Windows.Forms;

namespace Tordezo.Wizard
{
	/// <summary>
	/// This is the base class from wich all the wizard pages inherit
	/// </summary>
	public abstract class WizardPage : IWizardPageHandler, IWizardPage
	{
		#region Fields
		/// <summary>
		/// Title and description are plain protected fields, so derived pages may fill them in
		/// their own constructors instead of passing them to the base constructor.
		/// </summary>
		protected string _title;
		protected string _description;
		/// <summary>
		/// The associated control
		/// </summary>
		protected Control _control;
		/// <summary>
		/// The wizard host interface, if this page has been added to a wizard
		/// </summary>
		protected IWizard _wizard;
		/// <summary>
		/// A context object, this is a property to query the value of this property
		/// </summary>
		protected object _context;
		
		/// <summary>
		/// Whether or not the cancel button for the page is enabled
		/// </summary>
		protected bool _cancelEnabled = true;
		#endregion

		#region Constructors
		/// <summary>
		/// Default constructor
		/// </summary>
		protected WizardPage()
		{
		}
		
		/// <summary>
		/// Constructor taking a title, description and control object
		/// </summary>
		/// <param name="title">The title for this page</param>
		/// <param name="description">The description for this page</param>
		/// <param name="control">The control object for this page. This control object is added transparently to the wizard host control by the wizard machine, when this page is shown</param>
		protected WizardPage(string title, string description, Control control)
		{
			_title = title;
			_description = description;
			_control = control;
		}
		#endregion
		
		#region IWizardPage Implementation
		/// <summary>
		/// Returns the page that follows this one
		/// </summary>
		/// <param name="page">The next page</param>
		public abstract void GetNextPage(out IWizardPage page);
		
		/// <summary>
		/// Returns whether or not this page has a following page
		/// </summary>
		public abstract bool HasNextPage();
		#endregion
		
		#region IWizardPageHandler Implementation
		/// <summary>
		/// Returns the Title for this page
		/// </summary>
		public virtual string Title 
		{
			get { return _title; }
			set { _title = value; }
		}
		
		/// <summary>
		/// Returns the description for the page
		/// </summary>
		public virtual string Description 
		{
			get { return _description; }
		}
		
		/// <summary>
		/// Sets the wizard context owning this wizard page
		/// </summary>
		/// <param name="wizard"></param>
		public virtual void SetContext(IWizard wizard, object context)
		{
			_wizard = wizard;
			_context = context;
		}
		
		/// <summary>
		/// Invoked when the page is activated
		/// </summary>
		public virtual void Activated()
		{}
		
		/// <summary>
		/// Invoked when the wizard finishes succesfully and terminates (only for the last page)
		/// </summary>
		public virtual void Terminate()
		{
		}
		
		/// <summary>
		/// Get the Cancel button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public virtual ButtonStateEnum CancelEnabled()
		{
			// An allowed Cancel reports bsDefault, not bsEnabled. WizardProgressPage clears
			// _cancelEnabled while its work runs, so this returns bsDisabled then.
			return _cancelEnabled ? ButtonStateEnum.bsDefault : ButtonStateEnum.bsDisabled;
		}
		
		/// <summary>
		/// Returns the Control object associated to this page
		/// </summary>
		/// <returns>The control object for this page</returns>
		public virtual Control GetControlObject()
		{
			// The same instance is returned on every call. A null control is accepted; the sample
			// pages with no control put their controls on the host directly.
			return _control;
		}
		
		/// <summary>
		/// Get the Back button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public virtual ButtonStateEnum BackEnabled()
		{
			return ButtonStateEnum.bsDefault;
		}
	
		/// <summary>
		/// Get the Next button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public virtual ButtonStateEnum NextEnabled()
		{
			return ButtonStateEnum.bsDefault;
		}
		
		/// <summary>
		/// Get the Finish button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public virtual ButtonStateEnum FinishEnabled()
		{
			return ButtonStateEnum.bsDefault;
		}
		
		/// <summary>
		/// This method is called prior to performing any button actions. This method is called
		/// after all button state methods, so the validity of each action is known. If the direction
		/// is to the next page or the previous page, the developer could for example query the validity
		/// of entered data, and make the decision of whther or not changing the page.
		/// If the Direction is to finish, or it is to cancel the wizard, the direction parameter is ignored.
		/// To Cancel the AskUserToCancel method is called first (but only if this method returned true
		/// for an attempt to cancel)
		/// </summary>
		/// <param name="Direction">A PageChangeEnum value indicating where the user wants to go</param>
		/// <param name="canChangePage">true if this page allows changing, false otherwise, if false the page will stay active and the action that the user tried to perform, will be cancelled</param>
		public virtual void BeforePageChange(PageChangeEnum Direction,out bool canChangePage)
		{
			// The base lets every move through. Overrides set this to false to keep the page
			// active and drop the requested action.
			canChangePage = true;
		}
		#endregion
		#region Additional properties
		/// <summary>
		/// Returns the context of the wizard for this page.
		/// </summary>
		public virtual object Context 
		{
			get { return _context;}
		}		
		#endregion
	}
	/// <summary>
	/// Derived class for the last page
	/// </summary>
	public class WizardLastPage : WizardPage
	{
		protected bool _canBack;
		public WizardLastPage(string title,string description, bool canBack, Control control):base(title,description,control)
		{
			_canBack = canBack;
		}
		public override void GetNextPage(out IWizardPage page)
		{
			page = null;
		}
		public override bool HasNextPage()
		{
			return false;
		}
		public override void BeforePageChange(PageChangeEnum Direction,out bool canChangePage)
		{
			// Only a Back move is refused, and only when the page was built with canBack false.
			// Next, Finish and Cancel always pass.
			canChangePage = _canBack || Direction != PageChangeEnum.pcPrevious;
		}
		public override ButtonStateEnum BackEnabled()
		{
			return _canBack ? ButtonStateEnum.bsDefault : ButtonStateEnum.bsDisabled;
		}
		public override ButtonStateEnum NextEnabled()
		{
			return ButtonStateEnum.bsDefault;
		}
		public override ButtonStateEnum FinishEnabled()
		{
			return ButtonStateEnum.bsDefault;
		}
	}
	/// <summary>
	/// A derived wizard page for the first page
	/// </summary>
	public abstract class WizardFirstPage : WizardPage
	{
		#region Fields
		private bool _canFinishNow;
		#endregion
		/// <summary>
		/// Default Constructor
		/// </summary>
		/// <param name="title"></param>
		/// <param name="description"></param>
		/// <param name="canFinishNow"></param>
		/// <param name="control"></param>
		protected WizardFirstPage(string title,string description, bool canFinishNow, Control control):base(title,description,control)
		{
			_canFinishNow = canFinishNow;
		}
		#region Overriden Properties
		/// <summary>
		/// This method is called prior to performing any button actions. This method is called
		/// after all button state methods, so the validity of each action is known. If the direction
		/// is to the next page or the previous page, the developer could for example query the validity
		/// of entered data, and make the decision of whther or not changing the page.
		/// If the Direction is to finish, or it is to cancel the wizard, the direction parameter is ignored.
		/// To Cancel the AskUserToCancel method is called first (but only if this method returned true
		/// for an attempt to cancel)
		/// </summary>
		/// <param name="Direction">A PageChangeEnum value indicating where the user wants to go</param>
		/// <param name="canChangePage">true if this page allows changing, false otherwise, if false the page will stay active and the action that the user tried to perform, will be cancelled</param>
		public override void BeforePageChange(PageChangeEnum Direction,out bool canChangePage)
		{
			// The first page has no previous page, so Back is always refused even if the host asks
			// for it. Every other direction passes.
			canChangePage = Direction != PageChangeEnum.pcPrevious;
		}
		
		/// <summary>
		/// Get the Back button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public override ButtonStateEnum BackEnabled()
		{
			return ButtonStateEnum.bsDisabled;
		}
	
		/// <summary>
		/// Get the Next button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public override ButtonStateEnum NextEnabled()
		{
			return ButtonStateEnum.bsEnabled;
		}
		
		/// <summary>
		/// Get the Finish button state
		/// </summary>
		/// <returns>A ButtonStateEnum value indicting this buttons state</returns>
		public override ButtonStateEnum FinishEnabled()
		{
			// Finish is offered on the first page only when it was built with canFinishNow true.
			return _canFinishNow ? ButtonStateEnum.bsDefault : ButtonStateEnum.bsDisabled;
		}
		#endregion
	}
	
	/// <summary>
	/// Base class for pages whose control is a SimpleProgressPage built on demand. _progressControl
	/// stays null until GetControlObject has been called, so Activated and the work code rely on
	/// the host asking for the control first.
	/// </summary>
	public abstract class WizardProgressPageBase : WizardPage
	{
		protected SimpleProgressPage _progressControl;
		private string _initialPageText;
		protected WizardProgressPageBase(string title, string description, string initialPageText) : base(title, description, null)
		{
			_initialPageText = initialPageText;
		}
		
		
		public override Control GetControlObject()
		{
			// A new control replaces the previous one on each call. It captures the
			// SynchronizationContext of the calling thread, so this should run on the UI thread
			// for later updates from other threads to reach it.
			_progressControl = new SimpleProgressPage(_initialPageText);
			return _progressControl;
		}

		public override void Activated()
		{
			base.Activated();
			// Resets the text each time the page is shown again, for example after Back, because
			// earlier work may have overwritten it.
			_progressControl.Text = _initialPageText;
		}
	}
	/// <summary>
	/// A time consuming page
	/// </summary>
	public abstract class WizardProgressPage : WizardProgressPageBase
	{
		protected WizardProgressPage(string title, string description, string initialPageText) : base(title, description, initialPageText)
		{}
		
		protected abstract bool Work(SimpleProgressPage progressControl);

		/// <summary>
		/// Work runs synchronously on the UI thread inside the Next handling, and its result
		/// decides whether the page is left. Cancel is disabled for the duration.
		/// </summary>
		public override void BeforePageChange(PageChangeEnum Direction, out bool canChangePage)
		{
			if (Direction == PageChangeEnum.pcNext)
			{
				bool saveCancelEnabled = _cancelEnabled;
				_cancelEnabled = false;
				
				//Need to refresh the whole wizard for to change the button states
				_wizard.Refresh(false);
				
				// This is a blocking call. The display still changes because SimpleProgressPage
				// repaints its labels at once when it is called on its own thread.
				canChangePage = Work(_progressControl);

				// The saved flag is restored whether Work returned true or false.
				_cancelEnabled = saveCancelEnabled;
				
				_wizard.Refresh(true);
				return;
			} else
			{
				canChangePage = true;
				return;
			}
		}
	}
}
