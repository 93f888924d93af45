namespace Tordezo.Common.Components
{
    /// <summary>
    /// IProgressBarTicker allows a longtask to notify its progressbars how much
    /// time elapses during its processing.
    /// </summary>
    public interface IProgressBarTicker
    {
        /// <summary>
        /// Called before execution so the task can report its total tick count.
        /// </summary>
        void GetTickCount(SingleProgressBarTickContext SPBTC);
    }

    public interface IProgressBarTickerCancellableTask : IProgressBarTickerTask, IProgressBarTicker, ITask
    {
        void CancelExecution();
        /// <summary>
        /// May return null; the runner then subscribes only the task itself.
        /// </summary>
        IProgressBarTickerCancellableTask[] GetCancellableSubTasks();
    }
}
