using System;
using System.Collections.Generic;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// This class is used by the StatusAgent class to manage the single progress bar
    /// timmings.
    /// </summary>
    /// <remarks>
    /// It is public in order to allow use of one timmings context by several agents.
    /// </remarks>
    public class SingleProgressBarTickContext
    {
        private class TickerInfo
        {
            private TickerInfo()
            {
                ;
            }

            public object _ticker;
            /// <summary>
            /// Expected number of ticks for this ticker; negative input is clamped to 0.
            /// </summary>
            public int _tickCount;                      //Effective # of ticks
            public int _estimatedTotalTime_ms;          //Expected value for _tickCount ticks
            /// <summary>
            /// Set by CalculateTickersTickValues; the ticker with the smallest ms per tick gets 1
            /// and the others scale to it.
            /// </summary>
            public double _proportionalTickValue;       //Number of global ticks/one effective tick
            public int _effectiveTickCount;             //Current # of ticks
            public int _effectiveTime_ms;               //Total time of current ticks in ms
            public bool _trackTimming;                  //If false the ticker ticks allways on even timelaps
            public TaskTimmingInfo _tti;

            /// <summary>
            /// Stores timming information for further use.
            /// </summary>
            internal void SaveTimmingInfo()
            {
                // Timings are stored only when tracking is on and at least the expected number of
                // ticks arrived, so partial runs do not teach wrong durations.
                if (_trackTimming && _effectiveTickCount >= _tickCount)
                {
                    _tti.Save(_effectiveTickCount, _effectiveTime_ms);                    
                }
            }

            internal TickerInfo(object ticker, int tickCount, int estimatedTotalTime_ms, TaskTimmingInfo tti)
            {
                _ticker = ticker;
                if (tickCount < 0)
                    tickCount = 0;
                _tickCount = tickCount;
                if (estimatedTotalTime_ms < 0)
                    estimatedTotalTime_ms = 0;
                _estimatedTotalTime_ms = estimatedTotalTime_ms;
                _trackTimming = (tti != null);
                _tti = tti;

                Reset();   
            }

            internal void Tick(ref double globalTickCount, int time_ms, bool reportMode)
            {
                // Outside report mode extra ticks beyond _tickCount add no progress, so the bar
                // cannot pass this ticker's share; elapsed time is still added.
                if (reportMode || _effectiveTickCount < _tickCount)
                {
                    // The proportional value is added unrounded, e.g. 2.6 adds 2.6.
                    globalTickCount += _proportionalTickValue;
                    _effectiveTickCount++;
                }
                _effectiveTime_ms += time_ms;
            }

            internal void Reset()
            {
                _effectiveTickCount = 0;
                _effectiveTime_ms = 0;
            }
        }

        /// <summary>
        /// Durations are kept per 10000 ticks so integer storage keeps precision when a single tick
        /// is shorter than 1 ms.
        /// </summary>
        private const int ConstantTickCount = 10000;

        private class ClassReport
        {
            public string ClassName;
            public int InstanceCount;
            public int TotalTime_ms;
            public int TotalTicks;
        }

        private class TaskTimmingInfo
        {
            private string _subTaskKey;
            private TaskTimmingLearningMode _learningMode;

            public int ComputedElapsedTimeFor10000Ticks;

            public void Save(int effectiveTicks, int effectiveTime_ms)
            {
                if (effectiveTicks != 0)
                {
                    Microsoft.Win32.RegistryKey regkey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(
                        @"Software\Tordezo\TaskTimmingInfo\" + _subTaskKey);

                    // Scaling comes before division, so e.g. 2500 ms over 1000 ticks gives 25000,
                    // and fewer ms than ticks still stores a nonzero rate.
                    int newComputedValue = (int)((long)effectiveTime_ms * ConstantTickCount / effectiveTicks);
                    if (_learningMode == TaskTimmingLearningMode.Average3)
                    {
                        // Average3 weights the old value 3 to 1, e.g. old 20000 and new 40000 give
                        // 25000; Average10 weights it 10 to 1.
                        newComputedValue = (ComputedElapsedTimeFor10000Ticks * 3 + newComputedValue) / 4;
                    }
                    else if (_learningMode == TaskTimmingLearningMode.Average10)
                    {
                        newComputedValue = (ComputedElapsedTimeFor10000Ticks * 10 + newComputedValue) / 11;
                    }


                    regkey.SetValue("SubTaskKey", _subTaskKey);
                    regkey.SetValue("ComputedElapsedTimeFor10000Ticks", newComputedValue);
                    // The mode is written as a decimal string; Load reads it back with
                    // Convert.ToInt32.
                    regkey.SetValue("LearningMode", ((int)_learningMode).ToString("D"));

                    regkey.Close();
                }
            }

            public static void ClearInfo(string subTaskKey)
            {
                // DeleteSubKey throws if the key is absent, unlike ClearAllInfo, which ignores any
                // failure.
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(
                        @"Software\Tordezo\TaskTimmingInfo\" + subTaskKey);
            }

            public static void ClearAllInfo()
            {
            	try{
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(@"Software\Tordezo\TaskTimmingInfo");
            	}catch{}
            }
            
            /// <returns>null if defaultTicks = 0.</returns>
            public static TaskTimmingInfo Load(string subTaskKey, int defaultTicks, int defaultTime_ms, TaskTimmingLearningMode defaultLearningMode)
            {
                // A ticker with zero ticks keeps no timing data, so callers receive null.
                if (defaultTicks != 0)
                {
                    // Opened writable; the values read here only fill defaults, and Save writes
                    // through its own key.
                    Microsoft.Win32.RegistryKey regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(
                        @"Software\Tordezo\TaskTimmingInfo\" + subTaskKey, true);

                    TaskTimmingInfo t = new TaskTimmingInfo();

                    int defaultCTF10000;
                    // A count or time of -1 means unknown, and a default of 5000 ms per 10000
                    // ticks is used.
                    if (defaultTicks == -1 || defaultTime_ms == -1)
                        defaultCTF10000 = 5000;
                    else
                        defaultCTF10000 = (int)((long)defaultTime_ms * ConstantTickCount / defaultTicks);

                    if (regkey != null)
                    {
                        t._subTaskKey = regkey.GetValue("SubTaskKey", subTaskKey).ToString();
                        t.ComputedElapsedTimeFor10000Ticks = Convert.ToInt32(regkey.GetValue("ComputedElapsedTimeFor10000Ticks",
                            defaultCTF10000));
                        // A stored mode overrides the learning mode passed by the caller; without
                        // a stored mode, defaultLearningMode is used.
                        t._learningMode = (TaskTimmingLearningMode)Convert.ToInt32(regkey.GetValue("LearningMode",
                            defaultLearningMode));
                       
                        regkey.Close();
                    }
                    else
                    {
                        t._subTaskKey = subTaskKey;
                        t.ComputedElapsedTimeFor10000Ticks = defaultCTF10000;
                        t._learningMode = defaultLearningMode;
                    }

                    return t;
                }
                else
                    return null;
            }
        }

        private bool _reportMode;
        private double _totalAddedTickValues;
        private int _totalTaskTime;
        private bool _ready = false;
        private DateTime _beginTime;
        private DateTime _lastTick;
        private double _currentTickValue;
        
        private Dictionary<object, TickerInfo> _tickers = new Dictionary<object,TickerInfo>();
        private double _nextTickValue;
        private double _lastDisplayedProgressValue;

        #region Public interface

        /// <summary>
        /// Used to inform the timming context of the last progress bar value.
        /// </summary>
        /// <remarks>
        /// Needed because the time left information is inferred from it.
        /// </remarks>
        public double LastDisplayedProgressValue
        {
            set
            {
                _lastDisplayedProgressValue = value;                
            }
        }

        /// <summary>
        /// Total # of ticks that will be ticked till this context changes.
        /// </summary>
        public long TotalAddedTickValues
        {
            get
            {
                return Convert.ToInt64(_totalAddedTickValues);
            }
        }

        /// <returns>-1 if error, 0 if unknown. In ms.</returns>
        public long RemainingTime
        {
            get
            {
                if (_ready)
                {
                    long rplan;
                    long elapsed = Convert.ToInt64(DateTime.Now.Subtract(_beginTime).TotalMilliseconds);

                    if (_lastDisplayedProgressValue > 0)
                        rplan = Convert.ToInt64((1 - _lastDisplayedProgressValue) / _lastDisplayedProgressValue * elapsed);
                    else
                        rplan = _totalTaskTime;

                    if (rplan < 0)
                        return 0;
                    else
                        return rplan;
                }
                else
                    return -1;
            }
        }

        public long TotalTaskTime
        {
            get
            {
                if (_ready)
                    return _totalTaskTime;
                else
                    return -1;
            }
        }


        /// <summary>
        /// The next global tick value to be set as progress bar value.
        /// </summary>
        internal double NextTickValue
        {
            get
            {
                return _nextTickValue;
            }
        }

        internal bool ReportMode
        {
            get
            {
                return _reportMode;
            }
            set
            {
                _reportMode = value;
            }
        }

        internal bool IsReady
        {
            get
            {
                return _ready;
            }
        }


        /// <summary>
        /// Adds another ticker that can tick and progress the progress bar
        /// in accordance to other tickers.
        /// </summary>
        /// <param name="ticker">An object such as a class instance that
        /// has a lifetime.</param>
        /// <param name="tickCount">The number of ticks that will be needed.</param>
        /// <param name="estimatedTotalTime_ms">The total estimated time in ms. -1 if unknown.</param>
        public void AddTicks(object ticker, int tickCount, int estimatedTotalTime_ms)
        {
            AddTicks(ticker, tickCount, estimatedTotalTime_ms, (TaskTimmingInfo)null);
        }

        /// <summary>
        /// Adds another ticker without any other timming information.
        /// </summary>
        public void AddTicks(object ticker, int tickCount)
        {
            AddTicks(ticker, tickCount, -1, (TaskTimmingInfo)null);
        }

        /// <summary>
        /// Adds another ticker that can tick and progress the progress bar
        /// in accordance to other tickers.
        /// </summary>
        /// <param name="ticker">An object such as a class instance that
        /// has a lifetime.</param>
        /// <param name="tickCount">The number of ticks that will be needed.</param>
        /// <param name="estimatedTotalTime_ms">The total estimated time in ms. -1 if unknown.</param>
        /// <param name="subTaskKey">If not null, the agent tries to estimate the total task
        /// time based on previous agent runs and ignores the estimatedTotalTime_ms argument.</param>
        /// <param name="learningMode"></param>
        public void AddTicks(object ticker, int tickCount, int estimatedTotalTime_ms, string subTaskKey,
            TaskTimmingLearningMode learningMode)
        {
            TaskTimmingInfo tti = null;
            if (learningMode != TaskTimmingLearningMode.None)
            {
                tti = TaskTimmingInfo.Load(subTaskKey,
                    tickCount, estimatedTotalTime_ms, learningMode);
                if (tti != null)
                {
                    // The learned rate replaces the caller's estimate, e.g. 20000 per 10000 ticks
                    // with 500 ticks gives 1000 ms.
                    estimatedTotalTime_ms = Decimal.ToInt32((decimal)tti.ComputedElapsedTimeFor10000Ticks *
                        Convert.ToDecimal(tickCount) / Convert.ToDecimal(ConstantTickCount));
                }
            }

            AddTicks(ticker, tickCount, estimatedTotalTime_ms, tti);
        }

        private void AddTicks(object ticker, int tickCount, int estimatedTotalTime_ms, TaskTimmingInfo tti)
        {
            // Repeated tickers and ones with no ticks are ignored silently, so the first
            // registration wins.
            if (!_tickers.ContainsKey(ticker) && tickCount > 0)
            {
                _tickers.Add(ticker, new TickerInfo(ticker, tickCount, estimatedTotalTime_ms, tti));
            }
        }


        #region Learning support

        /// <summary>
        /// Stores timming information to registry for further use
        /// </summary>
        internal void SaveTimmingInfo()
        {
            foreach (TickerInfo ti in _tickers.Values)
            {
                ti.SaveTimmingInfo();
            }
        }

        internal static void ClearTimmingInfo(string subTaskKey)
        {
            TaskTimmingInfo.ClearInfo(subTaskKey);
        }

        internal static void ClearAllTimmingInfo()
        {
            TaskTimmingInfo.ClearAllInfo();
        }

        #endregion

        /// <summary>
        /// Computes the proportional # of ticks for each ticker.
        /// </summary>
        /// <remarks>
        /// Each ticker will have its own basic tick value, the one which all other tickers
        /// will scale to.
        /// </remarks>
        private void CalculateTickersTickValues()
        {
            if (_tickers.Count == 0)
                return;

            //Determine smallest proportional tick value.
            double smallestProportionalTickValue = -1;
            foreach (TickerInfo ti in _tickers.Values)
            {
                if (ti._estimatedTotalTime_ms > 0 && ti._tickCount > 0)
                {
                    ti._proportionalTickValue = Convert.ToDouble(ti._estimatedTotalTime_ms) / Convert.ToDouble(ti._tickCount);
                    if (ti._proportionalTickValue < smallestProportionalTickValue ||
                        smallestProportionalTickValue == -1)
                    {
                        smallestProportionalTickValue = ti._proportionalTickValue;
                    }
                }
                else
                {
                    // Tickers without an estimate get 0 here and the average share later.
                    ti._proportionalTickValue = 0;
                }
            }


            //Translate the smallest proportion to start from 1.
            double scale = 0;
            int totalTicksFromEstimateTimes = 0;
            // If no ticker has an estimate the smallest value stays -1, the scale is -1, and all
            // proportional values remain 0 until the average step below.
            scale = 1 / smallestProportionalTickValue;
            foreach (TickerInfo ti in _tickers.Values)
            {
                ti.Reset();
                ti._proportionalTickValue *= scale;
                // Summed as rounded values, e.g. per-tick ratios 1, 2.6 and 4 add 1 + 3 + 4 = 8.
                totalTicksFromEstimateTimes += Convert.ToInt32(ti._proportionalTickValue);
            }

            double averageTicksPerTicker = 0;
            if (totalTicksFromEstimateTimes == 0)
            {
                // With no estimates at all each ticker counts as one tick, so the average becomes
                // 1 and every tick weighs the same.
                totalTicksFromEstimateTimes = _tickers.Count;
            }
            averageTicksPerTicker = Convert.ToDouble(totalTicksFromEstimateTimes) / _tickers.Count;
            _totalTaskTime = 0;

            foreach (TickerInfo ti in _tickers.Values)
            {
                //Handle tickers with no estimated time.
                if (ti._proportionalTickValue == 0)
                {
                    ti._proportionalTickValue = averageTicksPerTicker;
                }
                
                // Accumulates onto the existing total without resetting, so FinishPrepare is
                // expected after Init.
                _totalAddedTickValues += ti._proportionalTickValue * ti._tickCount;
                // Tickers without an estimate add 0 ms, so TotalTaskTime covers only estimated
                // work.
                _totalTaskTime += ti._estimatedTotalTime_ms;
            }
        }

        internal void Init()
        {
            _ready = false;
            _tickers.Clear();
            _totalAddedTickValues = 0;
            _currentTickValue = 0;
            _totalTaskTime = 0;
            _nextTickValue = 0;
            _lastDisplayedProgressValue = 0;
        }

        internal void FinishPrepare()
        {
            // Must run after all AddTicks calls; tickers added later keep a zero tick value and
            // count for nothing in the total.
            CalculateTickersTickValues();


            //Initialize context begin tick
            _currentTickValue = 0;
            _lastTick = DateTime.Now;
            
            _ready = true;            
        }

        private double GetNextTickValue(TickerInfo tickerInfo)
        {
            // Returns the fraction the bar will reach after one more tick of this ticker, so
            // callers can animate toward it.
            return (_currentTickValue + tickerInfo._proportionalTickValue) / _totalAddedTickValues;
        }

        /// <summary>
        /// Marks the begining of the tickers tick flow.
        /// </summary>
        internal void Begin()
        {
            _beginTime = DateTime.Now;
        }

        /// <summary>
        /// Gets the next global tick value (and also saves internally the next time to be
        /// ticked) that is below the first tick of the following ticker.
        /// </summary>
        internal void BeginNewTicker(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                _lastTick = DateTime.Now;
                _nextTickValue = GetNextTickValue(_tickers[ticker]);
            }
        }

        /// <returns>The new tick value.</returns>
        internal double Tick(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                TickerInfo ti = _tickers[ticker];
                // Timed tickers always take the tick so their measured durations stay complete;
                // others are capped at their expected count.
                if (_reportMode || ti._trackTimming)
                {//force a tick in report mode or if trackTimming is set, otherwise
                 //respect the number of ticks expected from this ticker
                    ti.Tick(ref _currentTickValue,
                        Convert.ToInt32(DateTime.Now.Subtract(_lastTick).TotalMilliseconds),
                        true);
                    _lastTick = DateTime.Now;
                }
                else
                {
                    ti.Tick(ref _currentTickValue,
                        0, false);
                }

                _nextTickValue = GetNextTickValue(ti);
                // Progress is a fraction of the total; with no tickers the total is 0 and the
                // division gives NaN or infinity.
                return _currentTickValue / _totalAddedTickValues;
            }
            else
            {
                return -1;
            }
        }

        internal int GetTickerExpectedAverageTickTime(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                TickerInfo ti = _tickers[ticker];
                // Integer division of ms by ticks, so 1500 ms over 1000 ticks yields 1.
                return ti._estimatedTotalTime_ms / ti._tickCount;
            }
            else
            {
                return -1;
            }
        }

        internal int GetTickerExpectedTickCount(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                return _tickers[ticker]._tickCount;                
            }
            else
            {
                return -1;
            }
        }

        internal int GetTickerExpectedTaskTime(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                return _tickers[ticker]._estimatedTotalTime_ms;
            }
            else
            {
                return -1;
            }
        }

        internal double GetTickerProportionalTickValue(object ticker)
        {
            if (_tickers.ContainsKey(ticker))
            {
                return _tickers[ticker]._proportionalTickValue;
            }
            else
            {
                return -1;
            }
        }

        internal void CreateReport(bool includeInstances)
        {
            // Prints to the console only in report mode; otherwise nothing is written.
            if (_reportMode)
            {
                ClassReport cr = null;
                Dictionary<string, ClassReport> reports = new Dictionary<string,ClassReport>();
                Console.WriteLine("\r\n==== Status agent operation report ====");
                string className;

                foreach (TickerInfo ti in _tickers.Values)
                {
                    className = ti._ticker.GetType().Name;
                    if (!reports.ContainsKey(className))
                    {
                        cr = new ClassReport();
                        cr.ClassName = className;
                        cr.InstanceCount = 0;
                        cr.TotalTime_ms = 0;
                        cr.TotalTicks = 0;
                        reports.Add(className, cr);
                    }
                    else
                    {
                        cr = reports[className];
                    }

                    cr.TotalTime_ms += ti._effectiveTime_ms;
                    cr.TotalTicks += ti._effectiveTickCount;
                    cr.InstanceCount++;

                    if (includeInstances)
                    {
                        // The number in brackets is the running instance count of that class, not
                        // a per-object identifier.
                        Console.WriteLine(className + "(" + cr.InstanceCount + ") "
                            + ti._effectiveTickCount + " ticks, "
                            + ti._effectiveTime_ms + " ms");
                    }
                }

                foreach (ClassReport crf in reports.Values)
                {
                    Console.WriteLine("  Class " + crf.ClassName + ", " + crf.InstanceCount + " instances, "
                        + crf.TotalTicks + " ticks total, "
                        + crf.TotalTime_ms + " ms total");
                }
                Console.WriteLine("=======================================");
            }

        }

        #endregion
    }
}
