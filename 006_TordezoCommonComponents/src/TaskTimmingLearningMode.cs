namespace Tordezo.Common.Components
{
    /// <summary>
    /// Learning mode indicates how long running task rate of completion
    /// can be used to calculate a remaining time estimate.
    /// 
    /// The modes are ordered by the "accuracy". Thus, Average10 is less accurate than Last
    /// as the calculated "remaining time" adapts less quickly to the task rate changes. However,
    /// Average10 mode distributes the task execution time to more precise intervals, which allows
    /// for tasks with greatly varying steps to still display smoothly scrolling progress updates.
    /// </summary>
    public enum TaskTimmingLearningMode
    {
        /// <summary>
        /// Don't perform any predictions for remaining time scroll
        /// </summary>
        None,

        /// <summary>
        /// "Learns" the execution time from the last 10 intervals. Uses average value
        /// of the 10 intervals to calculate remaining time.
        /// Should be used for tasks that can complete as fast as a fraction of a second 
        /// and for which task completion rate is not evenly distributed (different task
        /// ticks complete at very different rates)
        /// </summary>
        Average10,

        /// <summary>
        /// "Learns" the execution time from the last 3 intervals. Uses average value
        /// of the 3 intervals to calculate "remainingTime".
        /// This is recommended for tasks that take a relatively long time (typically
        /// two or more minutes) and that are better distributed than the fast tasks.
        /// </summary>
        Average3,

        /// <summary>
        /// Calculates remaining time solely based on rate of completion in the last interval.
        /// </summary>
        Last
    }
}
