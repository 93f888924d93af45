/*
 * Sample wizards that exercise the page types. DoTest1 runs a welcome page, then two numbered
 * pages that pass data through the wizard's shared WizardData, then a page that builds controls
 * when activated. It ends with a worker that blocks the UI thread and a worker that runs on its
 * own thread and advances the wizard when done. DoTest2 runs a page with no control, then a
 * progress page that works on the UI thread. Last comes a threaded progress page reporting through
 * StatusAgent, whose finish page depends on whether it was cancelled.
 */
using System;
using System.Windows.Forms;
using System.Threading;
using Tordezo.Common.Components;

namespace Tordezo.Wizard
{
	/// <summary>
	/// Simple test cases for the wizard control
	/// </summary>
	public class Test
	{
		public static void DoTest1()
		{
			WizardHelper.ShowWizard(null, new TestWelcomePage());
		}

		public static void DoTest2()
		{
			WizardHelper.ShowWizard(null, new TestEmptyPage());
		}

		#region TestWelcomePage
		private class TestWelcomePage : WizardFirstPage
		{
			public TestWelcomePage() : base("Welcome page", "Welcome page description", true, new SimpleTextPage("Welcome page text\n\nmore lines\n\nmore lines"))
			{			
			}
			
			public override void GetNextPage(out IWizardPage page)
			{
				// Starts at 2, so the numbered pages are Page 2 and Page 3.
				page = new TestMiddlePage(2);
			}
			public override bool HasNextPage()
			{
				return true;
			}
		}
		#endregion
		#region TestEmptyPage
		private class TestEmptyPage : WizardFirstPage
		{
			public TestEmptyPage() : base("Empty page", "Empty page description", true, null)
			{			
			}
			
			public override void GetNextPage(out IWizardPage page)
			{
				page = new TestProgressPage("Progress page", "Progress page description", "Progress page text");
			}
			public override bool HasNextPage()
			{
				return true;
			}
		}
		#endregion
		#region TestMiddlePage
		private class TestMiddlePage : WizardPage
		{
			private int _index;
			public TestMiddlePage(int index)
			{
				_index = index;
				
				// Title is computed from _index, so _index must be set first; index 2 gives Page 2
				// and Page 2 description.
				_title = Title;
				_description = _title + " description";
				
				_control = new Button();
				_control.Text = "My big button";
			}
			
			public override void Activated()
			{
				base.Activated();
				_control.Text = "Wizard data: ";
				// Shows every value stored so far; on Page 3, after passing Page 2, this reads
				// Wizard data: followed by page 2 data.
				foreach(object data in _wizard.WizardData.Values)
				{
					_control.Text += "\n" + data;
				}
			}
			
			public string Title
			{
				get
				{
					return "Page " + _index;
				}
			}
			
			public override void GetNextPage(out IWizardPage page)
			{
				if (_index < 3)
				{
					 page = new TestMiddlePage(_index+1);
				} else
				{
					page = new TestDynamicPage();
				}
				
				// An existing key is removed before Add, so leaving the same page forward again
				// replaces its entry instead of adding a second one.
				if (_wizard.WizardData != null)
				{
					if (_wizard.WizardData.ContainsKey(Title + "data"))
					{
						_wizard.WizardData.Remove(Title + "data");
					}
					_wizard.WizardData.Add(Title + "data", "page " + _index + " data");
				}
			}
			
			public override bool HasNextPage()
			{
				return true;
			}
			public override object Context
			{
				get 
				{
					return _index;
				}
			}
		}
		#endregion
		#region TestDynamicPage
		private class TestDynamicPage : WizardPage
		{
			public TestDynamicPage() : base("Dynamic page", "Dynamic page description", null)
			{
			}
			
			public override void Activated()
			{
				base.Activated();
				Control.ControlCollection ctrlCollection = _wizard.WizardHostControl.Controls;
				ctrlCollection.Add(new Button());
				ctrlCollection.Add(new Label());
				ctrlCollection.Add(new ComboBox());
				ctrlCollection.Add(new RadioButton());
				ctrlCollection.Add(new RadioButton());
				ctrlCollection.Add(new Button());
				ctrlCollection.Add(new ListBox());
				int top = 1;
				int left = 15;
				// Lays out every control in the host, not only the new ones, 25 pixels apart; with
				// just these seven the tops run 1, 26 and so on up to 151.
				foreach(Control ctrl in ctrlCollection)
				{
					ctrl.Left = left;
					ctrl.Top = top;
					top += 25;
					ctrl.Text = ctrl.GetType().Name;
				}
			}
			public override void GetNextPage(out IWizardPage page)
			{
				page = new TestWorkerPage();
			}
			public override bool HasNextPage()
			{
				return true;
			}
		}
		#endregion
		#region TestWorkerPage
		private class TestWorkerPage : WizardPage
		{
			public TestWorkerPage() : base("Worker page", "Worker page description", new SimpleTextPage("Worker page text"))
			{
			}

			public override void GetNextPage(out IWizardPage page)
			{
				page = new TestWorkerPageMT();
			}
			public override bool HasNextPage()
			{
				return true;
			}
			public override void BeforePageChange(PageChangeEnum Direction, out bool canChangePage)
			{
				if (Direction == PageChangeEnum.pcNext)
				{
					((SimpleTextPage)_control).Text = "Working...";
					//Need to refresh the whole wizard for to change the button states
					_wizard.Refresh(false);
					
					// Runs on the UI thread. SimpleTextPage's inline Refresh has already repainted
					// the text above, so it stays visible during the two-second block.
					DoWork();
				}
				canChangePage = true;
			}
			
			private void DoWork()
			{
				Thread.Sleep(2000); //Just to see the message box
			}
		}
		#endregion
		#region TestWorkerPageMT
		private class TestWorkerPageMT : WizardPage
		{			
			/// <summary>
			/// Used for marshlling calls to the UI
			/// </summary>
			private SynchronizationContext _syncContext;
			private bool _done;

			public TestWorkerPageMT() : base("Worker page MT", "Worker page MT description", new SimpleTextPage("Worker page MT text"))
			{
			}

			public override void GetNextPage(out IWizardPage page)
			{
				Control buttonControl = new Button();
				buttonControl.Text = "Big finish button";
				page = new WizardLastPage("Last page", "Last page description", true, buttonControl);
			}
			
			public override bool HasNextPage()
			{
				return true;
			}
			
			public override void BeforePageChange(PageChangeEnum Direction, out bool canChangePage)
			{
				if (Direction == PageChangeEnum.pcNext)
				{
					if(!_done)
					{
						((SimpleTextPage)_control).Text = "Working...";
						//Need to refresh the whole wizard for to change the button states
						_wizard.Refresh(false);
		
						// Captured here, on the thread calling BeforePageChange, so the worker can
						// post MoveNext back to it.
						_syncContext = SynchronizationContext.Current;
						new Thread(DoWork).Start();
						// The page stays put until the worker calls MoveNext. That call re-enters
						// this method with _done set, and the change is then allowed.
						canChangePage = false;
						return;
					}
					else
					{
						canChangePage = true;
						return;
					}
				}
				canChangePage = true;
			}
			
			private void DoWork()
			{
				for(int i = 1; i <= 5; i++)
				{
					((SimpleTextPage)_control).Text = "Working on " + i;
					Thread.Sleep(600);
				}
				_done = true;
				_syncContext.Post(e => 
			                {
								_wizard.MoveNext();
			                }, null);
			}
		}
		#endregion
		#region TestProgressPage
		private class TestProgressPage : WizardProgressPage
		{
			public TestProgressPage(string title, string description, string pageText) : base(title, description, pageText)
			{
			}

			public override void GetNextPage(out IWizardPage page)
			{
				page = new TestProgressPageSA();
			}
			public override bool HasNextPage()
			{
				return true;
			}
			
			protected override bool Work(SimpleProgressPage progressControl)
			{
				progressControl.Text = "Working...";
				for(int i = 1; i <= 10; i++)
				{
					// Runs on the UI thread, so each setter applies and repaints inline; step 3
					// sends 0.3, shown as 30 on the default 0 to 100 bar.
					progressControl.Progress = i/10d;
					progressControl.ProgressText = "Step " + i;
					Thread.Sleep(300);
				}
				// Returning true lets WizardProgressPage move on once the ten steps, about three
				// seconds, finish.
				return true;
			}
		}
		#endregion

		#region TestProgressPageSA
		private class TestProgressPageSA : WizardProgressPageMT
		{
			public TestProgressPageSA() : base("Progress page SA", "Progress page SA description", "Ready to proceed")
			{
			}

			public override void GetNextPage(out IWizardPage page)
			{
				// _cancel is the flag the base class sets on a cancel request, the same one Work
				// reads by reference.
				if (_cancel)
				{
					page = new WizardLastPage("Finish page", "", false,  new SimpleTextPage("Cancelled by the user"));
				} else
				{
					page = new WizardLastPage("Finish page", "", false, new SimpleTextPage("Success sample page!!"));
				}
			}
			public override bool HasNextPage()
			{
				return true;
			}
			
			protected override void Work(ref bool cancel)
			{
				_progressControl.Text = "Working...";
				for(int i = 1; i <= 10; i++)
				{
					// Reported through StatusAgent; WizardProgressPageMT makes the progress
					// control the active agent before starting this thread. Index 0 with fraction
					// i/10 drives its single bar.
					StatusAgent.SetText("Step " + i, 0, i/10d);
					Thread.Sleep(300);
					// Checked after each step, so a cancel request is seen within about 300 ms and
					// the base class's Join returns.
					if (cancel)
					{
						return;
					}
				}
			}
		}
		#endregion
	}
}
