/*
 * Keeps one process-wide status display fed from worker code. Callers post text, extra text and
 * progress values into a shared record guarded by _dataMutex, and a background pacing thread
 * copies whatever is marked dirty to the UI on top of a stack of registered agents, about every
 * 100 ms. Single-bar progress runs through a shared tick context: InitSingleProgressBar prepares
 * and starts it, TickSingleProgressBar turns each tick into a bar value, and DoneSingleProgressBar
 * fills the bar and saves timing. With smooth scrolling on, the pacing thread keeps running
 * between ticks and moves the bar forward by interpolation. Agents are pushed with SetActiveAgent
 * and popped with RestoreActiveAgent or Close, which also stop and restart the pacing thread.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Threading;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// The class returns the text to use in english or french.
    /// </summary>
    public class StatusAgent
    {
        #region ------------------------------------------------ public members 

        /// <summary>
        /// Chooses the language of the unit words in the remaining-time text; FormatRemainingTime
        /// reads it on the pacing thread each time it formats.
        /// </summary>
        public static bool DisplayTextInEnglish
        {
            get { return _DisplayTextInEnglish; }
            set { _DisplayTextInEnglish = value; }
        }

        /// <summary>
        /// When enabled, the ticking and agent-switching calls pump the calling thread's message
        /// queue with Application.DoEvents, so a form owned by that thread can repaint while work
        /// runs on it.
        /// </summary>
        internal static void EnableDoEvents(bool state)
        {
            _doEventsEnabled = state;
        }
        #endregion public members


        #region ------------------------------------------------- private data 

        /// <summary>
        /// True = display the text to the user in English
        /// False french
        /// </summary>
        private static bool _DisplayTextInEnglish = true;

        /// <summary>
        /// Latest values posted by callers; each dirty flag marks a field changed since the pacing
        /// thread last copied it, and DoWork clears a flag when it takes the value. Slots 0 and 1
        /// of ProgressBarValues hold the two bars.
        /// </summary>
        private struct StatusData
        {
            public string Text;
            public string ExtraText;
            public double[] ProgressBarValues;
            public bool TextDirty;
            public bool ExtraTextDirty;
            public bool ProgressBarDirty;
        };

        private static StatusData InitDataStruct()
        {
            return new StatusData()
           {
               ProgressBarValues = new double[2],
               TextDirty = false,
               ExtraTextDirty = false,
               ProgressBarDirty = false,
           };
        }
        /// <summary>
        /// Single shared record, guarded by _dataMutex in the setters and in DoWork.
        /// </summary>
        private static StatusData _statusData = InitDataStruct();

        /// <summary>
        /// Interpolation state for smooth scrolling: the expected timing of the current ticker plus
        /// the interval and progress step measured at its last real tick, which DoWork uses to
        /// advance the bar between ticks.
        /// </summary>
        private class SmoothScrollingControlVars
        {
            public int CurrentTickerExpectedTickCount = 0;         // expected number of ticks for the ticker 
            public long CurrentTickerExpectedTaskTime = 0;         // expected task time of the ticker
            public object LastTicker = null;                       // last instance of ticker
            public HiResolutionElapsedTimer TickIntervalTimer;     // last tick to last record time interval 
            public double LastTickTimeInterval = 0;                // last tick time interval
            public double LastTickProgressValueInterval = 0;       // last tick progress value
            public double LastTickProgressValue = 0;               // last progress value
            public int CurrentSmoothScrollingStepCount = 0;        // current step count
            public bool Accelerate = false;
            public SmoothScrollingControlVars()
            {
                TickIntervalTimer = new HiResolutionElapsedTimer();
            }
        }

        private static SmoothScrollingControlVars _ssv = new SmoothScrollingControlVars();


        /// <summary>
        /// One tick context shared by every caller; BeginProgressBarTicking and
        /// TickSingleProgressBar check IsReady first, so ticks outside a prepared run are ignored.
        /// </summary>
        private static SingleProgressBarTickContext _spbtc = new SingleProgressBarTickContext();

        // item that handles stop requests for worker thread

        private static ManualResetEvent _stopEvent = new ManualResetEvent(false);
        /// <summary>
        /// Signalled by the setters to wake the pacing thread; _thereIsWorkEventSet mirrors its
        /// state so most setters skip repeated Set calls.
        /// </summary>
        private static ManualResetEvent _thereIsWorkEvent = new ManualResetEvent(false);
        private static bool _thereIsWorkEventSet = false;

        private static Thread _workerThread = null;
        /// <summary>
        /// Order matters: WaitAny returns the lowest signalled index, so UIUpdateLoop reads 0 as
        /// work and 1, the stop event, as the end of the loop.
        /// </summary>
        private static WaitHandle[] _eventHandles = { _thereIsWorkEvent, _stopEvent };

        // multithreading control objects (data)

        private static Mutex _dataMutex = new Mutex(false);
        /// <summary>
        /// Both mutexes are taken with lock, as monitors; this one guards the agent stack and the
        /// worker thread field, while _dataMutex guards the status record and smoothing state.
        /// DoWork releases this lock before taking the data lock.
        /// </summary>
        private static Mutex _agentsMutex = new Mutex(false);

        // stack of status agent user interfaces

        private static Stack<StatusAgentUIDispatcher> _statusAgentUIs =
            new Stack<StatusAgentUIDispatcher>();

        private static bool _doEventsEnabled = false;

        /// <summary>
        /// Fallback per-tick time in milliseconds when the context has no average for a ticker.
        /// </summary>
        private const int DefaultStepTime = 5000; //5 seconds

        /// <summary>
        /// Ensures the ApplicationExit handler is attached only once per process.
        /// </summary>
        private static bool _appExitEventAdded = false;

        private static bool _useSmoothScrolling = false;

        /// <summary>
        /// Last count the top agent accepted; decides whether bar index 1 is stored and sent.
        /// </summary>
        private static ProgressBarCount _progressBarCount;

        /// <summary>
        /// Disposes all resources used by this instance.
        /// </summary>
        public static void Dispose()
        {
            // Clears all agents and stops the pacing thread, waiting up to UiUpdateLoopTimeout
            // (2000 ms) for it to end; the stop event stays set until SetActiveAgent resets it for
            // a new thread.
            lock (_agentsMutex)
            {
                _statusAgentUIs.Clear();
                if (_workerThread != null)
                {
                    _stopEvent.Set();
                    _workerThread.Join(UiUpdateLoopTimeout);
                    _workerThread = null;
                }
            }
        }


        /// <summary>
        /// Turning smoothing on or off discards any interpolation state, so the next tick starts
        /// from an empty ticker record.
        /// </summary>
        internal static bool UseSmoothScrolling
        {
            set
            {
                _useSmoothScrolling = value;
                lock (_dataMutex)
                {
                    ResetSSDataForNewTicker(null);
                }
            }
        }

        internal static bool DEV_ReportMode
        {
            set { _spbtc.ReportMode = value; }
        }

        /// <summary>
        /// Writes a report only in report mode; DoneSingleProgressBar calls this with instances
        /// included.
        /// </summary>
        internal static void DEV_CreateReport(bool bIncludeInstances)
        {
            if (_spbtc.ReportMode)
                _spbtc.CreateReport(bIncludeInstances);
        }

        /// <summary>
        /// Switches the context to a new ticker within a prepared run and resets smoothing for it,
        /// all under one lock so DoWork cannot interpolate between the two steps. Text is posted
        /// without a bar index, so the bar value is untouched.
        /// </summary>
        public static void BeginProgressBarTicking(string text, IProgressBarTicker ticker)
        {

            if (_spbtc.IsReady)
            {
                lock (_dataMutex)
                {
                    ResetSSDataForNewTicker(ticker);
                    _spbtc.BeginNewTicker(ticker);
                    if (text != null)
                        _SetText(text, -1, -1);
                }
                if (_doEventsEnabled) Application.DoEvents();
            }
        }

        /// <summary>
        /// Prepares a run in a fixed order: Init clears the context, the ticker declares its ticks
        /// through GetTickCount, FinishPrepare closes preparation and Begin starts the run; returns
        /// the total expected task time from the context.
        /// </summary>
        internal static long InitSingleProgressBar(IProgressBarTicker ticker)
        {
            _spbtc.Init();
            ticker.GetTickCount(_spbtc);
            _spbtc.FinishPrepare();

            if (_useSmoothScrolling)
            {
                lock (_dataMutex)
                {
                    ResetSSDataForNewTicker(ticker);
                    // A new run starts from zero, so both the floor used by interpolation and the
                    // displayed bar begin empty.
                    _ssv.LastTickProgressValue = 0;
                    _SetProgressBarValue(0, 0);
                }
            }

            // Restarts the 2-second window, so the first remaining-time text appears no sooner
            // than 2 s after the start.
            _lastRemainingTimeUpdate = DateTime.Now;
            _spbtc.Begin();

            return _spbtc.TotalTaskTime;
        }

        /// <summary>
        /// Records a tick and posts the resulting value to bar 0; a return of -1 from Tick leaves
        /// everything unchanged. DoEvents still runs when the context is not ready.
        /// </summary>
        public static void TickSingleProgressBar(object ticker, string text)
        {
            if (_spbtc.IsReady)
            {
                double ticked;
                lock (_dataMutex)
                {
                    ticked = _spbtc.Tick(ticker);
                    if (ticked != -1)
                    {
                        if (text != null)
                        {
                            _SetText(text, 0, ticked);
                        }
                        else
                        {
                            _SetProgressBarValue(0, ticked);
                        }
                        if (_useSmoothScrolling)
                        {
                            if (_ssv.LastTicker == null)
                            {
                                //This is the first tick, might as well call ResetDataFor...
                                ResetSSDataForNewTicker(ticker);
                            }
                            // Same ticker as before: store the timer's elapsed time as the
                            // interval and the progress gained as the step, e.g. going from 0.30
                            // to 0.40 gives 0.10, and restart the step count so interpolation
                            // starts again from the new real value.
                            if (_ssv.LastTicker == ticker)
                            {
                                _ssv.LastTickTimeInterval = _ssv.TickIntervalTimer.GetElapsedMiliSeconds();
                                _ssv.LastTickProgressValueInterval = ticked - _ssv.LastTickProgressValue;
                                _ssv.CurrentSmoothScrollingStepCount = 0;
                                _ssv.LastTickProgressValue = ticked;
                            }
                            else
                            {
                                // A different ticker replaces the smoothing state with that
                                // ticker's expected figures.
                                ResetSSDataForNewTicker(ticker);
                            }
                        }
                    }
                }
            }
            if (_doEventsEnabled) Application.DoEvents();
        }

        public static void TickSingleProgressBar(object ticker)
        {
            TickSingleProgressBar(ticker, null);
        }

        /// <summary>
        /// Finishes a run: optional text with bar 0 set full (1), an optional report, saving timing
        /// data and clearing the context with Init.
        /// </summary>
        internal static void DoneSingleProgressBar(string text)
        {
            if (text != null)
            {
                SetText(text, 0, 1);
            }
            DEV_CreateReport(true);
            _spbtc.SaveTimmingInfo();
            _spbtc.Init();
            if (_doEventsEnabled) Application.DoEvents();
        }

        internal static void DoneSingleProgressBar()
        {
            DoneSingleProgressBar(null);
        }

        public static void ClearTimmingInfo(string subTaskKey)
        {
            SingleProgressBarTickContext.ClearTimmingInfo(subTaskKey);
        }

        public static void ClearAllTimmingInfo()
        {
            SingleProgressBarTickContext.ClearAllTimmingInfo();
        }

        /// <summary>
        /// Clears the pending bar update and report mode and reinitialises the tick context; the
        /// text flags are left as they are.
        /// </summary>
        internal static void Reset()
        {
            _statusData.ProgressBarDirty = false;
            _spbtc.Init();
            _spbtc.ReportMode = false;
        }

        /// <summary>
        /// On application exit, signals the pacing thread to stop and waits at most 1 s for it.
        /// </summary>
        private static void Application_ApplicationExit(object sender, EventArgs e)
        {
            if (_workerThread != null)
            {
                _stopEvent.Set();
                _workerThread.Join(1000);
            }
        }

        /// <summary>
        /// Pushes a new top agent, which from now on receives all updates, and starts the pacing
        /// thread if none runs; the stop event is reset first so the new thread does not exit at
        /// once.
        /// </summary>
        public static void SetActiveAgent(IStatusAgentUI agent)
        {
            if (!_appExitEventAdded)
            {
                Application.ApplicationExit += new EventHandler(Application_ApplicationExit);
                _appExitEventAdded = true;
            }
            lock (_agentsMutex)
            {

                _statusAgentUIs.Push(new StatusAgentUIDispatcher(agent));

                if (_workerThread == null)
                {
                    _workerThread = new Thread(UIUpdateLoop);
                    _workerThread.Name = "Status agent pacing thread";
                    _stopEvent.Reset();
                    _workerThread.Start(); // start thread
                }
            }
        }

        /// <summary>
        /// Pops the agent only when it is on top; an agent lower in the stack is left in place.
        /// After a pop the pacing thread is stopped, and a fresh one starts when agents remain, so
        /// updates resume on the new top agent.
        /// </summary>
        public static void RestoreActiveAgent(IStatusAgentUI agent)
        {
            if (_doEventsEnabled) Application.DoEvents();
            lock (_agentsMutex)
            {
                //call last update, so that dialogs don't stay on screen!
                DoWork();

                try
                {
                    if (_statusAgentUIs.Count > 0 &&
                        _statusAgentUIs.Peek().StatusAgentUI == agent)
                    {
                        _statusAgentUIs.Pop();

                        // out of current agents UI, so stop updates 

                        if (_workerThread != null)
                        {
                            // Clearing the work event and its flag before stopping means the next
                            // thread waits for new posts instead of running at once.
                            _thereIsWorkEvent.Reset();
                            _thereIsWorkEventSet = false;
                            _stopEvent.Set();
                            _workerThread.Join(UiUpdateLoopTimeout);
                            _workerThread = null;
                        }

                        if (_statusAgentUIs.Count > 0)
                        {
                            // other agents UI's 

                            _workerThread = new Thread(UIUpdateLoop);
                            _workerThread.Name = "Status agent pacing thread";
                            _stopEvent.Reset();
                            _workerThread.Start(); // start the worker thread
                        }
                    }
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex);
                }
                finally
                {
                    // Smoothing is switched off after every call, whether or not an agent was
                    // popped or an exception was logged.
                    _useSmoothScrolling = false;
                }
            }
        }

        /// <summary>
        /// Closes the agent only when it is on top, first popping it through RestoreActiveAgent and
        /// then closing its UI; otherwise it returns false and changes nothing.
        /// </summary>
        internal static bool Close(IStatusAgentUI sa)
        {
            if (_doEventsEnabled) Application.DoEvents();
            lock (_agentsMutex)
            {
                if (_statusAgentUIs.Count > 0)
                {
                    if (sa == _statusAgentUIs.Peek().StatusAgentUI)
                    {
                        RestoreActiveAgent(sa);
                        new StatusAgentUIDispatcher(sa).Close();
                        return true;
                    }
                }
            }

            return false;
        }


        /// <summary>
        /// Returns false with no agent; stores the count only if the top agent accepts it, then
        /// reports whether the stored count matches the request, so a refused change to the count
        /// already in force still returns true. Any exception gives false.
        /// </summary>
        public static bool SetProgressBarCount(ProgressBarCount count)
        {
            lock (_agentsMutex)
            {
                try
                {
                    if (_statusAgentUIs.Count == 0)
                    {
                        return false;
                    }

                    if (_statusAgentUIs.Peek().SetProgressBarCount(count))
                        _progressBarCount = count;

                    return _progressBarCount == count;
                }
                catch
                {
                }
            }

            return false;
        }

        /// <summary>
        /// Stores the text and marks it dirty. With a bar index the value is also stored and
        /// _SetProgressBarValue signals the pacing thread; otherwise this method signals it. Every
        /// caller here holds _dataMutex.
        /// </summary>
        private static void _SetText(string text, int index, double progressValue)
        {
            _statusData.Text = text;
            _statusData.TextDirty = true;

            if (index != -1)
            {
                _SetProgressBarValue(index, progressValue);
                return;
            }

            if (!_thereIsWorkEventSet)
            {
                _thereIsWorkEvent.Set();
                _thereIsWorkEventSet = true;
            }
        }

        public static void SetText(string text, int index, double progressValue)
        {
            lock (_dataMutex)
            {
                _SetText(text, index, progressValue);
            }
        }

        public static void SetText(string text)
        {
            lock (_dataMutex)
            {
                _SetText(text, -1, -1);
            }
        }

        /// <summary>
        /// Unlike the other setters, signals the work event every time without checking
        /// _thereIsWorkEventSet.
        /// </summary>
        public static void SetExtraText(string text)
        {
            lock (_dataMutex)
            {
                _statusData.ExtraText = text;
                _statusData.ExtraTextDirty = true;
                _thereIsWorkEvent.Set();
                _thereIsWorkEventSet = true;
            }
        }

        /// <summary>
        /// Accepts index 0 always and index 1 only in Dual mode; any other index is dropped without
        /// signalling.
        /// </summary>
        private static void _SetProgressBarValue(int index, double progressValue)
        {
            if (index == 0 ||
                (index == 1 && _progressBarCount == ProgressBarCount.Dual))
            {
                _statusData.ProgressBarValues[index] = progressValue;
                _statusData.ProgressBarDirty = true;
                if (!_thereIsWorkEventSet)
                {
                    _thereIsWorkEvent.Set();
                    _thereIsWorkEventSet = true;
                }
            }
        }

        public static void SetProgressBarValue(int index, double progressValue)
        {
            lock (_dataMutex)
            {
                _SetProgressBarValue(index, progressValue);
            }
        }

        #endregion private data


        /// <summary>
        /// Loads smoothing figures for a ticker from the context, or zeros them for null. The
        /// per-tick step is the ticker's proportional tick value over the total of all added tick
        /// values, e.g. 2 of 10 gives 0.2 per tick. A zero average tick time falls back to
        /// DefaultStepTime (5000 ms), and the interval timer restarts.
        /// </summary>
        private static void ResetSSDataForNewTicker(object ticker)
        {
            _ssv.CurrentSmoothScrollingStepCount = 0;
            _ssv.LastTicker = ticker;
            if (ticker == null)
            {
                _ssv.CurrentTickerExpectedTickCount = 0;
                _ssv.CurrentTickerExpectedTaskTime = 0;
                _ssv.LastTickTimeInterval = 0;
                _ssv.LastTickProgressValueInterval = 0;
            }
            else
            {
                _ssv.CurrentTickerExpectedTickCount = _spbtc.GetTickerExpectedTickCount(ticker);
                _ssv.CurrentTickerExpectedTaskTime = _spbtc.GetTickerExpectedTaskTime(ticker);
                _ssv.LastTickTimeInterval = _spbtc.GetTickerExpectedAverageTickTime(ticker);
                if (_ssv.LastTickTimeInterval == 0)
                {
                    _ssv.LastTickTimeInterval = DefaultStepTime;
                }
                _ssv.LastTickProgressValueInterval = _spbtc.GetTickerProportionalTickValue(ticker) / _spbtc.TotalAddedTickValues;
            }
            // Given the fallback above, this is true only on the null-ticker path.
            _ssv.Accelerate = (_ssv.LastTickTimeInterval == 0.0);
            _ssv.TickIntervalTimer.Reset();
        }

        #region ------------------------------------------ private methods 

        /// <summary>
        /// Shared by the sleep in UIUpdateLoop and the interpolation step in DoWork, so each pass
        /// is taken to advance the bar by one 100 ms slice.
        /// </summary>
        const int UiUpdatePace = 100;      // asynchr thread will update status UI each  miliseconds
        /// <summary>
        /// Join timeout used when Dispose or RestoreActiveAgent stop the pacing thread.
        /// </summary>
        const int UiUpdateLoopTimeout = 2000; // ms: max wait for UI status update loop

        /// UiUpdateLoop:  loop that updates status agent user interface at any pace
        /// 
        private static void UIUpdateLoop()
        {
            // WaitAny returns 0 while work is signalled and 1 once only stop is set, ending the
            // loop. After each pass the thread sleeps 100 ms, then checks stop for 10 ms, so a
            // stop set while work is also signalled is still seen.
            while (WaitHandle.WaitAny(_eventHandles) == 0)
            {
                DoWork();

                Thread.Sleep(UiUpdatePace);

                // check if stop request
                if (_stopEvent.WaitOne(10, false))
                {
                    return;
                }
            } // end while
        } // end UIUpdateLoop

        /// <summary>
        /// Runs one update pass: picks the top agent, copies and clears dirty values under
        /// _dataMutex, then calls the UI outside the lock so posting callers wait only for the
        /// copy. Does nothing when no agent is registered.
        /// </summary>
        private static void DoWork()
        {
            StatusAgentUIDispatcher sa = null;

            lock (_agentsMutex)
            {
                if (_statusAgentUIs.Count > 0)
                {
                    sa = _statusAgentUIs.Peek();
                }
            }

            if (sa != null)
            {
                bool textDirty = false;
                string text = null;

                bool extraTextDirty = false;
                string extraText = null;

                bool needUpdatePB0 = false;
                double PB0Value = 0;

                bool needUpdatePB1 = false;
                double PB1Value = 0;

                lock (_dataMutex)
                {
                    try
                    {
                        if (_statusData.TextDirty)
                        {
                            text = _statusData.Text;
                            textDirty = true;
                            _statusData.TextDirty = false;
                        }

                        if (_statusData.ExtraTextDirty)
                        {
                            extraText = _statusData.ExtraText;
                            extraTextDirty = true;
                            _statusData.ExtraTextDirty = false;
                        }

                        if (_statusData.ProgressBarDirty)
                        {
                            // Smooth mode computes only bar 0, and ProgressBarDirty stays set so
                            // every later pass recomputes the interpolated value until it passes
                            // 1.
                            if (_useSmoothScrolling && _spbtc.IsReady)
                            {
                                if (_ssv.CurrentTickerExpectedTickCount > 0 && _ssv.LastTickTimeInterval > 0)
                                {
                                    _ssv.CurrentSmoothScrollingStepCount++;
                                    // Fraction of the tick interval covered by one pass, e.g. a
                                    // 5000 ms interval gives 0.02, so after 10 passes with a 0.1
                                    // step the bar is 0.02 ahead of the last real value. An
                                    // interval of 100 ms or less gives 1 or more and no
                                    // interpolation.
                                    double stepFraction = Convert.ToDouble(UiUpdatePace) / Convert.ToDouble(_ssv.LastTickTimeInterval);
                                    if (stepFraction < 1)
                                    {
                                        double deltaValue = _ssv.CurrentSmoothScrollingStepCount *
                                            stepFraction * _ssv.LastTickProgressValueInterval;
                                        PB0Value = _statusData.ProgressBarValues[0] + deltaValue;
                                        if (_ssv.Accelerate)
                                        {
                                            PB0Value -= _ssv.LastTickProgressValueInterval;
                                            if (_ssv.CurrentTickerExpectedTickCount > 1)
                                                PB0Value *= Convert.ToDouble(_ssv.CurrentTickerExpectedTickCount) / Convert.ToDouble(_ssv.CurrentTickerExpectedTickCount - 1);
                                        }
                                        // Caps the estimate at the context's next tick value when
                                        // that is below 1, so the bar does not run past where the
                                        // next real tick will put it.
                                        if (_spbtc.NextTickValue < 1.0)
                                        {
                                            //In case another tick happened...
                                            if (PB0Value > _spbtc.NextTickValue)
                                            {
                                                PB0Value = _spbtc.NextTickValue;
                                            }
                                        }
                                        // Never shows less than the last real tick value.
                                        if (PB0Value < _ssv.LastTickProgressValue)
                                        {
                                            Console.WriteLine("PB0Value < _ssv.LastProgressValue");
                                            PB0Value = _ssv.LastTickProgressValue;
                                        }
                                    }
                                    else
                                    {
                                        PB0Value = _statusData.ProgressBarValues[0];
                                    }
                                }
                                else
                                {
                                    PB0Value = _statusData.ProgressBarValues[0];
                                }

                                // Clamping at 1 also clears the dirty flag, ending smoothing for
                                // this value.
                                if (PB0Value > 1.0)
                                {
                                    PB0Value = 1;
                                    _statusData.ProgressBarDirty = false;
                                }
                                // Only a change from the last sent value goes to the UI, and it is
                                // passed back to the context as the displayed value.
                                needUpdatePB0 = (_lastPB0Value != PB0Value);
                                if (needUpdatePB0)
                                    _spbtc.LastDisplayedProgressValue = PB0Value;
                            }
                            else
                            {
                                // Plain mode sends the stored bars as they are and clears the
                                // flag.
                                PB0Value = _statusData.ProgressBarValues[0];
                                needUpdatePB0 = true;
                                if (_progressBarCount == ProgressBarCount.Dual)
                                {
                                    PB1Value = _statusData.ProgressBarValues[1];
                                    needUpdatePB1 = true;
                                }
                                _statusData.ProgressBarDirty = false;
                            }
                        }
                    }
                    catch (Exception)
                    {
                    }
                } // lock end

                if (textDirty)
                    sa.SetText(text);

                if (extraTextDirty)
                    sa.SetExtraText(extraText);

                if (needUpdatePB0)
                    sa.SetProgressBarValue(0, PB0Value);

                if (needUpdatePB1)
                    sa.SetProgressBarValue(1, PB1Value);

                // Recorded after every pass, plain mode included, so smooth mode compares against
                // the last computed value.
                _lastPB0Value = PB0Value;

                // Remaining time is refreshed at most every 2 s and only when the formatted text
                // changes; an unchanged text does not move the timestamp, so the check repeats on
                // every pass.
                if (DateTime.Now.Subtract(_lastRemainingTimeUpdate).TotalMilliseconds >= 2000)
                {
                    string remainingTime = FormatRemainingTime(_spbtc.RemainingTime);
                    if (_lastRemainingTime != remainingTime)
                    {
                        sa.SetRemainingTime(remainingTime);
                        _lastRemainingTime = remainingTime;
                        _lastRemainingTimeUpdate = DateTime.Now;
                    }
                }

                // With smoothing on and an agent present, the work event stays set and the loop
                // keeps running to animate the bar; otherwise the thread waits for the next post.
                if (!_useSmoothScrolling || _statusAgentUIs.Count == 0)
                {
                    _thereIsWorkEvent.Reset();
                    _thereIsWorkEventSet = false;
                }
            }
        }

        private static double _lastPB0Value = 0;
        private static string _lastRemainingTime = null;
        private static DateTime _lastRemainingTimeUpdate = DateTime.Now;

        /// <summary>
        /// -1 yields an ellipsis. Otherwise the input is divided by 1000 rounding up, e.g. 61500
        /// gives "62 seconds"; from 90 the value is split by 60, e.g. 100 gives "1 minute 40
        /// seconds"; from 324000 it is split by 3600, e.g. 400000 gives "111 hours 6 minutes".
        /// </summary>
        private static string FormatRemainingTime(long remainingTime)
        {
            if (remainingTime == -1)
                return "...";

            long secs;
            long mins = (remainingTime + 999) / 1000;
            long hours;

            if (mins < 90)
            {
                return string.Concat("", mins, " ", GetSecondsString(mins));
            }
            else if (mins < 324000)
            {
                secs = mins % 60;
                mins = mins / 60;
                return string.Concat("", mins, " ", GetMinutesString(mins), " ", secs, " ", GetSecondsString(secs));
            }
            else
            {
                hours = mins / 3600;
                mins = (mins % 3600) / 60;
                return string.Concat("", hours, " ", GetHoursString(hours), " ", mins, " ", GetMinutesString(mins));
            }
        }

        /// <summary>
        /// Values up to 1, including 0, take the singular form; larger values take the plural.
        /// </summary>
        private static string GetSecondsString(long value)
        {
            if (_DisplayTextInEnglish)
            {
                if (value > 1)
                    return "seconds";
                else
                    return "second";
            }
            else
            {
                if (value > 1)
                    return "secondes";
                else
                    return "seconde";
            }
        }

        private static string GetHoursString(long value)
        {
            if (_DisplayTextInEnglish)
            {
                if (value > 1)
                    return "hours";
                else
                    return "hour";
            }
            else
            {
                if (value > 1)
                    return "heures";
                else
                    return "heure";
            }
        }

        /// <summary>
        /// Returns the same words whichever language is selected.
        /// </summary>
        private static string GetMinutesString(long value)
        {
            if (value > 1)
                return "minutes";
            else
                return "minute";
        }

        #endregion private methods

    } // end class
} // end namespace
