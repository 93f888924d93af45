namespace Tordezo.Common.Components
{
    /// <summary>
    /// Delayed modes show the UI only when the task outlasts a short delay. Blocking modes return
    /// only after the UI closes.
    /// </summary>
    public enum StatusUIDisplayMode
    {
        /// <summary>
        /// Non-blocking call - returns without waiting for the UI to close
        /// </summary>
        NonBlocking,

        /// <summary>
        /// NonBlocking call but the UI is delayed.
        /// </summary>
        NonBlockingDelayed,

        /// <summary>
        /// Blocking call - waits for the UI to close
        /// </summary>
        Blocking,
        
        /// <summary>
        ///  Blocking call, but the UI is delayed.
        /// </summary>
        BlockingDelayed,

        /// <summary>
        /// The Translator's progress window, its status window and a custom progress UI: shown at
        /// once, non-blocking.
        /// </summary>
        Progressbar,
        ProgressWithStatus,
        Normal
    }
}
