/*
 * TaskRunner calls Execute once per sub-task, or once with null, then GetResult.
 */
namespace Tordezo.Common.Components
{
    public interface ITask
    {
        string Name { get; }

        object[] GetSubTasks();

        void Execute(object subTask);

        object GetResult();
    }
}
