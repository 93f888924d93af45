using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Threading;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// Dispatches safely the MessageBox.Show or delegate showing from the worker thread to the
    /// main thread.
    /// </summary>
    public class CrossThreadDispatcher
    {
        /// <summary>
        /// Forms are stacked so the most recently registered window owns new dialogs; closing it
        /// reveals the previous owner again.
        /// </summary>
        private static Stack<Form> _topForm = new Stack<Form>();
        /// <summary>
        /// Guards the stack across threads; WaitOne on a Mutex blocks with no timeout, so the
        /// DialogResult.None branches are reached only if the wait returns false.
        /// </summary>
        private static Mutex _stackMutex = new Mutex(false);

        private delegate DialogResult MessageBoxShowProc(string text, string caption,
            MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton);
        private delegate DialogResult ShowDialogProc(Form frm);

        /// <summary>
        /// Returns the top form (if any).
        /// </summary>
        /// <remarks>
        /// Messages and dialogs should have the top form as parent owner.
        /// </remarks>
        public static Form GetTopForm()
        {
            if (_topForm.Count > 0)
                return _topForm.Peek();
            else
                return null;
        }

        /// <summary>
        /// What window to treat it as the active and top one.
        /// </summary>
        public static void SetActiveTopWindow(Form topForm)
        {
            // The handler is attached before the push, so every form on the stack pops itself when
            // it closes.
            topForm.FormClosed += new FormClosedEventHandler(topForm_FormClosed);
            if (_stackMutex.WaitOne())
            {
                _topForm.Push(topForm);
                _stackMutex.ReleaseMutex();
            }
        }

        private static void topForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (_stackMutex.WaitOne())
            {
                // Only the top form is popped; a closing form found deeper in the stack means the
                // order is out of step, and the whole stack is emptied rather than left
                // inconsistent.
                if (sender != null && GetTopForm() == (Form)sender)
                    _topForm.Pop();
                else if (_topForm.Contains((Form)sender))
                {//Perhaps the form hasn't been removed properly.
                    _topForm.Clear();
                }
                _stackMutex.ReleaseMutex();
            }
        }

        /// <summary>
        /// Shows a dialog in such a thread-safe way.
        /// </summary>
        public static DialogResult ShowDialog(Form frm)
        {
            if (_stackMutex.WaitOne())
            {
                Form ownerForm = GetTopForm();
                // The mutex is released before Invoke because the marshalled call takes it again
                // on the owner's thread; holding it here would block that thread until this one
                // returned.
                if (ownerForm != null && ownerForm.InvokeRequired)
                {
                    _stackMutex.ReleaseMutex();
                    return (DialogResult)ownerForm.Invoke(new ShowDialogProc(ShowDialog), new object[] { frm });
                }
                else
                {
                    try
                    {
                        // The mutex stays held for the whole modal loop, so dialogs from other
                        // threads wait until this one closes.
                        return frm.ShowDialog(ownerForm);
                    }
                    finally
                    {
                        _stackMutex.ReleaseMutex();
                    }
                }
            }
            else
                return DialogResult.None;
        }


		/// <summary>
		/// Shows a messagebox in a thread-safe way.
		/// </summary>
		public static DialogResult MessageBoxShow(string text)
		{
			return MessageBoxShow(text, null, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1);
		}

		/// <summary>
		/// Shows a messagebox in a thread-safe way.
		/// </summary>
		public static DialogResult MessageBoxShow(string text, string caption)
		{
			return MessageBoxShow(text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1);
		}

        /// <summary>
        /// Shows a messagebox in a thread-safe way.
        /// </summary>
        public static DialogResult MessageBoxShow(string text, string caption,
            MessageBoxButtons buttons)
        { 
            return MessageBoxShow(text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1);
        }

        /// <summary>
        /// Shows a messagebox in a thread-safe way.
        /// </summary>
        public static DialogResult MessageBoxShow(string text, string caption, 
            MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            return MessageBoxShow(text, caption, buttons, icon, MessageBoxDefaultButton.Button1);
        }

        /// <summary>
        /// Shows a messagebox in a thread-safe way.
        /// </summary>
        public static DialogResult MessageBoxShow(string text, string caption, 
            MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {
            if (_stackMutex.WaitOne())
            {
                Form ownerForm = GetTopForm();
                // Same marshalling as ShowDialog: release first, then re-enter on the thread that
                // owns the top form.
                if (ownerForm != null && ownerForm.InvokeRequired)
                {
                    _stackMutex.ReleaseMutex();
                    return (DialogResult)ownerForm.Invoke(
                        new MessageBoxShowProc(
                        MessageBoxShow), text, caption, buttons, icon, defaultButton);
                }
                else
                {
                    try
                    {
                        // A null owner is allowed here; the box then opens without a parent
                        // window.
                        return MessageBox.Show(ownerForm, text, caption, buttons, icon, defaultButton);
                    }
                    finally
                    {
                        _stackMutex.ReleaseMutex();
                    }
                }
            }
            else
                return DialogResult.None;            
        }
    }
}
