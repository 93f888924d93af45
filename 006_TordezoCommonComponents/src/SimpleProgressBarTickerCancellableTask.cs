/*
 * Gives progress-ticking, cancellable tasks a base class: subclasses supply the tick count, name
 * and work, while the interface members report no sub-tasks and return _booleanResult as the
 * result.
 */
namespace Tordezo.Common.Components
{
    public abstract class SimpleProgressBarTickerCancellableTask : IProgressBarTickerCancellableTask
    {
        protected bool _cancel = false;
        protected bool _booleanResult = false;

        public abstract void GetTickCount(SingleProgressBarTickContext SPBTC);
        public abstract string Name { get; }
        public abstract void Execute(object subTask);

        object[] ITask.GetSubTasks()
        {
            return null;
        }

        object ITask.GetResult()
        {
            return _booleanResult;
        }

        void IProgressBarTickerCancellableTask.CancelExecution()
        {
            // Only sets the flag; stopping depends on subclass code that reads _cancel while it
            // runs.
            _cancel = true;
        }

        IProgressBarTickerCancellableTask[] IProgressBarTickerCancellableTask.GetCancellableSubTasks()
        {
            return null;
        }
    }
}
