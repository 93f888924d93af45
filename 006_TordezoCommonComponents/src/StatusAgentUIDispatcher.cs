/*
 * Forwards status updates, show, close and progress-bar-count calls to an IStatusAgentUI
 * implementation. When that implementation is a Control and the caller is on another thread, each
 * call is sent to the control's thread; otherwise it runs directly on the caller's thread. Each
 * method first checks that a control is neither disposed nor disposing. Most calls are posted
 * without waiting. SetProgressBarCount waits instead, because it has to return the
 * implementation's result.
 */
using System.Windows.Forms;
using System.Threading;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// Wraps a lightweight user control to simplify its usage.
    /// </summary>
    public class StatusAgentUIDispatcher
    {
        private IStatusAgentUI _instance;
        /// <summary>
        /// Stays null when the wrapped instance is not a Control, so every call then runs on the
        /// caller's thread.
        /// </summary>
        private Control _control = null;

        public StatusAgentUIDispatcher(IStatusAgentUI instance)
        {
            _instance = instance;
            if (instance is Control)
                _control = (Control)instance;
        }
        
        public IStatusAgentUI StatusAgentUI
        {
            get
            {
                return _instance;
            }
        }

        private bool IsControlReady()
        {
            // Non-control implementations are always ready; a control must not be disposed.
            return _control == null || (!_control.IsDisposed && !_control.Disposing);
        }
        
        /// <summary>
        /// BeginInvoke queues the delegate on the control's thread and returns at once, so the
        /// worker does not wait for the UI. The single null argument fills the callback's object
        /// parameter.
        /// </summary>
        private void PostIfRequired(SendOrPostCallback del)
        {
            if (_control != null && _control.InvokeRequired)
            {
                _control.BeginInvoke(del, new object[] { null });
            }
            else
                del(null);
        }

        public void SetText(string text)
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.SetText(text);
                });
        }

        public void SetProgressBarValue(int index, double progressValue)
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.SetProgressBarValue(index, progressValue);
                });
        }

        public void SetRemainingTime(string text)
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.SetRemainingTime(text);
                });
        }

        public void SetExtraText(string text)
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.SetExtraText(text);
                });
        }

        /// <summary>
        /// From a worker thread this returns before the window is actually shown, whatever the
        /// value of waited.
        /// </summary>
        public void Show(Form owner, bool waited)
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.Show(owner, waited);
                });
        }

        public void Close()
        {
            if (IsControlReady())
                PostIfRequired(delegate(object e)
                {
                    _instance.Close();
                });
        }

        public bool SetProgressBarCount(ProgressBarCount count)
        {
            if (IsControlReady())
            {
                bool result = false;
                SendOrPostCallback task = delegate(object context)
                {
                    result = _instance.SetProgressBarCount(count);
                };

                // Invoke blocks until the task has run, so result holds the implementation's
                // answer here. A posted call would return before result is set.
                if(_control != null && _control.InvokeRequired)
                {
                    _control.Invoke(task,new object[] { null });
                }
                else
                    task(null);

                return result;
            }
            else
                return false;
        }
    }
}
