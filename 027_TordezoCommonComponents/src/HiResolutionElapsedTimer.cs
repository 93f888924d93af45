/*
 * Measures back-to-back intervals: each getter returns the performance-counter ticks since the lap
 * mark `_lapTime`, converted to its unit, and then moves the mark to now. The base constructor
 * reads `_freq`, then calls `TestTimer` before this constructor body runs.
 */
using System;

namespace Tordezo.Common.Components
{
    public class HiResolutionElapsedTimer : HiResolutionTimerBase
    {
        private long _lapTime;
        private double _freqMilisec;
        private double _freqMicrosec;

        public HiResolutionElapsedTimer()
        {
            // Ticks per millisecond; e.g. 10,000,000 ticks per second gives 10,000.
            _freqMilisec = decimal.ToDouble(_freq / 1000m);
            // Ticks per microsecond; fractional when the frequency is under one million.
            _freqMicrosec = decimal.ToDouble(_freq / 1000000m);
            WAPI.QueryPerformanceCounter(out _lapTime);
        }

        public decimal GetElapsedSeconds()
        {
            long curTime;
            WAPI.QueryPerformanceCounter(out curTime);
            // For example, 5,000 ticks at 10,000,000 ticks per second gives 0.0005 seconds; the
            // new lap mark is read after this division.
            decimal elapsedSeconds = (curTime - _lapTime) / (decimal)_freq;
            WAPI.QueryPerformanceCounter(out _lapTime);
            return elapsedSeconds;
        }

        public double GetElapsedMiliSeconds()
        {
            long anterior = _lapTime;
            WAPI.QueryPerformanceCounter(out _lapTime);
            // Here the lap mark is re-read first, so the elapsed time covers everything up to the
            // new mark.
            return Convert.ToDouble(_lapTime - anterior) / _freqMilisec;
        }
        public double GetElapsedMicroSeconds()
        {
            long anterior = _lapTime;
            WAPI.QueryPerformanceCounter(out _lapTime);
            return Convert.ToDouble(_lapTime - anterior) / _freqMicrosec;
        }

        public void Reset() {  WAPI.QueryPerformanceCounter(out _lapTime);}

        protected override decimal TestTimer()
        {
            // While the base constructor runs, `_lapTime` is still zero, so this first call only
            // sets a lap mark and its result is discarded.
            GetElapsedSeconds();
            return GetElapsedSeconds();
        }


    }
}
