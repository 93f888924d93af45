// Framework stand-in: the core's progress window (LormeVio.IProgress, from CUtils.ProgressObject):
// Display shows the caption, the status and a bar while the action's Execute runs, then closes.
using System.Windows.Forms;

namespace Tordezo.Stubs.Framework
{
    public class CProgressClass : LormeVio._IProgress, LormeVio.IProgress
    {
        readonly Form _form = new Form { FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterScreen, ShowInTaskbar = false, ControlBox = false, Width = 360, Height = 110 };
        readonly Label _status = new Label { Dock = DockStyle.Top, Height = 30 };
        readonly ProgressBar _bar = new ProgressBar { Dock = DockStyle.Top, Minimum = 0, Maximum = 100 };

        public CProgressClass()
        {
            _form.Controls.Add(_bar);
            _form.Controls.Add(_status);
        }

        public string Caption { get { return _form.Text; } set { _form.Text = value; } }
        public string Status { get { return _status.Text; } set { _status.Text = value; _form.Refresh(); } }
        public int Value { get { return _bar.Value; } set { _bar.Value = System.Math.Max(0, System.Math.Min(100, value)); _form.Refresh(); } }

        /// <summary>Shows the window while the action runs; the action's answer.</summary>
        public bool Display(ref LormeVio.ISyncAction Action, bool Modal = true)
        {
            _form.Show();
            _form.Refresh();
            try
            {
                LormeVio.IProgress progress = this;
                return Action.Execute(ref progress);
            }
            finally
            {
                Unload();
            }
        }

        public void Unload()
        {
            _form.Close();
        }
    }
}
