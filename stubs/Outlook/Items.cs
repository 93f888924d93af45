// Outlook stand-in: the folders (mail, contacts, tasks) and their items, each folder kept in a local
// XML file. An item is a set of named values (its properties) plus its user properties; Items.Find
// takes Outlook's filters on either, such as "[FullName]='x'" or
// "[Tordezo.CustomerID] = 5 AND [Tordezo.DbId] = 'guid'".
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;
using System.Xml;
using Microsoft.Office.Interop.Outlook;

namespace Tordezo.Stubs.Outlook
{
    /// <summary>
    /// Keeps each folder's items in memory and in a local XML file, where Outlook keeps them in a
    /// MAPI store. Folder loads that file when it is built and rewrites the whole file on every
    /// item Save or Delete. Each Item holds its properties in a name-to-value dictionary whose
    /// getters supply typed defaults. They are stored as Property elements tagged with the value's
    /// type name and parsed back by that name, and the user properties are stored as UserProperty
    /// elements. Items.Find looks up each filter name among the user properties first, then in that
    /// dictionary, then among the public properties of the item's class.
    /// </summary>
    public sealed class Folder : MAPIFolder
    {
        private readonly FolderItems m_Items;

        public Folder(string name, OlItemType type, string file)
        {
            Name = name;
            DefaultItemType = type;
            File = file;
            m_Items = new FolderItems(this);
            Load();
        }

        public string Name { get; private set; }
        public string File { get; private set; }
        public OlItemType DefaultItemType { get; private set; }
        public Items Items { get { return m_Items; } }
        public List<Item> List { get { return m_Items.List; } }

        // Changes of the items, so that a window showing the folder draws it again.
        public event Action Changed;

        private void Load()
        {
            if (!System.IO.File.Exists(File)) return;
            var doc = new XmlDocument();
            doc.Load(File);
            foreach (XmlElement element in doc.DocumentElement.SelectNodes("Item"))
            {
                Item item = Item.Create(this, DefaultItemType);
                item.Load(element);
                List.Add(item);
            }
        }

        public void Save()
        {
            var doc = new XmlDocument();
            XmlElement root = doc.CreateElement("Folder");
            root.SetAttribute("Name", Name);
            doc.AppendChild(root);
            foreach (Item item in List) root.AppendChild(item.Store(doc));
            Directory.CreateDirectory(Path.GetDirectoryName(File));
            doc.Save(File);
            if (Changed != null) Changed();
        }
    }

    public sealed class FolderItems : Items
    {
        private readonly Folder m_Folder;
        internal readonly List<Item> List = new List<Item>();

        internal FolderItems(Folder folder)
        {
            m_Folder = folder;
        }

        public int Count { get { return List.Count; } }

        // A new item of the folder's type (or of the type given); it joins the folder when saved.
        public object Add(object Type)
        {
            // Outlook's Add also takes a message class string, for a custom form, as its type.
            // Here any argument that is not an OlItemType, a string included, gives an item of the
            // folder's default type.
            OlItemType type = Type is OlItemType ? (OlItemType)Type : m_Folder.DefaultItemType;
            return Item.Create(m_Folder, type);
        }

        public object Find(string Filter)
        {
            // Only clauses of the form "[name] = value", joined by AND, are read here, while
            // Outlook's filters also take OR, NOT and the comparison operators. Any other clause
            // throws ArgumentException here, and of the items that match, the first in list order
            // is returned.
            var clauses = new List<KeyValuePair<string, string>>();
            foreach (string clause in Regex.Split(Filter, @"\s+AND\s+", RegexOptions.IgnoreCase))
            {
                Match m = Regex.Match(clause.Trim(), @"^\[([^\]]+)\]\s*=\s*(.+)$");
                if (!m.Success) throw new ArgumentException("Filter not understood: " + Filter);
                clauses.Add(new KeyValuePair<string, string>(m.Groups[1].Value, m.Groups[2].Value.Trim()));
            }
            foreach (Item item in List)
            {
                if (clauses.TrueForAll(c => item.Matches(c.Key, c.Value))) return item;
            }
            return null;
        }

        public IEnumerator GetEnumerator()
        {
            return List.ToArray().GetEnumerator();
        }
    }

    public abstract class Item
    {
        public static readonly DateTime NoDate = new DateTime(4501, 1, 1);

        private readonly Dictionary<string, object> m_Values = new Dictionary<string, object>();
        private readonly Properties m_UserProperties;
        private readonly EventSource m_Events = new EventSource("Microsoft.Office.Interop.Outlook.ItemEvents_10_EventProvider");

        protected Item(Folder folder)
        {
            Folder = folder;
            m_UserProperties = new Properties(this);
        }

        internal static Item Create(Folder folder, OlItemType type)
        {
            // Only contacts and tasks have their own classes here. Any other type, an appointment
            // or a note included, gives a Mail, where Outlook makes an item of the type asked for.
            switch (type)
            {
                case OlItemType.olContactItem: return new Contact(folder);
                case OlItemType.olTaskItem: return new Task(folder);
                default: return new Mail(folder);
            }
        }

        public Folder Folder { get; private set; }
        public string EntryID { get; private set; }
        public bool Saved { get; private set; }
        public UserProperties UserProperties { get { return m_UserProperties; } }
        internal EventSource Events { get { return m_Events; } }

        // The text shown for the item in the folder's list.
        public abstract string Title { get; }

        protected T Get<T>(string name, T missing)
        {
            object value;
            return m_Values.TryGetValue(name, out value) ? (T)value : missing;
        }

        protected void Set(string name, object value)
        {
            m_Values[name] = value;
            Saved = false;
        }

        public void Save()
        {
            if (EntryID == null)
            {
                EntryID = Guid.NewGuid().ToString("N");
                Folder.List.Add(this);
            }
            Saved = true;
            Folder.Save();
        }

        public void Delete()
        {
            Folder.List.Remove(this);
            Folder.Save();
        }

        internal bool Matches(string name, string literal)
        {
            object value;
            UserProperty property = m_UserProperties.Find(name, null);
            if (property != null)
                value = property.Value;
            else if (!m_Values.TryGetValue(name, out value))
                value = GetType().GetProperty(name) == null ? null : GetType().GetProperty(name).GetValue(this, null);

            if (literal.StartsWith("'") || literal.StartsWith("\""))
            {
                string text = literal.Substring(1, literal.Length - 2).Replace("''", "'");
                return value != null && string.Equals(Convert.ToString(value, CultureInfo.InvariantCulture), text, StringComparison.OrdinalIgnoreCase);
            }
            double number, actual;
            return value != null
                && double.TryParse(literal, NumberStyles.Float, CultureInfo.InvariantCulture, out number)
                && double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out actual)
                && number == actual;
        }

        // The window of the item: the user opening and closing it.
        public void RaiseOpen()
        {
            bool cancel = false;
            m_Events.Raise<ItemEvents_10>(s => s.Open(ref cancel));
        }

        public void RaiseClose()
        {
            bool cancel = false;
            m_Events.Raise<ItemEvents_10>(s => s.Close(ref cancel));
        }

        internal void Load(XmlElement element)
        {
            EntryID = element.GetAttribute("EntryID");
            foreach (XmlElement value in element.SelectNodes("Property"))
                m_Values[value.GetAttribute("Name")] = Parse(value.GetAttribute("Type"), value.InnerText);
            foreach (XmlElement value in element.SelectNodes("UserProperty"))
            {
                var property = (Property)m_UserProperties.Add(value.GetAttribute("Name"), (OlUserPropertyType)Enum.Parse(typeof(OlUserPropertyType), value.GetAttribute("Type")), null, null);
                property.Value = value.InnerText;
            }
            Saved = true;
        }

        internal XmlElement Store(XmlDocument doc)
        {
            XmlElement element = doc.CreateElement("Item");
            element.SetAttribute("EntryID", EntryID);
            foreach (KeyValuePair<string, object> pair in m_Values)
            {
                if (pair.Value == null) continue;
                XmlElement value = doc.CreateElement("Property");
                value.SetAttribute("Name", pair.Key);
                value.SetAttribute("Type", pair.Value.GetType().Name);
                value.InnerText = pair.Value is DateTime ? ((DateTime)pair.Value).ToString("o") : Convert.ToString(pair.Value, CultureInfo.InvariantCulture);
                element.AppendChild(value);
            }
            foreach (Property property in m_UserProperties.List)
            {
                XmlElement value = doc.CreateElement("UserProperty");
                value.SetAttribute("Name", property.Name);
                value.SetAttribute("Type", property.Type.ToString());
                value.InnerText = Convert.ToString(property.Value, CultureInfo.InvariantCulture);
                element.AppendChild(value);
            }
            return element;
        }

        private static object Parse(string type, string text)
        {
            switch (type)
            {
                case "DateTime": return DateTime.Parse(text, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind);
                case "Boolean": return bool.Parse(text);
                case "OlMailingAddress": return Enum.Parse(typeof(OlMailingAddress), text);
                default: return text;
            }
        }

        // The item's events (ItemEvents_10), through 018's provider.
        private ItemEvents_10_Event P { get { return m_Events.Provider<ItemEvents_10_Event>(); } }
        public event ItemEvents_10_OpenEventHandler Open { add { P.Open += value; } remove { EventSource.Remove(() => P.Open -= value); } }
        public event ItemEvents_10_CustomActionEventHandler CustomAction { add { P.CustomAction += value; } remove { EventSource.Remove(() => P.CustomAction -= value); } }
        public event ItemEvents_10_CustomPropertyChangeEventHandler CustomPropertyChange { add { P.CustomPropertyChange += value; } remove { EventSource.Remove(() => P.CustomPropertyChange -= value); } }
        public event ItemEvents_10_ForwardEventHandler Forward { add { P.Forward += value; } remove { EventSource.Remove(() => P.Forward -= value); } }
        public event ItemEvents_10_CloseEventHandler Close { add { P.Close += value; } remove { EventSource.Remove(() => P.Close -= value); } }
        public event ItemEvents_10_PropertyChangeEventHandler PropertyChange { add { P.PropertyChange += value; } remove { EventSource.Remove(() => P.PropertyChange -= value); } }
        public event ItemEvents_10_ReadEventHandler Read { add { P.Read += value; } remove { EventSource.Remove(() => P.Read -= value); } }
        public event ItemEvents_10_ReplyEventHandler Reply { add { P.Reply += value; } remove { EventSource.Remove(() => P.Reply -= value); } }
        public event ItemEvents_10_ReplyAllEventHandler ReplyAll { add { P.ReplyAll += value; } remove { EventSource.Remove(() => P.ReplyAll -= value); } }
        public event ItemEvents_10_SendEventHandler Send { add { P.Send += value; } remove { EventSource.Remove(() => P.Send -= value); } }
        public event ItemEvents_10_WriteEventHandler Write { add { P.Write += value; } remove { EventSource.Remove(() => P.Write -= value); } }
        public event ItemEvents_10_BeforeCheckNamesEventHandler BeforeCheckNames { add { P.BeforeCheckNames += value; } remove { EventSource.Remove(() => P.BeforeCheckNames -= value); } }
        public event ItemEvents_10_AttachmentAddEventHandler AttachmentAdd { add { P.AttachmentAdd += value; } remove { EventSource.Remove(() => P.AttachmentAdd -= value); } }
        public event ItemEvents_10_AttachmentReadEventHandler AttachmentRead { add { P.AttachmentRead += value; } remove { EventSource.Remove(() => P.AttachmentRead -= value); } }
        public event ItemEvents_10_BeforeAttachmentSaveEventHandler BeforeAttachmentSave { add { P.BeforeAttachmentSave += value; } remove { EventSource.Remove(() => P.BeforeAttachmentSave -= value); } }
        public event ItemEvents_10_BeforeDeleteEventHandler BeforeDelete { add { P.BeforeDelete += value; } remove { EventSource.Remove(() => P.BeforeDelete -= value); } }
        public event ItemEvents_10_AttachmentRemoveEventHandler AttachmentRemove { add { P.AttachmentRemove += value; } remove { EventSource.Remove(() => P.AttachmentRemove -= value); } }
        public event ItemEvents_10_BeforeAttachmentAddEventHandler BeforeAttachmentAdd { add { P.BeforeAttachmentAdd += value; } remove { EventSource.Remove(() => P.BeforeAttachmentAdd -= value); } }
        public event ItemEvents_10_BeforeAttachmentPreviewEventHandler BeforeAttachmentPreview { add { P.BeforeAttachmentPreview += value; } remove { EventSource.Remove(() => P.BeforeAttachmentPreview -= value); } }
        public event ItemEvents_10_BeforeAttachmentReadEventHandler BeforeAttachmentRead { add { P.BeforeAttachmentRead += value; } remove { EventSource.Remove(() => P.BeforeAttachmentRead -= value); } }
        public event ItemEvents_10_BeforeAttachmentWriteToTempFileEventHandler BeforeAttachmentWriteToTempFile { add { P.BeforeAttachmentWriteToTempFile += value; } remove { EventSource.Remove(() => P.BeforeAttachmentWriteToTempFile -= value); } }
        public event ItemEvents_10_UnloadEventHandler Unload { add { P.Unload += value; } remove { EventSource.Remove(() => P.Unload -= value); } }
        public event ItemEvents_10_BeforeAutoSaveEventHandler BeforeAutoSave { add { P.BeforeAutoSave += value; } remove { EventSource.Remove(() => P.BeforeAutoSave -= value); } }
        public event ItemEvents_10_BeforeReadEventHandler BeforeRead { add { P.BeforeRead += value; } remove { EventSource.Remove(() => P.BeforeRead -= value); } }
        public event ItemEvents_10_AfterWriteEventHandler AfterWrite { add { P.AfterWrite += value; } remove { EventSource.Remove(() => P.AfterWrite -= value); } }
    }

    public sealed class Mail : Item, MailItem
    {
        internal Mail(Folder folder) : base(folder) { }

        public override string Title { get { return SenderName + " - " + Subject; } }

        public string Subject { get { return Get(nameof(Subject), ""); } set { Set(nameof(Subject), value); } }
        public string SenderName { get { return Get(nameof(SenderName), ""); } set { Set(nameof(SenderName), value); } }
        public string To { get { return Get(nameof(To), ""); } set { Set(nameof(To), value); } }
        public string Body { get { return Get(nameof(Body), ""); } set { Set(nameof(Body), value); } }
        public DateTime ReceivedTime { get { return Get(nameof(ReceivedTime), NoDate); } set { Set(nameof(ReceivedTime), value); } }

        // The mail as a file (olMSG): its header fields, then its text.
        public void SaveAs(string Path, object Type)
        {
            // The Type argument is ignored, and a plain-text file of header lines and body is
            // written whatever format it names. Outlook writes a real .msg file for olMSG and
            // other formats for other types.
            System.IO.File.WriteAllText(Path, string.Format(CultureInfo.InvariantCulture,
                "From: {0}\r\nTo: {1}\r\nSubject: {2}\r\nDate: {3:r}\r\n\r\n{4}", SenderName, To, Subject, ReceivedTime, Body));
        }
    }

    public sealed class Contact : Item, ContactItem
    {
        internal Contact(Folder folder) : base(folder) { }

        public override string Title { get { return FileAs; } }

        public string FileAs { get { return Get(nameof(FileAs), FullName != "" ? FullName : CompanyName); } set { Set(nameof(FileAs), value); } }
        public string FullName { get { return Get(nameof(FullName), ""); } set { Set(nameof(FullName), value); } }
        public string FirstName { get { return Get(nameof(FirstName), ""); } set { Set(nameof(FirstName), value); } }
        public string MiddleName { get { return Get(nameof(MiddleName), ""); } set { Set(nameof(MiddleName), value); } }
        public string LastName { get { return Get(nameof(LastName), ""); } set { Set(nameof(LastName), value); } }
        public string NickName { get { return Get(nameof(NickName), ""); } set { Set(nameof(NickName), value); } }
        public string CompanyName { get { return Get(nameof(CompanyName), ""); } set { Set(nameof(CompanyName), value); } }
        public string JobTitle { get { return Get(nameof(JobTitle), ""); } set { Set(nameof(JobTitle), value); } }
        public string ManagerName { get { return Get(nameof(ManagerName), ""); } set { Set(nameof(ManagerName), value); } }
        public string CustomerID { get { return Get(nameof(CustomerID), ""); } set { Set(nameof(CustomerID), value); } }
        public string Categories { get { return Get(nameof(Categories), ""); } set { Set(nameof(Categories), value); } }
        public string Language { get { return Get(nameof(Language), ""); } set { Set(nameof(Language), value); } }
        public string Body { get { return Get(nameof(Body), ""); } set { Set(nameof(Body), value); } }
        public DateTime Birthday { get { return Get(nameof(Birthday), NoDate); } set { Set(nameof(Birthday), value); } }
        public string WebPage { get { return Get(nameof(WebPage), ""); } set { Set(nameof(WebPage), value); } }
        public string BusinessHomePage { get { return Get(nameof(BusinessHomePage), ""); } set { Set(nameof(BusinessHomePage), value); } }
        // Outlook records an address it is given as an internet (SMTP) address.
        // An address kept with no type (as a Contacts.xml written by hand has it) is an Internet (SMTP) one.
        public string Email1Address { get { return Get(nameof(Email1Address), ""); } set { Set(nameof(Email1Address), value); Email1AddressType = "SMTP"; } }
        public string Email1AddressType { get { return Get(nameof(Email1AddressType), Email1Address != "" ? "SMTP" : ""); } set { Set(nameof(Email1AddressType), value); } }
        public string Email1DisplayName { get { return Get(nameof(Email1DisplayName), ""); } set { Set(nameof(Email1DisplayName), value); } }
        public string BusinessTelephoneNumber { get { return Get(nameof(BusinessTelephoneNumber), ""); } set { Set(nameof(BusinessTelephoneNumber), value); } }
        public string Business2TelephoneNumber { get { return Get(nameof(Business2TelephoneNumber), ""); } set { Set(nameof(Business2TelephoneNumber), value); } }
        public string HomeTelephoneNumber { get { return Get(nameof(HomeTelephoneNumber), ""); } set { Set(nameof(HomeTelephoneNumber), value); } }
        public string Home2TelephoneNumber { get { return Get(nameof(Home2TelephoneNumber), ""); } set { Set(nameof(Home2TelephoneNumber), value); } }
        public string OtherTelephoneNumber { get { return Get(nameof(OtherTelephoneNumber), ""); } set { Set(nameof(OtherTelephoneNumber), value); } }
        public string BusinessFaxNumber { get { return Get(nameof(BusinessFaxNumber), ""); } set { Set(nameof(BusinessFaxNumber), value); } }
        public string HomeFaxNumber { get { return Get(nameof(HomeFaxNumber), ""); } set { Set(nameof(HomeFaxNumber), value); } }
        public string OtherFaxNumber { get { return Get(nameof(OtherFaxNumber), ""); } set { Set(nameof(OtherFaxNumber), value); } }
        public OlMailingAddress SelectedMailingAddress { get { return Get(nameof(SelectedMailingAddress), OlMailingAddress.olNone); } set { Set(nameof(SelectedMailingAddress), value); } }
        public string BusinessAddress { get { return Get(nameof(BusinessAddress), ""); } set { Set(nameof(BusinessAddress), value); } }
        public string BusinessAddressStreet { get { return Get(nameof(BusinessAddressStreet), ""); } set { Set(nameof(BusinessAddressStreet), value); } }
        public string BusinessAddressCity { get { return Get(nameof(BusinessAddressCity), ""); } set { Set(nameof(BusinessAddressCity), value); } }
        public string BusinessAddressState { get { return Get(nameof(BusinessAddressState), ""); } set { Set(nameof(BusinessAddressState), value); } }
        public string BusinessAddressPostalCode { get { return Get(nameof(BusinessAddressPostalCode), ""); } set { Set(nameof(BusinessAddressPostalCode), value); } }
        public string BusinessAddressCountry { get { return Get(nameof(BusinessAddressCountry), ""); } set { Set(nameof(BusinessAddressCountry), value); } }
        public string HomeAddress { get { return Get(nameof(HomeAddress), ""); } set { Set(nameof(HomeAddress), value); } }
        public string HomeAddressStreet { get { return Get(nameof(HomeAddressStreet), ""); } set { Set(nameof(HomeAddressStreet), value); } }
        public string HomeAddressCity { get { return Get(nameof(HomeAddressCity), ""); } set { Set(nameof(HomeAddressCity), value); } }
        public string HomeAddressState { get { return Get(nameof(HomeAddressState), ""); } set { Set(nameof(HomeAddressState), value); } }
        public string HomeAddressPostalCode { get { return Get(nameof(HomeAddressPostalCode), ""); } set { Set(nameof(HomeAddressPostalCode), value); } }
        public string HomeAddressCountry { get { return Get(nameof(HomeAddressCountry), ""); } set { Set(nameof(HomeAddressCountry), value); } }
        public string OtherAddress { get { return Get(nameof(OtherAddress), ""); } set { Set(nameof(OtherAddress), value); } }
        public string OtherAddressStreet { get { return Get(nameof(OtherAddressStreet), ""); } set { Set(nameof(OtherAddressStreet), value); } }
        public string OtherAddressCity { get { return Get(nameof(OtherAddressCity), ""); } set { Set(nameof(OtherAddressCity), value); } }
        public string OtherAddressState { get { return Get(nameof(OtherAddressState), ""); } set { Set(nameof(OtherAddressState), value); } }
        public string OtherAddressPostalCode { get { return Get(nameof(OtherAddressPostalCode), ""); } set { Set(nameof(OtherAddressPostalCode), value); } }
        public string OtherAddressCountry { get { return Get(nameof(OtherAddressCountry), ""); } set { Set(nameof(OtherAddressCountry), value); } }
    }

    public sealed class Task : Item, TaskItem
    {
        internal Task(Folder folder) : base(folder) { }

        public override string Title { get { return (Complete ? "[x] " : "[ ] ") + Subject; } }

        public string Subject { get { return Get(nameof(Subject), ""); } set { Set(nameof(Subject), value); } }
        public string Body { get { return Get(nameof(Body), ""); } set { Set(nameof(Body), value); } }
        public string Categories { get { return Get(nameof(Categories), ""); } set { Set(nameof(Categories), value); } }
        public bool Complete { get { return Get(nameof(Complete), false); } set { Set(nameof(Complete), value); } }
        public DateTime StartDate { get { return Get(nameof(StartDate), NoDate); } set { Set(nameof(StartDate), value); } }
        public DateTime DueDate { get { return Get(nameof(DueDate), NoDate); } set { Set(nameof(DueDate), value); } }
    }

    public sealed class Properties : UserProperties
    {
        internal readonly List<Property> List = new List<Property>();

        internal Properties(Item parent)
        {
            Parent = parent;
        }

        public object Parent { get; private set; }

        /// <summary>
        /// AddToFolderFields and DisplayFormat are ignored in this stub. In Outlook they can add
        /// the property to the folder's fields and set the format it is shown in.
        /// </summary>
        public UserProperty Add(string Name, OlUserPropertyType Type, object AddToFolderFields, object DisplayFormat)
        {
            var property = (Property)Find(Name, null);
            if (property == null)
            {
                property = new Property(this, Name, Type);
                List.Add(property);
            }
            return property;
        }

        public UserProperty Find(string Name, object Custom)
        {
            return List.Find(p => string.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase));
        }

        public IEnumerator GetEnumerator()
        {
            return List.ToArray().GetEnumerator();
        }
    }

    public sealed class Property : UserProperty
    {
        private readonly Properties m_Owner;
        private object m_Value;

        internal Property(Properties owner, string name, OlUserPropertyType type)
        {
            m_Owner = owner;
            Name = name;
            Type = type;
        }

        public string Name { get; private set; }
        public OlUserPropertyType Type { get; private set; }

        // A number property keeps a number, as Outlook converts what it is given.
        public object Value
        {
            get { return m_Value; }
            set
            {
                double number;
                if (Type == OlUserPropertyType.olNumber && value != null && !(value is double)
                    && double.TryParse(Convert.ToString(value, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out number))
                    m_Value = number;
                else
                    m_Value = value;
            }
        }

        public void Delete()
        {
            m_Owner.List.Remove(this);
        }
    }
}
