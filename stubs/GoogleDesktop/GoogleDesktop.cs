// Stand-in for Google Desktop's indexing interop, which cannot be had here: the desktop search
// keeps its registered indexing components and the events they send in two XML files, in the folder
// that the environment variable GOOGLE_DESKTOP_DATA names (else LocalApplicationData\Google Desktop):
//   Components.xml  <Components><Component Guid=".."><Property Name="Title">..</Property>..</Component></Components>
//   Index.xml       <Index><Event Component=".." Schema=".." Flags=".."><Property Name="uri">..</Property>..</Event></Index>
// An event is indexed once per "uri": sending it again replaces the earlier one. Registering a
// component twice fails with 0x80040006, and unregistering or sending for a component that is not
// registered with 0x80040002, as the desktop search answered.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Xml;

namespace Tordezo.Indexing.Engines.Google.Interop
{
    public interface GoogleDesktop
    {
        object CreateEvent(string componentGuid, string schemaName);
    }

    public interface IGoogleDesktopEvent
    {
        void AddProperty(string propertyName, object propertyValue);
        void Send(int eventFlags);
    }

    /// <summary>
    /// A plain class and not the COM object, so creating it needs no desktop search on the machine.
    /// Creating the real interop class fails with a COMException when its COM class is not
    /// registered.
    /// </summary>
    public class GoogleDesktopClass : GoogleDesktop
    {
        public object CreateEvent(string componentGuid, string schemaName)
        {
            return new GoogleDesktopEvent(componentGuid, schemaName);
        }
    }

    /// <summary>
    /// Also a plain class, created with new like any other and with no COM registration behind it.
    /// </summary>
    public class GoogleDesktopIndexingComponentRegisterClass
    {
        public const int AlreadyRegistered = unchecked((int)0x80040006);
        public const int NotRegistered = unchecked((int)0x80040002);

        /// <summary>componentDescription alternates names and values (Title, Description, Icon).</summary>
        public void RegisterIndexingComponent(string componentGuid, object componentDescription)
        {
            XmlDocument components = Store.Load(Store.ComponentsFile, "Components");
            if (Store.FindComponent(components, componentGuid) != null)
                throw new COMException("The component is already registered.", AlreadyRegistered);
            XmlElement component = components.CreateElement("Component");
            component.SetAttribute("Guid", componentGuid);
            var description = (object[])componentDescription;
            for (int i = 0; i + 1 < description.Length; i += 2)
                Store.AddProperty(component, Convert.ToString(description[i], CultureInfo.InvariantCulture), description[i + 1]);
            components.DocumentElement.AppendChild(component);
            Store.Save(components, Store.ComponentsFile);
        }

        public void UnregisterIndexingComponent(string componentGuid)
        {
            XmlDocument components = Store.Load(Store.ComponentsFile, "Components");
            XmlElement component = Store.FindComponent(components, componentGuid);
            if (component == null)
                throw new COMException("The component is not registered.", NotRegistered);
            components.DocumentElement.RemoveChild(component);
            Store.Save(components, Store.ComponentsFile);
        }
    }

    class GoogleDesktopEvent : IGoogleDesktopEvent
    {
        readonly string _component;
        readonly string _schema;
        readonly List<KeyValuePair<string, object>> _properties = new List<KeyValuePair<string, object>>();

        internal GoogleDesktopEvent(string component, string schema)
        {
            _component = component;
            _schema = schema;
        }

        public void AddProperty(string propertyName, object propertyValue)
        {
            _properties.Add(new KeyValuePair<string, object>(propertyName, propertyValue));
        }

        public void Send(int eventFlags)
        {
            if (Store.FindComponent(Store.Load(Store.ComponentsFile, "Components"), _component) == null)
                throw new COMException("The component is not registered.", GoogleDesktopIndexingComponentRegisterClass.NotRegistered);
            XmlDocument index = Store.Load(Store.IndexFile, "Index");
            XmlElement entry = index.CreateElement("Event");
            entry.SetAttribute("Component", _component);
            entry.SetAttribute("Schema", _schema);
            entry.SetAttribute("Flags", eventFlags.ToString(CultureInfo.InvariantCulture));
            string uri = null;
            foreach (var property in _properties)
            {
                Store.AddProperty(entry, property.Key, property.Value);
                if (property.Key == "uri") uri = Convert.ToString(property.Value, CultureInfo.InvariantCulture);
            }
            foreach (XmlElement old in index.DocumentElement.SelectNodes("Event"))
                if (uri != null && old.SelectSingleNode("Property[@Name='uri']") is XmlElement oldUri && oldUri.InnerText == uri)
                    index.DocumentElement.RemoveChild(old);
            index.DocumentElement.AppendChild(entry);
            Store.Save(index, Store.IndexFile);
        }
    }

    static class Store
    {
        static string Folder
        {
            get
            {
                string folder = Environment.GetEnvironmentVariable("GOOGLE_DESKTOP_DATA");
                if (string.IsNullOrEmpty(folder))
                    folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Google Desktop");
                return folder;
            }
        }

        internal static string ComponentsFile { get { return Path.Combine(Folder, "Components.xml"); } }
        internal static string IndexFile { get { return Path.Combine(Folder, "Index.xml"); } }

        internal static XmlDocument Load(string file, string root)
        {
            var document = new XmlDocument();
            if (File.Exists(file))
                document.Load(file);
            else
                document.AppendChild(document.CreateElement(root));
            return document;
        }

        internal static void Save(XmlDocument document, string file)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            document.Save(file);
        }

        internal static XmlElement FindComponent(XmlDocument components, string guid)
        {
            foreach (XmlElement component in components.DocumentElement.SelectNodes("Component"))
                if (string.Equals(component.GetAttribute("Guid"), guid, StringComparison.OrdinalIgnoreCase))
                    return component;
            return null;
        }

        internal static void AddProperty(XmlElement parent, string name, object value)
        {
            XmlElement property = parent.OwnerDocument.CreateElement("Property");
            property.SetAttribute("Name", name);
            property.InnerText = value is DateTime date
                ? XmlConvert.ToString(date, XmlDateTimeSerializationMode.Unspecified)
                : Convert.ToString(value, CultureInfo.InvariantCulture);
            parent.AppendChild(property);
        }
    }
}
