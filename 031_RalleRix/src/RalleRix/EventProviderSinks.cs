// The release of an event provider's sinks that its Dispose runs: every sink helper still advised
// is unadvised by its cookie, then the connection point is released and both fields cleared, so
// that a later add connects again.
namespace RalleRix
{
    internal static class EventProviderSinks
    {
        internal static void Release(object provider, ref System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint, ref System.Collections.ArrayList sinkHelpers)
        {
            lock (provider)
            {
                if (connectionPoint == null)
                {
                    return;
                }
                foreach (object sinkHelper in sinkHelpers)
                {
                    connectionPoint.Unadvise((int)sinkHelper.GetType().GetField("m_dwCookie").GetValue(sinkHelper));
                }
                System.Runtime.InteropServices.Marshal.ReleaseComObject(connectionPoint);
                connectionPoint = null;
                sinkHelpers = null;
            }
        }
    }
}
