/*
 * Runs test tasks through TaskRunner.ExecuteWithProgressBar in several run and display modes and
 * checks what reaches the caller and the status UI: results, window titles, texts, bar values,
 * errors, cancellation, and whether the progress window is closed on return. StepsTask is the main
 * test task, with three sub-tasks of one tick each and a hook called on every step. RecordingUI
 * and PlainUI stand in for status UIs that a caller passes in; one is a Form and the other is not.
 * StatusAgent calls made inside a task reach the UI that the current run shows. The last test
 * checks the two high-resolution timers on their own.
 */
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

// StatusAgent and TaskRunner keep static state: one run at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tordezo.Common.Components.Tests
{
    public class TaskRunnerTests
    {
        /// <summary>
        /// Announces three ticks on itself and returns sub-tasks 1, 2 and 3. Each Execute records
        /// the last open form's title and the sub-task, runs OnStep, then ticks once with the text
        /// "step n" and sleeps 150 ms. A full run therefore takes at least 450 ms, and GetResult
        /// returns 3.
        /// </summary>
        class StepsTask : IProgressBarTickerCancellableTask
        {
            public List<object> Done = new List<object>();
            public bool Cancelled;
            public string FormTitle;
            public System.Action<object> OnStep;
            public string Name { get { return "Steps"; } }
            public void GetTickCount(SingleProgressBarTickContext spbtc) { spbtc.AddTicks(this, 3); }
            public object[] GetSubTasks() { return new object[] { 1, 2, 3 }; }
            public void Execute(object subTask)
            {
                FormTitle = Application.OpenForms.OfType<Form>().Select(f => f.Text).LastOrDefault();
                Done.Add(subTask);
                // OnStep runs before the tick, so a hook that throws or cancels acts before that
                // step's progress is reported.
                if (OnStep != null) OnStep(subTask);
                StatusAgent.TickSingleProgressBar(this, "step " + subTask);
                Thread.Sleep(150);
            }
            public object GetResult() { return Done.Count; }
            public void CancelExecution() { Cancelled = true; }
            public IProgressBarTickerCancellableTask[] GetCancellableSubTasks() { return null; }
        }

        /// <summary>A status UI of the caller's own, as a wizard page gives the runner.</summary>
        class RecordingUI : Form, IStatusAgentUI, ITaskRunnerControlUI
        {
            public bool AcceptsDual;
            public List<string> Texts = new List<string>();
            public string ExtraText;
            /// <summary>
            /// Index 0 is the main bar and index 1 is the second bar of a dual display.
            /// </summary>
            public double[] Values = new double[2];
            void IStatusAgentUI.SetText(string text) { Texts.Add(text); }
            void IStatusAgentUI.SetExtraText(string text) { ExtraText = text; }
            /// <summary>
            /// A single bar is always accepted, and two only when AcceptsDual is set.
            /// StatusAgent.SetProgressBarCount hands this answer back to the task.
            /// </summary>
            bool IStatusAgentUI.SetProgressBarCount(ProgressBarCount count) { return count == ProgressBarCount.Single || AcceptsDual; }
            void IStatusAgentUI.SetProgressBarValue(int index, double value) { Values[index] = value; }
            void IStatusAgentUI.SetRemainingTime(string text) { }
            /// <summary>
            /// Owner and waited are ignored, and the form is simply shown modeless.
            /// </summary>
            void IStatusAgentUI.Show(Form owner, bool waited) { Show(); }
            void IStatusAgentUI.Close() { Close(); }
            void ITaskRunnerControlUI.ShowCancelButton(bool state, TaskRunner taskRunner) { }
            IStatusAgentUI ITaskRunnerControlUI.StatusAgentUI { get { return this; } }
        }

        /// <summary>Two steps of unequal speed, each with its own estimate.</summary>
        class TwoSpeedTask : IProgressBarTickerTask
        {
            public string Name { get { return "Two speeds"; } }
            /// <summary>
            /// Four ticks in all, one fast and three slow. The estimates 100 and 780 give the two
            /// keys unequal weight, and Execute ticks each key exactly as often as announced.
            /// </summary>
            public void GetTickCount(SingleProgressBarTickContext spbtc) { spbtc.AddTicks("fast", 1, 100); spbtc.AddTicks("slow", 3, 780); }
            public object[] GetSubTasks() { return null; }
            public void Execute(object subTask)
            {
                StatusAgent.TickSingleProgressBar("fast");
                for (int i = 0; i < 3; i++) StatusAgent.TickSingleProgressBar("slow");
            }
            public object GetResult() { return null; }
        }

        /// <summary>A status UI that is no control, as the Translator's converter page.</summary>
        class PlainUI : IStatusAgentUI, ITaskRunnerControlUI
        {
            public List<string> Texts = new List<string>();
            public bool Closed;
            void IStatusAgentUI.SetText(string text) { Texts.Add(text); }
            void IStatusAgentUI.SetExtraText(string text) { }
            bool IStatusAgentUI.SetProgressBarCount(ProgressBarCount count) { return count == ProgressBarCount.Single; }
            void IStatusAgentUI.SetProgressBarValue(int index, double value) { }
            void IStatusAgentUI.SetRemainingTime(string text) { }
            void IStatusAgentUI.Show(Form owner, bool waited) { }
            /// <summary>
            /// With no Form to dispose, Closed is the only sign that the runner closed this UI.
            /// </summary>
            void IStatusAgentUI.Close() { Closed = true; }
            void ITaskRunnerControlUI.ShowCancelButton(bool state, TaskRunner taskRunner) { }
            IStatusAgentUI ITaskRunnerControlUI.StatusAgentUI { get { return this; } }
        }

        [Theory]
        [InlineData(TaskRunMode.Default)]
        [InlineData(TaskRunMode.CurrentThreadWithDoEvents)]
        public void RunsEverySubTaskUnderItsProgressForm(TaskRunMode mode)
        {
            TaskRunner.SetDefaultTexts_English();
            var task = new StepsTask();
            // The cast makes the call treat StepsTask as a plain task; the cancel test passes it
            // uncast.
            object result = TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)task, mode, StatusUIDisplayMode.Blocking, false, "Loading");
            Assert.Equal(3, result);
            // Execute ran while the progress form, titled with the caller's text, was the last
            // form opened.
            Assert.Equal("Loading", task.FormTitle);
            Assert.Empty(Application.OpenForms.OfType<TaskRunnerProgressForm>());
        }

        /// <summary>As the Translator saves: the progress window is gone before the caller opens its next box.</summary>
        [Fact]
        public void ProgressWindowIsClosedBeforeTheCallerGoesOn()
        {
            TaskRunner.SetDefaultTexts_English();
            // Five runs in a row, each checked at once, so a window still open after any run is
            // caught before the next run starts.
            for (int i = 0; i < 5; i++)
            {
                TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)new StepsTask(), TaskRunMode.NewThread, StatusUIDisplayMode.ProgressWithStatus, true, "Saving");
                Assert.Empty(Application.OpenForms.OfType<TaskRunnerProgressForm>());
            }
        }

        [Fact]
        public void TaskErrorReachesTheCaller()
        {
            TaskRunner.SetDefaultTexts_English();
            var task = new StepsTask();
            task.OnStep = s => { throw new System.IO.IOException("disk full"); };
            // The IOException thrown in the first step comes out of ExecuteWithProgressBar itself,
            // and the progress window is still closed afterwards.
            Assert.Throws<System.IO.IOException>(() => TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)task, TaskRunMode.NewThread, StatusUIDisplayMode.ProgressWithStatus, true, "Saving"));
            Assert.Empty(Application.OpenForms.OfType<TaskRunnerProgressForm>());
        }

        [Fact]
        public void CancelButtonStopsTheRemainingSubTasks()
        {
            TaskRunner.SetDefaultTexts_English();
            var task = new StepsTask();
            task.OnStep = s =>
            {
                Form form = Application.OpenForms.OfType<TaskRunnerProgressForm>().First();
                // The click is sent through Invoke to the form's own thread. It happens inside
                // step 1, so sub-tasks 2 and 3 never run and Done holds only 1.
                form.Invoke((MethodInvoker)(() => ((Button)form.Controls.Find("CancelButton2", false)[0]).PerformClick()));
            };
            TaskRunner.ExecuteWithProgressBar(task, TaskRunMode.Default, StatusUIDisplayMode.Blocking, false, "Loading");
            Assert.True(task.Cancelled);
            Assert.Equal(new object[] { 1 }, task.Done);
        }

        [Fact]
        public void StatusAgentCarriesTextsAndProgressToTheUI()
        {
            TaskRunner.SetDefaultTexts("Starting", "Finished", "Stopping");
            var ui = new RecordingUI();
            TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)new StepsTask(), TaskRunMode.Default, StatusUIDisplayMode.NonBlocking, false, ui);
            // The last updates and the close are posted to the UI's thread, which the caller's
            // own loop pumps.
            SpinWait.SpinUntil(() => { Application.DoEvents(); return ui.IsDisposed; }, 2000);
            Assert.Equal("Steps", ui.ExtraText);
            Assert.Contains(ui.Texts, t => t.StartsWith("step "));
            // The tick texts "step n" arrive first, and the last text is the finished text set
            // above. Bar 0 ends at 1.0 to three decimals.
            Assert.Equal("Finished", ui.Texts.Last());
            Assert.Equal(1.0, ui.Values[0], 3);
        }

        [Fact]
        public void StepsOfUnequalSpeedFillTheBarExactly()
        {
            TaskRunner.SetDefaultTexts_English();
            var ui = new RecordingUI();
            TaskRunner.ExecuteWithProgressBar(new TwoSpeedTask(), TaskRunMode.Default, StatusUIDisplayMode.NonBlocking, false, ui);
            SpinWait.SpinUntil(() => { Application.DoEvents(); return ui.IsDisposed; }, 2000);
            // However the estimates weigh the steps, the bar must end at exactly 1.0 after the
            // fourth tick.
            Assert.Equal(1.0, ui.Values[0], 3);
        }

        /// <summary>As the Translator's converter: its page, no control, is the status UI.</summary>
        [Fact]
        public void StatusUIThatIsNoControlIsCalledDirectly()
        {
            TaskRunner.SetDefaultTexts("Starting", "Finished", "Stopping");
            var ui = new PlainUI();
            // In NewThread mode, with a UI that is no control, the calls reach PlainUI directly.
            // It gets every step text and the Close call, and the result is still 3.
            object result = TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)new StepsTask(), TaskRunMode.NewThread, StatusUIDisplayMode.Normal, true, ui);
            Assert.Equal(3, result);
            Assert.Contains("step 3", ui.Texts);
            Assert.True(ui.Closed);
        }

        [Theory]
        [InlineData(true, 0.5)]
        [InlineData(false, 0.0)]
        public void SecondBarOnlyWhenTheUIAcceptsDualProgressBars(bool acceptsDual, double expected)
        {
            TaskRunner.SetDefaultTexts_English();
            var ui = new RecordingUI { AcceptsDual = acceptsDual };
            bool accepted = false;
            var task = new StepsTask();
            task.OnStep = s =>
            {
                // On step 1 the hook asks for two bars and keeps the UI's answer. Each step then
                // sets bar 1 to 0.5, and step 3 goes back to one bar. If the UI refused two bars,
                // the value never reaches Values[1], which stays 0.0.
                if (s.Equals(1)) accepted = StatusAgent.SetProgressBarCount(ProgressBarCount.Dual);
                StatusAgent.SetProgressBarValue(1, 0.5);
                if (s.Equals(3)) StatusAgent.SetProgressBarCount(ProgressBarCount.Single);
            };
            TaskRunner.ExecuteWithProgressBar((IProgressBarTickerTask)task, TaskRunMode.Default, StatusUIDisplayMode.NonBlocking, false, ui);
            Assert.Equal(acceptsDual, accepted);
            Assert.Equal(expected, ui.Values[1]);
        }

        [Fact]
        public void TimersMeasureElapsedTime()
        {
            // HiResolutionTimer starts on Start, while HiResolutionElapsedTimer counts from its
            // creation. The ranges around the 100 ms sleep show that the first reports decimal
            // seconds and the second milliseconds.
            var timer = new HiResolutionTimer();
            var lap = new HiResolutionElapsedTimer();
            timer.Start();
            Thread.Sleep(100);
            Assert.InRange(timer.StopAndGetElapsed(), 0.09m, 0.5m);
            Assert.InRange(lap.GetElapsedMiliSeconds(), 90, 500);
            Assert.InRange(timer.Overhead, 0m, 0.001m);
        }
    }
}
