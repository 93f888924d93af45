// Framework stand-in: RalleRix.CAttachHandler, the attachments of a record. A record keeps the
// list of its attachments as XML in its Attachments member (AttachmentListXML, read back by
// InitializeAttachmentList: an Attachment element per file, with its Filename and Description);
// the files are copied into the company's attachments folder, the DataPath parameter of its
// database.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml;

namespace RalleRix
{
    public class CAttachHandlerClass : _CAttachHandler, CAttachHandler, __CAttachHandler_Event
    {
        readonly List<CAttachClass> _list = new List<CAttachClass>();

        /// <summary>The record's attachments, in order (1-based).</summary>
        public VBA.Collection Attachments
        {
            get
            {
                var attachments = new Tordezo.Stubs.Framework.CollectionClass();
                foreach (CAttachClass attach in _list)
                    attachments.Add(attach, attach.Filename);
                return attachments;
            }
        }

        public void InitializeAttachmentList(string AttachmentXML)
        {
            _list.Clear();
            if (string.IsNullOrEmpty(AttachmentXML))
                return;
            var document = new XmlDocument();
            document.LoadXml(AttachmentXML);
            foreach (XmlElement attachment in document.DocumentElement.ChildNodes.OfType<XmlElement>())
                _list.Add(new CAttachClass(attachment.GetAttribute("Filename")) { Description = attachment.GetAttribute("Description") });
        }

        /// <summary>Copies the file into the attachments folder, under a name no other file there has, and lists it.</summary>
        public bool CreateAttachment(AttachmentSourceEnum AttachmentSource, [Optional] string Path, [Optional] bool SystemAttach, [Optional] bool RefreshCache)
        {
            if (AttachmentSource != AttachmentSourceEnum.aseFile || !File.Exists(Path))
                return false;
            bool usedDefault = false;
            string folder = new CAppObjectClass().Application.Database.GetParam("DataPath", "", "", ref usedDefault, null, false);
            string name = System.IO.Path.GetFileName(Path);
            for (int i = 2; File.Exists(System.IO.Path.Combine(folder, name)); i++)
                name = System.IO.Path.GetFileNameWithoutExtension(Path) + " (" + i + ")" + System.IO.Path.GetExtension(Path);
            File.Copy(Path, System.IO.Path.Combine(folder, name));
            _list.Add(new CAttachClass(name) { Source = System.IO.Path.GetFileName(Path) });
            return true;
        }

        /// <summary>The files were copied as they were attached: nothing is left to do.</summary>
        public bool CommitAllAttachments()
        {
            return true;
        }

        public string AttachmentListXML
        {
            get
            {
                var document = new XmlDocument();
                document.AppendChild(document.CreateElement("Attachments"));
                foreach (CAttachClass attach in _list)
                {
                    XmlElement attachment = document.CreateElement("Attachment");
                    attachment.SetAttribute("Filename", attach.Filename);
                    attachment.SetAttribute("Description", attach.Description ?? "");
                    document.DocumentElement.AppendChild(attachment);
                }
                return document.OuterXml;
            }
        }

        /// <summary>The description of the attached file of that name, or of the last one attached from a file of that name.</summary>
        [System.Runtime.CompilerServices.IndexerName("AttachmentDescription")]
        public string this[string Filename]
        {
            get { return _list.Last(a => string.Equals(a.Filename, Filename, StringComparison.OrdinalIgnoreCase) || string.Equals(a.Source, Filename, StringComparison.OrdinalIgnoreCase)).Description; }
            set { _list.Last(a => string.Equals(a.Filename, Filename, StringComparison.OrdinalIgnoreCase) || string.Equals(a.Source, Filename, StringComparison.OrdinalIgnoreCase)).Description = value; }
        }

        #region Declared by the interfaces, not called: they throw
        global::RalleRix.CAttach global::RalleRix._CAttachHandler.GetAttachment(global::System.String InFilename) { throw new global::System.NotImplementedException(); }
        global::VBA.Collection global::RalleRix._CAttachHandler.GetActiveAttachments() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAttachHandler.OpenAttachment(ref global::System.Int32 hwnd, global::System.String strFileName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CAttachHandler.RollbackAllAttachments() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CAttachHandler.CommitAttachments(global::RalleRix.AttachmentStatusEnum Status) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CAttachHandler.RollbackAttachments(global::RalleRix.AttachmentStatusEnum Status) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CAttachHandler.DeleteAttachment(global::System.String strFileName) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAttachHandler.DeleteAllAttachments() { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CAttachHandler.GetAttachmentCountByStatus(global::RalleRix.AttachmentStatusEnum Status, global::System.Boolean ExcludeSystemAttachment) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CAttachHandler.SelectScanner() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CAttachHandler.ShowForm(ref global::System.String CurrentAttachments, global::System.Boolean ReadOnly) { throw new global::System.NotImplementedException(); }
        event global::RalleRix.__CAttachHandler_AttachmentsChangeEventHandler global::RalleRix.__CAttachHandler_Event.AttachmentsChange { add { } remove { } }
        #endregion
    }

    /// <summary>An attached file: its name in the attachments folder, and its description.</summary>
    public class CAttachClass : CAttach
    {
        internal CAttachClass(string filename)
        {
            Filename = filename;
        }

        public string Filename { get; private set; }
        internal string Description { get; set; }
        /// <summary>The name of the file that it was attached from (none when read from a record's list).</summary>
        internal string Source { get; set; }
    }
}
