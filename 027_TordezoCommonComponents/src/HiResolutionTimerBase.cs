using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace Tordezo.Common.Components
{
    /// <summary>
    /// Classe base para desenvolvimento de relógio de alta performance
    /// </summary>
    public abstract class HiResolutionTimerBase
    {
        /// <summary>
        /// Counter ticks per second, fixed at startup; all elapsed values divide by it.
        /// </summary>
        protected long _freq;
        protected decimal _overhead;

        public HiResolutionTimerBase()
        {
            if (!WAPI.QueryPerformanceFrequency(out _freq))
                throw new Win32Exception("High-performance counter not supported");

            // Runs the derived TestTimer from the base constructor, before the derived constructor
            // body has run.
            CalculateOverhead();
        }


        public void OmitOverheadCalculation()
        {
            _overhead = 0M;
        }

        /// <summary>
        /// Custo computacional de efetuar a contagem de clocks.
        /// </summary>
        public decimal Overhead
        {
            get
            {
                return _overhead;
            }
        }

        /// <summary>
        /// Calcula o custo computacional de efetuar a contagem de clocks.
        /// </summary>
        public void CalculateOverhead()
        {
            var list = new SortedList<string, decimal>();

            decimal sum = 0;
            // Takes 40 samples; the index suffix keeps keys unique when two samples are equal.
            for (int i = 1; i <= 40; i++)
            {
                decimal val = TestTimer();
                // Keys sort as strings, so trimming from the end drops the lexically last key,
                // which is not always the largest sample.
                list.Add(val.ToString() + "_" + i.ToString(), val);
                sum += val;
            }
            // Trims one sample at a time while skewed, keeping at least 20; the sum is kept in
            // step with the list.
            while (!SampleCountsEven(list, ref sum) && list.Count > 20)
            {
                sum -= list.Values[list.Count - 1];
                list.RemoveAt(list.Count - 1);
            }

            // Mean of the kept samples, in whatever unit TestTimer returns.
            _overhead = sum / list.Count;
        }

        /// <summary>
        /// Determina se a distribuição das amostras em torno do média está 
        /// distorcida.
        /// </summary>
        private bool SampleCountsEven(SortedList<string, decimal> list, ref decimal sum)
        {
            // Counts samples at or below the mean minus those at or above it; values equal to the
            // mean cancel out.
            int t = 0;
            var average = sum / list.Count;

            using (IEnumerator<KeyValuePair<string, decimal>> iter = list.GetEnumerator())
            {
                while (iter.MoveNext())
                    if (iter.Current.Value <= average)
                        t++;
            }

            using (IEnumerator<KeyValuePair<string, decimal>> iter = list.GetEnumerator())
            {
                while (iter.MoveNext())
                    if (iter.Current.Value >= average)
                        t -= 1;
            }
            // Reject if mismatch exceeds 25% of the samples.
            return Math.Abs(t) < list.Count >> 2;
        }

        protected abstract decimal TestTimer();
    }
}
