using System;


namespace Tordezo.Common.Components
{
    /// <summary>
    /// Number of progress bars in a particular UI layout
    /// </summary>
    public enum ProgressBarCount
    {
        /// <summary>
        /// One progress bar.
        /// </summary>
        Single = 1,
        Dual   = 2
    }
}
