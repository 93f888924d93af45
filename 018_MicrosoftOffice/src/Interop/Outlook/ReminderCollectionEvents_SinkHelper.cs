// Sink helper of the ReminderCollectionEvents event interface, which its event provider in this part uses:
// the host calls it back for the reminders collection, and it forwards each call to the one delegate
// the provider set.
namespace Microsoft.Office.Interop.Outlook
{
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ReminderCollectionEvents_SinkHelper : ReminderCollectionEvents
    {
        public ReminderCollectionEvents_BeforeReminderShowEventHandler m_BeforeReminderShowDelegate;
        public ReminderCollectionEvents_ReminderAddEventHandler m_ReminderAddDelegate;
        public ReminderCollectionEvents_ReminderChangeEventHandler m_ReminderChangeDelegate;
        /// <summary>
        /// Each delegate field stays null until the event provider assigns it, and the matching
        /// callback then does nothing, so an event with no handler is dropped without error.
        /// </summary>
        public ReminderCollectionEvents_ReminderFireEventHandler m_ReminderFireDelegate;
        public ReminderCollectionEvents_ReminderRemoveEventHandler m_ReminderRemoveDelegate;
        public ReminderCollectionEvents_SnoozeEventHandler m_SnoozeDelegate;
        /// <summary>
        /// The constructor sets this to 0, and no method of this class reads or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Because param0 is passed by ref to the delegate, any value the handler assigns is
        /// written back to the caller of BeforeReminderShow.
        /// </summary>
        public void BeforeReminderShow(ref bool param0)
        {
            if (this.m_BeforeReminderShowDelegate != null)
            {
                this.m_BeforeReminderShowDelegate(ref param0);
            }
        }

        public void ReminderAdd(Reminder param0)
        {
            if (this.m_ReminderAddDelegate != null)
            {
                this.m_ReminderAddDelegate(param0);
            }
        }

        public void ReminderChange(Reminder param0)
        {
            if (this.m_ReminderChangeDelegate != null)
            {
                this.m_ReminderChangeDelegate(param0);
            }
        }

        public void ReminderFire(Reminder param0)
        {
            if (this.m_ReminderFireDelegate != null)
            {
                this.m_ReminderFireDelegate(param0);
            }
        }

        /// <summary>
        /// This callback has no argument, so its handler learns only that a removal happened, not
        /// which reminder it was.
        /// </summary>
        public void ReminderRemove()
        {
            if (this.m_ReminderRemoveDelegate != null)
            {
                this.m_ReminderRemoveDelegate();
            }
        }

        public void Snooze(Reminder param0)
        {
            if (this.m_SnoozeDelegate != null)
            {
                this.m_SnoozeDelegate(param0);
            }
        }

        /// <summary>
        /// The constructor is internal, so only code in the same assembly can create this sink and
        /// fill in its delegates.
        /// </summary>
        internal ReminderCollectionEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
