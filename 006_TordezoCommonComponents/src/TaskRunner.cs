/*
 * Runs an ITask either on a new thread or from a WinForms timer on the calling thread, and can
 * drive a progress window through StatusAgent while it runs. Each public static call creates a
 * fresh TaskRunner, so per-run state such as the window, the end event and the captured exception
 * belongs to one instance. The caller waits on _taskEndedEvent, pumping messages where it may.
 * ExecuteTask closes the window and then sets that event in a finally block. Cancellable tasks and
 * their cancellable sub-tasks are kept in a mutex-guarded list, and Cancel sets a flag that is
 * checked between sub-tasks and notifies each subscriber. The static texts must be set before any
 * run, or every entry point throws.
 */
using System;
using System.Collections.Generic;

using System.Threading;
using System.Windows.Forms;


namespace Tordezo.Common.Components
{
    /// <summary>
    /// Public object providing facility for executing a task and optionally displaying progress information
    /// 
    /// Example with progress bar:
    /// -------------------------
    /// using Tordezo.Common.Components;
    /// using Tordezo.Common.Components.Timers;
    /// using System.Windows.Forms;
    /// 
    /// class TestBasicTask : IProgressBarTickerTask
    /// {
    ///		public void GetTickCount(SingleProgressBarTickContext SPBTC)
    ///		{
    ///			SPBTC.SetTicksCount(10);
    ///		}
    ///		
    ///		public object[] GetSubTasks()
    ///		{
    ///			return null;  // no sub-tasks
    ///		}
    ///		
    ///		public void Execute(object subTask)
    ///		{
    ///			for (int i = 0; i < 20; i++)
    ///			{
    ///				StatusAgent.SetText("i = " + i.ToString());
    ///				StatusAgent.IncreaseReadyTicks();
    ///				
    ///				Thread.Sleep(500);
    ///			}
    ///		}
    ///		
    ///		public object GetResult()
    ///		{
    ///			return null;
    ///		}
    ///		
    ///		public string Name { get { return "Test Task"; } }
    ///	}
    ///	
    ///	[STAThread]
    ///	static void Main(string[] args)
    ///	{
    ///		TaskRunner.SetDefaultTexts_English();
    ///		TaskRunner.ExecuteWithProgressBar(new TestBasicTask(), TaskRunMode.CurrentThreadWithDoEvents, StatusUIDisplayMode.Blocking, false, "Test Task");
    ///	}
    /// </summary>
    public class TaskRunner
    {
        #region DATA

        /// <summary>
        /// Subscribe, unsubscribe and Cancel wait at most this long for the subscriber mutex; if it
        /// is not acquired in time, they skip their work.
        /// </summary>
        private const int MutexTimeout = 30; // in milliseconds

        /// <summary>
        /// In delayed modes on a new thread, the window is shown only if the task has not ended
        /// within this wait, so a task that finishes in under half a second shows no window.
        /// </summary>
        private const int ProgressFormNoShowDelay = 500; // in milliseconds


        /// <summary>
        /// Guards the subscriber list and the cancel flag; a Mutex belongs to the thread that
        /// acquired it, so each acquire is released in a finally block on that same thread.
        /// </summary>
        private Mutex                               _subscribersMutex = new Mutex(false);
        /// <summary>
        /// Tasks notified by Cancel; they are added before the run and removed after it, or all
        /// dropped by Cancel.
        /// </summary>
        private List<IProgressBarTickerCancellableTask> _cancelNotificationSubscribers = new List<IProgressBarTickerCancellableTask>();


        /// <summary>
        /// Status window of the current run; it is null for plain Execute, so ExecuteTask skips
        /// closing, and it is set back to null once the task ends.
        /// </summary>
        private IStatusAgentUI _progForm = null;
        /// <summary>
        /// Set once, by ExecuteTask's finally block, and never reset, so one instance serves one
        /// run; every waiting path in this class ends on it.
        /// </summary>
        private ManualResetEvent _taskEndedEvent = new ManualResetEvent(false);
        /// <summary>
        /// Set when the window is already visible or will be shown late, otherwise on its Shown
        /// event; the worker thread waits on it before running.
        /// </summary>
        private ManualResetEvent _progressFormShownEvent = new ManualResetEvent(false);

        /// <summary>
        /// Hands the task from StartTaskExecution to the timer tick, because a WinForms timer
        /// carries no argument.
        /// </summary>
        private ITask _currentTask;

        /// <summary>
        /// Exception thrown by the task, handed back to the caller after the run.
        /// </summary>
        private Exception _taskException;


        /// <summary>
        /// Cleared at the start of each run, set by Cancel, and read by ExecuteTask between
        /// sub-tasks.
        /// </summary>
        private bool _cancel;


        /// <summary>
        /// Shared by all runs; null until SetDefaultTexts or the setters below assign them, and
        /// ValidateStatusMessagesInit rejects a null in any of them.
        /// </summary>
        private static string _initMessage = null;
        private static string _finishedMessage = null;
        private static string _cancellingMessage = null;

        #endregion


        #region PUBLIC STATIC INTERFACE

        /// <summary>
        /// Sets this class's texts and the built-in progress form's texts together.
        /// </summary>
        public static void SetDefaultTexts_English()
        {
            SetDefaultTexts("Initializing...", "Done", "Please wait...");
            TaskRunnerProgressForm.SetDefaultTexts_English();
        }


        public static void SetDefaultTexts_French()
        {
            SetDefaultTexts("Initialisation...", "Terminé", "Un moment...");
            TaskRunnerProgressForm.SetDefaultTexts_French();
        }


        /// <summary>
        /// Overwrites all three texts; passing null for any of them makes the next run throw.
        /// </summary>
        public static void SetDefaultTexts(string initMessage, string finishMessage, string cancelMessage)
        {
            _initMessage = initMessage;
            _finishedMessage = finishMessage;
            _cancellingMessage = cancelMessage;
        }


        private static void ValidateStatusMessagesInit()
        {
            if (_initMessage == null || _finishedMessage == null || _cancellingMessage == null)
            {
                throw new Exception("TaskRunner default messages must be initialized with non-null text before the class is used. Use the TaskRunner.SetDefaultTexts(...) method.");
            }
        }


        /// <summary>
        /// Runs the task with no progress window and returns its result.
        /// </summary>
        public static object Execute(ITask task, TaskRunMode runMode)
        {
            return new TaskRunner()._Execute(task, runMode);
        }


        /// <summary>
        /// Runs a non-cancellable task with a progress bar; cancellable is passed as false to the
        /// UI.
        /// </summary>
        public static object ExecuteWithProgressBar(IProgressBarTickerTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool useSmoothScrolling, ITaskRunnerControlUI customProgressForm)
        {
            return new TaskRunner()._ExecuteWithProgressBar(task, runMode, uiDisplayMode, false, useSmoothScrolling, customProgressForm, null);
        }

        /// <summary>
        /// C# picks this overload when the argument's static type is the cancellable interface; a
        /// cancellable task typed as IProgressBarTickerTask goes to the plain overload and is not
        /// registered for Cancel.
        /// </summary>
        public static object ExecuteWithProgressBar(IProgressBarTickerCancellableTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool useSmoothScrolling, ITaskRunnerControlUI customProgressForm)
        {
            return new TaskRunner()._ExecuteWithProgressBar(task, runMode, uiDisplayMode, useSmoothScrolling, customProgressForm, null);
        }


        /// <summary>
        /// With no custom UI, a TaskRunnerProgressForm is created and given this title.
        /// </summary>
        public static object ExecuteWithProgressBar(IProgressBarTickerTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool useSmoothScrolling, string ProgressbarTitle)
        {
            return new TaskRunner()._ExecuteWithProgressBar(task, runMode, uiDisplayMode, false, useSmoothScrolling, null, ProgressbarTitle);
        }

        public static object ExecuteWithProgressBar(IProgressBarTickerCancellableTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool useSmoothScrolling, string ProgressbarTitle)
        {
            return new TaskRunner()._ExecuteWithProgressBar(task, runMode, uiDisplayMode, useSmoothScrolling, null, ProgressbarTitle);
        }
        #endregion


        #region PRIVATE INTERFACE


        object _Execute(ITask task, TaskRunMode runMode)
        {
            ValidateStatusMessagesInit();

            // With no window, ExecuteTask skips closing and the worker thread starts without
            // waiting for a shown event.
            _progForm = null;
            StartTaskExecution(task, runMode);

            // Both run modes set this event in ExecuteTask's finally block, so the wait ends even
            // when the task throws. In CurrentThreadWithDoEvents mode the task runs from a
            // WinForms timer on this thread, so messages are pumped while waiting.
            if (runMode == TaskRunMode.CurrentThreadWithDoEvents)
            {
                while (!_taskEndedEvent.WaitOne(100, false))
                    Application.DoEvents();
            }
            else
                _taskEndedEvent.WaitOne();

            // In timer mode, ExecuteTask's rethrow leaves through the timer's Tick handler on this
            // thread instead of being kept for here; a worker-thread exception is caught there and
            // rethrown here.
            if (_taskException != null && runMode != TaskRunMode.CurrentThreadWithDoEvents)
                throw _taskException;

            return task.GetResult();
        }


        /// <summary>
        /// Registers the task and its cancellable sub-tasks, runs the main overload with
        /// cancellable true, then removes the sub-tasks and finally the task.
        /// </summary>
        object _ExecuteWithProgressBar(IProgressBarTickerCancellableTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool useSmoothScrolling, ITaskRunnerControlUI progressForm, string ProgressbarTitle)
        {
            ValidateStatusMessagesInit();
            // A null array means that only the task itself is notified on Cancel.
            IProgressBarTickerCancellableTask[] subs = task.GetCancellableSubTasks();


            SubscribeForCancel(task);

            if (subs!=null)
                foreach(IProgressBarTickerCancellableTask w in subs)
                    SubscribeForCancel(w);


            object r = _ExecuteWithProgressBar(task, runMode, uiDisplayMode, true, useSmoothScrolling, progressForm, ProgressbarTitle);

            if (subs != null)
                foreach (IProgressBarTickerCancellableTask w in subs)
                    UnsubscribeForCancel(w);


            UnsubscribeForCancel(task);

            return r;
        }


        /// <summary>
        /// Sets up the status window, starts the task, and shows the window as the display mode
        /// requires. If Show did not block, it waits for the end event, then resets StatusAgent and
        /// returns the result or rethrows.
        /// </summary>
        object _ExecuteWithProgressBar(IProgressBarTickerTask task, TaskRunMode runMode, StatusUIDisplayMode uiDisplayMode, bool cancellable, bool useSmoothScrolling, ITaskRunnerControlUI progressForm, string ProgressbarTitle)
        {
            ValidateStatusMessagesInit();

            if (progressForm != null)
            {
                // A custom UI supplies its own status window; it is told whether to offer
                // cancelling and is given this runner to call Cancel on.
                _progForm = progressForm.StatusAgentUI;
                progressForm.ShowCancelButton(cancellable, this);
            }
            else
            {
                // The built-in form is cast both to Form and to ITaskRunnerControlUI, so it must
                // implement both.
                _progForm = new TaskRunnerProgressForm();
                ((TaskRunnerProgressForm)_progForm).Text = ProgressbarTitle;
                ((ITaskRunnerControlUI)_progForm).ShowCancelButton(cancellable, this);
            }
            
            // StatusAgent is reached through static calls, so each run points it at this window
            // before the task starts, so that the task's first updates reach it.
            StatusAgent.SetActiveAgent(_progForm);
            StatusAgent.UseSmoothScrolling = useSmoothScrolling;
            long initTicks = StatusAgent.InitSingleProgressBar(task);
            // Message pumping in StatusAgent is enabled only for timer mode, where the task shares
            // the UI thread.
            StatusAgent.EnableDoEvents(runMode == TaskRunMode.CurrentThreadWithDoEvents);
            StatusAgent.SetText(_initMessage);
            StatusAgent.SetExtraText(task.Name);

            EventHandler formShownHandler = null;
            // Captured before the window appears, to serve as its owner.
            Form activeForm = CrossThreadDispatcher.GetTopForm();

            bool delayedShow = (uiDisplayMode == StatusUIDisplayMode.NonBlockingDelayed || uiDisplayMode == StatusUIDisplayMode.BlockingDelayed);

            if (_progForm is Form)
            {
                // If the window is already visible, or will be shown late or not at all, the
                // worker must not wait for Shown, so the event is set now; otherwise
                // ProgressFormShown sets it.
                if (((Form)_progForm).Visible || delayedShow)
                {
                    if (((Form)_progForm).Visible)
                        CrossThreadDispatcher.SetActiveTopWindow((Form)_progForm);

                    _progressFormShownEvent.Set();
                }
                else
                {
                     // setup event - in case the form is created but not visible
                    formShownHandler = new EventHandler(ProgressFormShown);
                    ((Form)_progForm).Shown += formShownHandler;
                }
            }

            // Started before Show because Show may block until the window closes; in timer mode
            // the first tick runs inside that loop.
            StartTaskExecution(task, runMode);

            // A blocking Show returns only after ExecuteTask has closed the window.
            bool blocking = (uiDisplayMode == StatusUIDisplayMode.Blocking || uiDisplayMode == StatusUIDisplayMode.BlockingDelayed);

            if (!delayedShow || runMode == TaskRunMode.CurrentThreadWithDoEvents) // for CurrentThreadWithDoEvents delay is meaningless, should show immediately
            {
                _progForm.Show(activeForm, blocking); // this method is expected to block until the form is closed
            }
            else
            {
                // Example: a task that ends after 300 ms shows nothing, and one that ends after
                // 800 ms shows the window at 500 ms.
                if (!_taskEndedEvent.WaitOne(ProgressFormNoShowDelay, false))
                {
                    _progForm.Show(activeForm, blocking); // this method is expected to block until the form is closed
                }
            }

            // A blocking Show has already returned after the window closed, so only non-blocking
            // modes wait here.
            if (!blocking)
            {
                // DoEvents is pumped only when this thread owns the form; otherwise the loop would
                // pump the wrong thread's queue. In CurrentThreadWithDoEvents the task's timer is on
                // this thread's queue, so it is always pumped.
                bool canDoEvents = runMode == TaskRunMode.CurrentThreadWithDoEvents || ((_progForm is Form) && ( ! ((Form)_progForm).InvokeRequired ));

                if (canDoEvents)
                {
                    // Handles messages already queued by Show before polling starts.
                    Application.DoEvents();

                    while (! _taskEndedEvent.WaitOne(100, false)) // polling method, non-blocking
                    {
                        Application.DoEvents();
                    }

                    // The form's close was posted before the end was signalled; it runs here, before
                    // the caller goes on, since a form that a later dialog disables is not closed.
                    Application.DoEvents();
                }
                else
                {
                    // A worker-thread run whose window belongs to another thread simply waits.
                    _taskEndedEvent.WaitOne(); // blocking call
                }

                // unsubscribe for the form shown event
                if (_progForm != null && formShownHandler != null) ((Form)_progForm).Shown -= formShownHandler;
            }

            // Runs before any rethrow, so the next run does not inherit message pumping or smooth
            // scrolling.
            StatusAgent.EnableDoEvents(false);
            StatusAgent.UseSmoothScrolling = false;
            StatusAgent.DoneSingleProgressBar();

            // Same rule as in _Execute: timer-mode exceptions have already left through the Tick
            // handler.
            if (_taskException != null && runMode != TaskRunMode.CurrentThreadWithDoEvents)
                throw _taskException;

            return task.GetResult();
        }

        #region LOWLEVEL EXECUTION METHODS

        /// <summary>
        /// Runs when the window first appears and releases the worker thread waiting in
        /// ExecutionThreadProc.
        /// </summary>
        void ProgressFormShown(object sender, EventArgs e)
        {
            if (_progForm is Form)
                CrossThreadDispatcher.SetActiveTopWindow((Form)_progForm);

            _progressFormShownEvent.Set();
        }


        /// <summary>
        /// Clears the cancel flag, then starts the task either on a new named thread or on a 50 ms
        /// WinForms timer. The timer fires only when this thread pumps messages, which Show or the
        /// DoEvents loops do.
        /// </summary>
        void StartTaskExecution(ITask task, TaskRunMode runMode)
        {
            _cancel = false;

            switch (runMode)
            {
                case TaskRunMode.Default:
                    {
                        Thread thread = new Thread(new ParameterizedThreadStart(ExecutionThreadProc));
                        thread.Name = "TaskRunner.ExecuteThreadProc";
                        
                        thread.Start(task);
                        break;
                    }
                case TaskRunMode.CurrentThreadWithDoEvents:
                    {
                        _currentTask = task;

                        System.Windows.Forms.Timer tmr = new System.Windows.Forms.Timer();
                        tmr.Interval = 50;
                        tmr.Tick += new EventHandler(ExecutionTimerTick);
                        tmr.Start();
                        break;
                    }
            }
        }


        void ExecutionTimerTick(object sender, EventArgs e)
        {
            ((System.Windows.Forms.Timer)sender).Stop();
            // The timer is stopped just before this, so that DoEvents during the task cannot fire
            // the tick again and start a second run.
            ExecuteTask(_currentTask);
        }


        void ExecutionThreadProc(object taskParam)
        {
            // Waits up to 5 seconds for the window to show, so early status updates have a window;
            // with no window it starts at once.
            if (_progForm is Form)
                _progressFormShownEvent.WaitOne(5000, false); // give time for the progress form to show up

            // Swallowing here keeps the exception from ending the process as an unhandled thread
            // exception; the waiting caller rethrows it.
            try
            {
                ExecuteTask((ITask)taskParam);
            }
            catch (Exception)
            {
                // already stored in _taskException by ExecuteTask
            }
        }


        /// <summary>
        /// Runs the task's work, records any exception, and always closes the window and sets the
        /// end event, on whichever thread runs the task.
        /// </summary>
        void ExecuteTask(ITask task)
        {
            try
            {
                object[] subTasks = task.GetSubTasks();
                // A null or empty list means one Execute(null) call; otherwise Execute is called
                // once per sub-task, in order.
                if (subTasks == null || subTasks.Length == 0)
                {
                    task.Execute(null);
                }
                else
                {
                    foreach (object subTask in subTasks)
                    {
                        // Cancel takes effect only between sub-tasks. Example: with 5 sub-tasks
                        // and Cancel during the 2nd, the 3rd to 5th are skipped. A single-call
                        // task runs to its end unless it reacts to CancelExecution.
                        if (_cancel)
                        {
                            break;
                        }

                        task.Execute(subTask);
                    }
                }
            }
            catch (Exception ex)
            {
                // Stored for the waiting caller, then rethrown for the timer or thread wrapper.
                _taskException = ex;
                throw;
            }
            finally
            {
                // Reached after success, failure or cancel alike.
                StatusAgent.SetText(_finishedMessage);
                try
                {
                    if (_progForm != null)
                    {
                        // When StatusAgent.Close returns false, the window is made active again in
                        // StatusAgent and closed through StatusAgentUIDispatcher instead.
                        if(!StatusAgent.Close(_progForm))
                        {
                            StatusAgent.RestoreActiveAgent(_progForm);
                            new StatusAgentUIDispatcher(_progForm).Close();
                        }
                    }
                }
                finally
                {
                    // Set once the form's close is posted, so that a box the caller opens next
                    // comes after it, and set even if closing fails, so waiters are released.
                    _taskEndedEvent.Set();
                }
                _progForm = null;
            }
        }
        #endregion
        #endregion



        /// <summary>
        /// Development switches forwarded to StatusAgent.
        /// </summary>
        public static bool DEV_ReportMode { set { StatusAgent.DEV_ReportMode = value; } }


        public static void DEV_CreateReport(bool includeInstances)
        {
            StatusAgent.DEV_CreateReport(includeInstances);
        }
		
		/// <summary>
		/// Write-only alternatives to SetDefaultTexts, one text at a time; all three must be
		/// non-null before a run.
		/// </summary>
		public static string InitMessage    { set { _initMessage     = value; } }
		public static string FinishedMessage{ set { _finishedMessage = value; } }
		public static string CancellingMessage { set { _cancellingMessage = value; } }
		


        /// <summary>
        /// Adds a task once; if the mutex is not acquired within MutexTimeout, the task is not
        /// added and Cancel will not notify it.
        /// </summary>
        private void SubscribeForCancel(IProgressBarTickerCancellableTask subscriber)
        {
            bool acquired = false;
            try
            {
                // acquired records ownership, so the finally block releases only a mutex this
                // thread holds; ReleaseMutex without ownership throws.
                if (acquired = _subscribersMutex.WaitOne(MutexTimeout, false))
                {
                    if (!_cancelNotificationSubscribers.Contains(subscriber)) // not needed but anyway
                    {
                        _cancelNotificationSubscribers.Add(subscriber);
                    }
                }
            }
            finally
            {
                if (acquired)
                    _subscribersMutex.ReleaseMutex();
            }
        }


        /// <summary>
        /// List.Remove does nothing for a task that is not in the list.
        /// </summary>
        private void UnsubscribeForCancel(IProgressBarTickerCancellableTask subscriber)
        {
            bool acquired = false;
            try
            {
                if (acquired = _subscribersMutex.WaitOne(MutexTimeout, false))
                {
                    _cancelNotificationSubscribers.Remove(subscriber);
                }
            }
            finally
            {
                if (acquired)
                    _subscribersMutex.ReleaseMutex();
            }
        }

        /// <summary>
        /// Sets the flag, notifies every subscriber and then drops them all, so a repeated Cancel
        /// notifies no one again; it then shows the cancelling text.
        /// </summary>
        public void Cancel()
        {
            bool acquired = false;
            try
            {
                if (acquired = _subscribersMutex.WaitOne(MutexTimeout, false))
                {
                    _cancel = true;

                    foreach (IProgressBarTickerCancellableTask cnst in _cancelNotificationSubscribers)
                    {
                        cnst.CancelExecution();
                    }

                    _cancelNotificationSubscribers.Clear();

                    StatusAgent.SetText(_cancellingMessage, -1, -1d);
                    StatusAgent.Reset();
                }
            }
            finally
            {
                if (acquired)
                    _subscribersMutex.ReleaseMutex();
            }
        }
    }

    /// <summary>
    /// Default and NewThread share the value 1, so they compare equal and StartTaskExecution's
    /// Default case handles both.
    /// </summary>
    public enum TaskRunMode
    {
        /// <summary>
        /// Should be used when the CurrentThreadWithDoEvents makes the application hang
        /// </summary>
        Default = 1,
        NewThread = 1, // synonym with Default
        CurrentThreadWithDoEvents = 2
    }
}
