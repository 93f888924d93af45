// WAPI: the high-resolution counter calls the timers make. Kernel32's QueryPerformanceCounter
// is not on Mono, so the counter here is System.Diagnostics.Stopwatch's timestamp.
using System.Diagnostics;

namespace Tordezo.Common.Components
{
    internal static class WAPI
    {
        public static bool QueryPerformanceCounter(out long count)
        {
            count = Stopwatch.GetTimestamp();
            return true;
        }

        public static bool QueryPerformanceFrequency(out long frequency)
        {
            frequency = Stopwatch.Frequency;
            return Stopwatch.IsHighResolution;
        }
    }
}

// StatusAgentUIDispatcher imports the timers under this name; the timers themselves live in
// Tordezo.Common.Components.
namespace Tordezo.Common.Components.Timers
{
}
