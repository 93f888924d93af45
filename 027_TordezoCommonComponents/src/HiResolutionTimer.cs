/*
 * Stopwatch-style timer: `Start` stores a counter reading, `Stop` stores another, and
 * `ElapsedSeconds` divides their difference by `_freq`.
 */
using System.Threading;

namespace Tordezo.Common.Components
{
    public class HiResolutionTimer : HiResolutionTimerBase
    {
        private long _startTime;
        private long _stopTime;

        public HiResolutionTimer()
        {
            _startTime = 0;
            _stopTime = 0;
        }

        public void Start() { Start(out _startTime); }

        /// <summary>
        /// This overload hands the start reading to the caller, who later passes it to
        /// `StopAndGetElapsed(long)`, so separate intervals can overlap.
        /// </summary>
        public void Start(out long startTime)
        {
            // Yields the rest of the time slice before reading the counter.
            Thread.Sleep(0);
            WAPI.QueryPerformanceCounter(out startTime);
        }

        public void Stop()
        {
            WAPI.QueryPerformanceCounter(out _stopTime);
        }

        public decimal StopAndGetElapsed()
        {
            WAPI.QueryPerformanceCounter(out _stopTime);
            return ElapsedSeconds;
        }

        public decimal StopAndGetElapsed(long startTime)
        {
            long stopTime;
            WAPI.QueryPerformanceCounter(out stopTime);
            return ((stopTime - startTime) / (decimal)_freq);
        }

        public decimal ElapsedSeconds
        {
            get
            {
                // If `Stop` has not run since `Start`, `_stopTime` is zero or stale.
                return (_stopTime - _startTime) / (decimal)_freq;
            }
        }

        protected override decimal TestTimer()
        {
            // Times an empty start/stop pair, giving the cost of the calls themselves.
            Start();
            return StopAndGetElapsed();
        }
    }
}
