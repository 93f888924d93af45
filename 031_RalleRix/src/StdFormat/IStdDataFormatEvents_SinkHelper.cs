/*
 * The sink object handed to Advise. The COM source calls Format, UnFormat or Changed on it, and
 * each call forwards to the delegate the event provider stored. Any callback whose delegate is
 * unset does nothing.
 */
namespace StdFormat
{
    using System.Runtime.InteropServices;

    [TypeLibType(0x10), ClassInterface(ClassInterfaceType.None)]
    public sealed class IStdDataFormatEvents_SinkHelper : IStdDataFormatEvents
    {
        /// <summary>
        /// Set by the event provider after Advise, and later passed back to Unadvise.
        /// </summary>
        public int m_dwCookie = 0;
        public IStdDataFormatEvents_FormatEventHandler m_FormatDelegate = null;
        public IStdDataFormatEvents_UnFormatEventHandler m_UnFormatDelegate = null;
        public IStdDataFormatEvents_ChangedEventHandler m_ChangedDelegate = null;

        internal IStdDataFormatEvents_SinkHelper()
        {
        }

        public void Format(StdDataValue param0)
        {
            // The delegate is copied to a local before the null test, so clearing the field
            // between the test and the call cannot produce a null invocation.
            IStdDataFormatEvents_FormatEventHandler handler = this.m_FormatDelegate;
            if (handler != null)
            {
                handler(param0);
            }
        }

        public void UnFormat(StdDataValue param0)
        {
            IStdDataFormatEvents_UnFormatEventHandler handler = this.m_UnFormatDelegate;
            if (handler != null)
            {
                handler(param0);
            }
        }

        public void Changed()
        {
            IStdDataFormatEvents_ChangedEventHandler handler = this.m_ChangedDelegate;
            if (handler != null)
            {
                handler();
            }
        }
    }
}
