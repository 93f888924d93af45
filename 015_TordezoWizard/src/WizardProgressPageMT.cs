using System.Windows.Forms;
using System.Threading;
using Tordezo.Common.Components;

namespace Tordezo.Wizard
{
	/// <summary>
	/// Runs Work on a separate thread. The first Next starts the thread and refuses the move. When
	/// Work ends, the posted MoveNext arrives with _done set, so the second pass lets the page go.
	/// </summary>
	public abstract class WizardProgressPageMT : WizardProgressPageBase
	{
		#region Fields
		/// <summary>
		/// Used for marshlling calls to the UI
		/// </summary>
		private SynchronizationContext _syncContext;
		private bool _done;
		private Thread _workerThread;
		protected bool _cancel;
		#endregion
		#region Constructors
		protected WizardProgressPageMT(string title, string description, string initialPageText) : base(title, description, initialPageText)
		{
		}
		
		
		#endregion

		protected abstract void Work(ref bool cancel);

		/// <summary>
		/// Starts the work in a worker thread, or cancels it
		/// </summary>
		/// <param name="Direction"></param>
		/// <param name="canChangePage"></param>
		public override void BeforePageChange(PageChangeEnum Direction, out bool canChangePage)
		{
			switch (Direction)
			{
				case PageChangeEnum.pcNext:
					if(!_done)
					{
						//Do this first, in order not to disable the cancel button
						_wizard.Refresh(false);
		
						// This is captured before the thread starts so that _Work can post back to
						// the UI thread.
						_syncContext = SynchronizationContext.Current;
						_cancel = false;

						_progressControl.UseStatusAgent = true;
						_workerThread = new Thread(_Work);
						_workerThread.Start();
						
						canChangePage = false;
						return;
					}
					else
					{
						canChangePage = true;
						return;
					}
				case PageChangeEnum.pcCancel:
					_cancel = true;
					if (_workerThread == null)
					{
						canChangePage = true;
						return;
					}
					// The worker polls _cancel through its ref argument, and Join waits for it to
					// stop. The page is then left through the MoveNext the worker posts, and
					// GetNextPage can read _cancel.
					_workerThread.Join();
					canChangePage = false;
					return;
				default:
					canChangePage = true;
					return;
			}
		}
		
		private void _Work()
		{
			Work(ref _cancel);
			_done = true;
			_syncContext.Post(e => 
			                {
								_progressControl.UseStatusAgent = false;
								_wizard.MoveNext();
			                }, null);
		}
	}
}
