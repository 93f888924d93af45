/*
 * Marks a task that also reports ticks for a progress bar.
 */
namespace Tordezo.Common.Components
{
    public interface IProgressBarTickerTask : IProgressBarTicker, ITask
    {
    }
}
