// Sink helper of the ItemEvents_10 event interface, which its event provider in this part uses:
// the host calls it back for an Outlook item (mail, contact, task...), and it forwards each call to the one delegate
// the provider set.
namespace Microsoft.Office.Interop.Outlook
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// As with the other sinks, no class interface is generated, so COM sees this object only as
    /// ItemEvents_10.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ItemEvents_10_SinkHelper : ItemEvents_10
    {
        /// <summary>
        /// The 25 delegate fields pair one-to-one with the 25 forwarding methods below, and each
        /// method reads only its own field.
        /// </summary>
        public ItemEvents_10_OpenEventHandler m_OpenDelegate;
        public ItemEvents_10_CustomActionEventHandler m_CustomActionDelegate;
        public ItemEvents_10_CustomPropertyChangeEventHandler m_CustomPropertyChangeDelegate;
        public ItemEvents_10_ForwardEventHandler m_ForwardDelegate;
        public ItemEvents_10_CloseEventHandler m_CloseDelegate;
        public ItemEvents_10_PropertyChangeEventHandler m_PropertyChangeDelegate;
        public ItemEvents_10_ReadEventHandler m_ReadDelegate;
        public ItemEvents_10_ReplyEventHandler m_ReplyDelegate;
        public ItemEvents_10_ReplyAllEventHandler m_ReplyAllDelegate;
        public ItemEvents_10_SendEventHandler m_SendDelegate;
        public ItemEvents_10_WriteEventHandler m_WriteDelegate;
        public ItemEvents_10_BeforeCheckNamesEventHandler m_BeforeCheckNamesDelegate;
        public ItemEvents_10_AttachmentAddEventHandler m_AttachmentAddDelegate;
        public ItemEvents_10_AttachmentReadEventHandler m_AttachmentReadDelegate;
        public ItemEvents_10_BeforeAttachmentSaveEventHandler m_BeforeAttachmentSaveDelegate;
        public ItemEvents_10_BeforeDeleteEventHandler m_BeforeDeleteDelegate;
        public ItemEvents_10_AttachmentRemoveEventHandler m_AttachmentRemoveDelegate;
        public ItemEvents_10_BeforeAttachmentAddEventHandler m_BeforeAttachmentAddDelegate;
        public ItemEvents_10_BeforeAttachmentPreviewEventHandler m_BeforeAttachmentPreviewDelegate;
        public ItemEvents_10_BeforeAttachmentReadEventHandler m_BeforeAttachmentReadDelegate;
        public ItemEvents_10_BeforeAttachmentWriteToTempFileEventHandler m_BeforeAttachmentWriteToTempFileDelegate;
        public ItemEvents_10_UnloadEventHandler m_UnloadDelegate;
        public ItemEvents_10_BeforeAutoSaveEventHandler m_BeforeAutoSaveDelegate;
        public ItemEvents_10_BeforeReadEventHandler m_BeforeReadDelegate;
        public ItemEvents_10_AfterWriteEventHandler m_AfterWriteDelegate;
        /// <summary>
        /// Stays 0 after construction until the code holding the sink stores a cookie in it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Example: if the handler sets param0 to true, the caller sees true when Open returns;
        /// with no handler, param0 keeps its incoming value.
        /// </summary>
        public void Open(ref bool param0)
        {
            if (this.m_OpenDelegate != null)
            {
                this.m_OpenDelegate(ref param0);
            }
        }

        /// <summary>
        /// Only the third argument is by ref; the two object arguments go to the handler as they
        /// are, and reassigning them there does not reach the caller.
        /// </summary>
        public void CustomAction(object param0, object param1, ref bool param2)
        {
            if (this.m_CustomActionDelegate != null)
            {
                this.m_CustomActionDelegate(param0, param1, ref param2);
            }
        }

        /// <summary>
        /// The property name is passed by value, so this event only notifies and returns nothing to
        /// the caller.
        /// </summary>
        public void CustomPropertyChange(string param0)
        {
            if (this.m_CustomPropertyChangeDelegate != null)
            {
                this.m_CustomPropertyChangeDelegate(param0);
            }
        }

        /// <summary>
        /// The object argument is passed through unchanged, and only the flag can flow back to the
        /// caller.
        /// </summary>
        public void Forward(object param0, ref bool param1)
        {
            if (this.m_ForwardDelegate != null)
            {
                this.m_ForwardDelegate(param0, ref param1);
            }
        }

        /// <summary>
        /// This Close carries a by-ref flag and uses its own delegate type, unlike the
        /// argument-free Close on the inspector sink.
        /// </summary>
        public void Close(ref bool param0)
        {
            if (this.m_CloseDelegate != null)
            {
                this.m_CloseDelegate(ref param0);
            }
        }

        public void PropertyChange(string param0)
        {
            if (this.m_PropertyChangeDelegate != null)
            {
                this.m_PropertyChangeDelegate(param0);
            }
        }

        /// <summary>
        /// No arguments, so the handler receives nothing to inspect or change.
        /// </summary>
        public void Read()
        {
            if (this.m_ReadDelegate != null)
            {
                this.m_ReadDelegate();
            }
        }

        /// <summary>
        /// Reply and ReplyAll have the same shape but separate fields, so a handler stored for one
        /// is never called for the other.
        /// </summary>
        public void Reply(object param0, ref bool param1)
        {
            if (this.m_ReplyDelegate != null)
            {
                this.m_ReplyDelegate(param0, ref param1);
            }
        }

        public void ReplyAll(object param0, ref bool param1)
        {
            if (this.m_ReplyAllDelegate != null)
            {
                this.m_ReplyAllDelegate(param0, ref param1);
            }
        }

        public void Send(ref bool param0)
        {
            if (this.m_SendDelegate != null)
            {
                this.m_SendDelegate(ref param0);
            }
        }

        public void Write(ref bool param0)
        {
            if (this.m_WriteDelegate != null)
            {
                this.m_WriteDelegate(ref param0);
            }
        }

        public void BeforeCheckNames(ref bool param0)
        {
            if (this.m_BeforeCheckNamesDelegate != null)
            {
                this.m_BeforeCheckNamesDelegate(ref param0);
            }
        }

        /// <summary>
        /// Attachment events without a flag only notify; the Attachment reference is handed to the
        /// handler as received.
        /// </summary>
        public void AttachmentAdd(Attachment param0)
        {
            if (this.m_AttachmentAddDelegate != null)
            {
                this.m_AttachmentAddDelegate(param0);
            }
        }

        public void AttachmentRead(Attachment param0)
        {
            if (this.m_AttachmentReadDelegate != null)
            {
                this.m_AttachmentReadDelegate(param0);
            }
        }

        /// <summary>
        /// Each Before* attachment method pairs the Attachment with a by-ref flag, and whatever the
        /// handler leaves in that flag is what the caller reads afterwards.
        /// </summary>
        public void BeforeAttachmentSave(Attachment param0, ref bool param1)
        {
            if (this.m_BeforeAttachmentSaveDelegate != null)
            {
                this.m_BeforeAttachmentSaveDelegate(param0, ref param1);
            }
        }

        /// <summary>
        /// Unlike the attachment methods, the first argument here is typed as object rather than
        /// Attachment.
        /// </summary>
        public void BeforeDelete(object param0, ref bool param1)
        {
            if (this.m_BeforeDeleteDelegate != null)
            {
                this.m_BeforeDeleteDelegate(param0, ref param1);
            }
        }

        public void AttachmentRemove(Attachment param0)
        {
            if (this.m_AttachmentRemoveDelegate != null)
            {
                this.m_AttachmentRemoveDelegate(param0);
            }
        }

        public void BeforeAttachmentAdd(Attachment param0, ref bool param1)
        {
            if (this.m_BeforeAttachmentAddDelegate != null)
            {
                this.m_BeforeAttachmentAddDelegate(param0, ref param1);
            }
        }

        public void BeforeAttachmentPreview(Attachment param0, ref bool param1)
        {
            if (this.m_BeforeAttachmentPreviewDelegate != null)
            {
                this.m_BeforeAttachmentPreviewDelegate(param0, ref param1);
            }
        }

        public void BeforeAttachmentRead(Attachment param0, ref bool param1)
        {
            if (this.m_BeforeAttachmentReadDelegate != null)
            {
                this.m_BeforeAttachmentReadDelegate(param0, ref param1);
            }
        }

        public void BeforeAttachmentWriteToTempFile(Attachment param0, ref bool param1)
        {
            if (this.m_BeforeAttachmentWriteToTempFileDelegate != null)
            {
                this.m_BeforeAttachmentWriteToTempFileDelegate(param0, ref param1);
            }
        }

        /// <summary>
        /// Unload, BeforeRead and AfterWrite take no arguments, so nothing flows back to the caller
        /// from them.
        /// </summary>
        public void Unload()
        {
            if (this.m_UnloadDelegate != null)
            {
                this.m_UnloadDelegate();
            }
        }

        /// <summary>
        /// The flag is by ref, so a handler can change it and the caller sees the changed value.
        /// </summary>
        public void BeforeAutoSave(ref bool param0)
        {
            if (this.m_BeforeAutoSaveDelegate != null)
            {
                this.m_BeforeAutoSaveDelegate(ref param0);
            }
        }

        public void BeforeRead()
        {
            if (this.m_BeforeReadDelegate != null)
            {
                this.m_BeforeReadDelegate();
            }
        }

        public void AfterWrite()
        {
            if (this.m_AfterWriteDelegate != null)
            {
                this.m_AfterWriteDelegate();
            }
        }

        /// <summary>
        /// Only the cookie is set here; the delegate fields keep their default null until assigned.
        /// </summary>
        internal ItemEvents_10_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
