/*
 * Lets a custom form offer cancelling and expose the status window TaskRunner drives.
 */
namespace Tordezo.Common.Components
{
    public interface ITaskRunnerControlUI
    {
        void ShowCancelButton(bool state, TaskRunner taskRunner); // Methods for cancelable tasks

        IStatusAgentUI StatusAgentUI { get; }
    }
}
