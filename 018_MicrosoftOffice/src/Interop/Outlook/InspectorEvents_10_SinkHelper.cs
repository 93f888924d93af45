// Sink helper of the InspectorEvents_10 event interface, which its event provider in this part uses:
// the host calls it back for an inspector window, and it forwards each call to the one delegate
// the provider set.
namespace Microsoft.Office.Interop.Outlook
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so COM reaches this object
    /// only through InspectorEvents_10, and FHidden marks the type as hidden in type library
    /// browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class InspectorEvents_10_SinkHelper : InspectorEvents_10
    {
        /// <summary>
        /// Each delegate field is public and starts null, so the code that creates the sink sets
        /// only the ones it needs, and any field left null turns its event into a no-op.
        /// </summary>
        public InspectorEvents_10_ActivateEventHandler m_ActivateDelegate;
        public InspectorEvents_10_DeactivateEventHandler m_DeactivateDelegate;
        public InspectorEvents_10_CloseEventHandler m_CloseDelegate;
        public InspectorEvents_10_BeforeMaximizeEventHandler m_BeforeMaximizeDelegate;
        public InspectorEvents_10_BeforeMinimizeEventHandler m_BeforeMinimizeDelegate;
        public InspectorEvents_10_BeforeMoveEventHandler m_BeforeMoveDelegate;
        public InspectorEvents_10_BeforeSizeEventHandler m_BeforeSizeDelegate;
        public InspectorEvents_10_PageChangeEventHandler m_PageChangeDelegate;
        public InspectorEvents_10_AttachmentSelectionChangeEventHandler m_AttachmentSelectionChangeDelegate;
        /// <summary>
        /// Holds the connection cookie; it stays 0 from construction until some caller assigns it.
        /// </summary>
        public int m_dwCookie;

        public void Activate()
        {
            if (this.m_ActivateDelegate != null)
            {
                // The handler runs on the caller's thread, and an exception it throws propagates
                // out of Activate to whoever raised the event.
                this.m_ActivateDelegate();
            }
        }

        public void Deactivate()
        {
            if (this.m_DeactivateDelegate != null)
            {
                this.m_DeactivateDelegate();
            }
        }

        public void Close()
        {
            if (this.m_CloseDelegate != null)
            {
                this.m_CloseDelegate();
            }
        }

        /// <summary>
        /// The flag is passed by ref, so a value the handler stores is what the caller reads after
        /// the call; with no handler the flag comes back as it came in. The other three Before*
        /// methods below work the same way.
        /// </summary>
        public void BeforeMaximize(ref bool param0)
        {
            if (this.m_BeforeMaximizeDelegate != null)
            {
                this.m_BeforeMaximizeDelegate(ref param0);
            }
        }

        public void BeforeMinimize(ref bool param0)
        {
            if (this.m_BeforeMinimizeDelegate != null)
            {
                this.m_BeforeMinimizeDelegate(ref param0);
            }
        }

        public void BeforeMove(ref bool param0)
        {
            if (this.m_BeforeMoveDelegate != null)
            {
                this.m_BeforeMoveDelegate(ref param0);
            }
        }

        public void BeforeSize(ref bool param0)
        {
            if (this.m_BeforeSizeDelegate != null)
            {
                this.m_BeforeSizeDelegate(ref param0);
            }
        }

        /// <summary>
        /// The string is also by ref: a handler can assign a different string, and the caller
        /// receives that new reference.
        /// </summary>
        public void PageChange(ref string param0)
        {
            if (this.m_PageChangeDelegate != null)
            {
                this.m_PageChangeDelegate(ref param0);
            }
        }

        public void AttachmentSelectionChange()
        {
            if (this.m_AttachmentSelectionChangeDelegate != null)
            {
                this.m_AttachmentSelectionChangeDelegate();
            }
        }

        /// <summary>
        /// Being internal, the constructor can only be called from inside this assembly.
        /// </summary>
        internal InspectorEvents_10_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
