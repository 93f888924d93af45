/*
 * Contract for a status window: two texts, one or two progress bars, a remaining-time text,
 * showing it over an owner, then closing it.
 */
using System.Windows.Forms;


namespace Tordezo.Common.Components
{
    public interface IStatusAgentUI
    {
        void SetText(string text);

        void SetExtraText(string text);

        bool SetProgressBarCount(ProgressBarCount count);

        void SetProgressBarValue(int index, double progressValue);

        void SetRemainingTime(string text);

        void Show(Form owner, bool waited);

        void Close();
    }
}
