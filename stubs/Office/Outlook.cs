// Declarations standing in for Outlook's object model (Microsoft.Office.Interop.Outlook), which no
// package serves: the interfaces and enums that 013_TordezoAccountingAddinsOutlook and the event glue
// of 018_MicrosoftOffice use, with only the members they use. A managed Outlook stand-in implements
// them; the objects whose events callers handle inherit the _Event interfaces of OutlookEvents.cs.
using System;
using System.Collections;
using System.Runtime.InteropServices;
using Microsoft.Office.Core;

namespace Microsoft.Office.Interop.Outlook
{
    // New Application gives ApplicationClass, which reaches the Outlook running in this process (a
    // managed class: no ComImport, so no COM is involved).
#pragma warning disable 684
    [CoClass(typeof(ApplicationClass))]
    public interface Application
#pragma warning restore 684
    {
        string Version { get; }
        Explorers Explorers { get; }
        Inspectors Inspectors { get; }
        Explorer ActiveExplorer();
        Inspector ActiveInspector();
        NameSpace GetNamespace(string Type);
    }

    // What New Application creates: as COM hands a client the Outlook that runs, it hands on every
    // call to the Application that the running Outlook (the stand-in) registered in Running.
    public class ApplicationClass : Application
    {
        public static Application Running { get; set; }

        private readonly Application m_Running;

        public ApplicationClass()
        {
            m_Running = Running;
            if (m_Running == null)
            {
                // With nothing registered in Running, construction throws here, whereas creating
                // Outlook's own Application starts Outlook when it is not already running.
                throw new COMException("Outlook is not running.");
            }
        }

        public string Version
        {
            get { return m_Running.Version; }
        }

        public Explorers Explorers
        {
            get { return m_Running.Explorers; }
        }

        public Inspectors Inspectors
        {
            get { return m_Running.Inspectors; }
        }

        public Explorer ActiveExplorer()
        {
            return m_Running.ActiveExplorer();
        }

        public Inspector ActiveInspector()
        {
            return m_Running.ActiveInspector();
        }

        public NameSpace GetNamespace(string Type)
        {
            return m_Running.GetNamespace(Type);
        }
    }

    public interface _Explorer
    {
        Application Application { get; }
        CommandBars CommandBars { get; }
        MAPIFolder CurrentFolder { get; }
        Selection Selection { get; }
    }

    public interface Explorer : _Explorer, ExplorerEvents_Event
    {
    }

    public interface Explorers : ExplorersEvents_Event, IEnumerable
    {
        int Count { get; }
    }

    public interface Inspector : InspectorEvents_Event
    {
        Application Application { get; }
        CommandBars CommandBars { get; }
        object CurrentItem { get; }
        bool IsWordMail();
    }

    public interface Inspectors : InspectorsEvents_Event, IEnumerable
    {
        int Count { get; }
    }

    public interface NameSpace
    {
        MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType);
    }

    public interface MAPIFolder
    {
        OlItemType DefaultItemType { get; }
        Items Items { get; }
    }

    // Find takes a filter such as "[FullName]='x'" or "[Tordezo.DbId] = 'x' AND [Tordezo.CustomerID] = 5"
    // (properties and user properties, = and AND) and gives the first item that matches, or null.
    public interface Items : IEnumerable
    {
        int Count { get; }
        object Find(string Filter);
        object Add([Optional] object Type);
    }

    public interface Selection : IEnumerable
    {
        int Count { get; }
        object Item(object Index);
    }

    public interface MailItem : ItemEvents_10_Event
    {
        string EntryID { get; }
        string Subject { get; set; }
        string SenderName { get; }
        string To { get; set; }
        DateTime ReceivedTime { get; }
        void SaveAs(string Path, [Optional] object Type);
    }

    public interface ContactItem : ItemEvents_10_Event
    {
        string EntryID { get; }
        bool Saved { get; }
        UserProperties UserProperties { get; }
        string FileAs { get; set; }
        string FullName { get; set; }
        string FirstName { get; set; }
        string MiddleName { get; set; }
        string LastName { get; set; }
        string NickName { get; set; }
        string CompanyName { get; set; }
        string JobTitle { get; set; }
        string ManagerName { get; set; }
        string CustomerID { get; set; }
        string Categories { get; set; }
        string Language { get; set; }
        string Body { get; set; }
        DateTime Birthday { get; set; }
        string WebPage { get; set; }
        string BusinessHomePage { get; set; }
        string Email1Address { get; set; }
        string Email1AddressType { get; set; }
        string Email1DisplayName { get; set; }
        string BusinessTelephoneNumber { get; set; }
        string Business2TelephoneNumber { get; set; }
        string HomeTelephoneNumber { get; set; }
        string Home2TelephoneNumber { get; set; }
        string OtherTelephoneNumber { get; set; }
        string BusinessFaxNumber { get; set; }
        string HomeFaxNumber { get; set; }
        string OtherFaxNumber { get; set; }
        OlMailingAddress SelectedMailingAddress { get; set; }
        string BusinessAddress { get; set; }
        string BusinessAddressStreet { get; set; }
        string BusinessAddressCity { get; set; }
        string BusinessAddressState { get; set; }
        string BusinessAddressPostalCode { get; set; }
        string BusinessAddressCountry { get; set; }
        string HomeAddress { get; set; }
        string HomeAddressStreet { get; set; }
        string HomeAddressCity { get; set; }
        string HomeAddressState { get; set; }
        string HomeAddressPostalCode { get; set; }
        string HomeAddressCountry { get; set; }
        string OtherAddress { get; set; }
        string OtherAddressStreet { get; set; }
        string OtherAddressCity { get; set; }
        string OtherAddressState { get; set; }
        string OtherAddressPostalCode { get; set; }
        string OtherAddressCountry { get; set; }
        void Save();
    }

    public interface TaskItem
    {
        UserProperties UserProperties { get; }
        string Subject { get; set; }
        string Body { get; set; }
        string Categories { get; set; }
        bool Complete { get; set; }
        DateTime StartDate { get; set; }
        DateTime DueDate { get; set; }
        void Save();
        void Delete();
    }

    public interface NoteItem
    {
    }

    public interface UserProperties : IEnumerable
    {
        object Parent { get; }
        UserProperty Add(string Name, OlUserPropertyType Type, [Optional] object AddToFolderFields, [Optional] object DisplayFormat);
        UserProperty Find(string Name, [Optional] object Custom);
    }

    public interface UserProperty
    {
        object Value { get; set; }
        void Delete();
    }

    /// <summary>
    /// These and NoteItem are declared empty here; in Outlook each of them has members.
    /// </summary>
    public interface Attachment { }
    public interface AttachmentSelection { }
    public interface View { }
    public interface NavigationFolder { }
    public interface NavigationModule { }
    public interface OutlookBarGroup { }
    public interface OutlookBarShortcut { }
    public interface PropertyPages { }
    public interface Search { }
    public interface Store { }
    public interface Account { }
    public interface Reminder { }

    /// <summary>
    /// Outlook numbers these olMailItem 0, olContactItem 2 and olTaskItem 3; here they are 0, 1 and
    /// 2.
    /// </summary>
    public enum OlItemType { olMailItem, olContactItem, olTaskItem }
    /// <summary>
    /// Outlook numbers olFolderContacts 10 and olFolderTasks 13; here they are 0 and 1.
    /// </summary>
    public enum OlDefaultFolders { olFolderContacts, olFolderTasks }
    public enum OlMailingAddress { olNone, olHome, olBusiness, olOther }
    /// <summary>
    /// Outlook numbers olText 1 and olNumber 3; here they are 0 and 1.
    /// </summary>
    public enum OlUserPropertyType { olText, olNumber }
    /// <summary>
    /// Outlook numbers olMSG 3; here it is 0.
    /// </summary>
    public enum OlSaveAsType { olMSG }
    /// <summary>
    /// These four have no members here, unlike Outlook, where each names its values.
    /// </summary>
    public enum OlMouseButton { }
    public enum OlShiftState { }
    public enum OlSyncState { }
    public enum OlContextMenu { }
}
