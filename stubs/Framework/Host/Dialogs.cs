// Framework stand-in: the bar of OK and Cancel at the bottom of the stand-in's plain dialogs
// (member picker, record picker, criteria builder, events and column editors, permissions).
using System.Windows.Forms;

namespace Tordezo.Stubs.Framework
{
    public static class Dialogs
    {
        /// <summary>
        /// Adds the bar, after the form's other controls, with Cancel and OK and then the further
        /// buttons from right to left; Cancel is the form's cancel button. Returns OK.
        /// </summary>
        public static Button AddButtons(Form form, params Control[] more)
        {
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
            buttons.Controls.Add(cancel);
            buttons.Controls.Add(ok);
            buttons.Controls.AddRange(more);
            form.Controls.Add(buttons);
            form.CancelButton = cancel;
            return ok;
        }
    }
}
