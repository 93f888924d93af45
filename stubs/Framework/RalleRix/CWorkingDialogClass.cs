// Framework stand-in: RalleRix.CWorkingDialog, the small window that says what the program is busy
// with (Display shows the text, Hide takes the window away).
using System.Drawing;
using System.Windows.Forms;

namespace RalleRix
{
    public class CWorkingDialogClass : _CWorkingDialog, CWorkingDialog
    {
        Form _form;
        Label _label;

        public virtual void Display(string Text)
        {
            if (_form == null)
            {
                _form = new Form
                {
                    FormBorderStyle = FormBorderStyle.FixedToolWindow,
                    StartPosition = FormStartPosition.CenterScreen,
                    ShowInTaskbar = false,
                    ControlBox = false,
                    Size = new Size(320, 80),
                };
                _label = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
                _form.Controls.Add(_label);
            }
            _label.Text = Text;
            _form.Show();
            _form.Refresh();
        }

        public virtual void Hide()
        {
            if (_form != null)
                _form.Hide();
        }
    }
}
