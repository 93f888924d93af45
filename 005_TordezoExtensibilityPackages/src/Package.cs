/*
 * Represents an installable package: its descriptive attributes, its developer, free-form
 * name/value attributes, pre- and post-process actions and components. All of these are loaded
 * from and saved to a compressed XML file through the IXmlSerializable pair. Signing compares a
 * stored encrypted hash with one recomputed by serializing the package without its Data element,
 * then hashing and encrypting that text. ProcessComponents runs the pre-process actions, then the
 * components in a fixed type order, then the post-process actions, and reports progress through
 * events. Serializing can fill in a missing developer and ask a web service for the developer's
 * module prefix.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Xml;
using Tordezo.Core;
using Tordezo.Foundation.Security;
using Tordezo.Foundation;
using System.Runtime.InteropServices;

namespace Tordezo.Extensibility.Packages
{
    public sealed class Package : IXmlSerializable
    {
        #region Events & delegates
        /// <summary>
        /// Raised through ComponentProgress with the component that reported progress and its
        /// percentage.
        /// </summary>
        public delegate void ComponentProgressDelegate(Component component, int percent);
        /// <summary>
        /// Carries the overall percentage, from 0 to 100, of components with an action that have
        /// finished processing.
        /// </summary>
        public delegate void PackageProgressDelegate(int percent);
        /// <summary>
        /// Receives each pre- or post-process action right after its Execute returns.
        /// </summary>
        public delegate void ActionCompleteDelegate(Action action);

        /// <summary>
        /// Signaled to indicate the progress of the component processing
        /// </summary>
        public event ComponentProgressDelegate        ComponentProgress;

        /// <summary>
        /// Signaled to indicate the progress of the package processing
        /// </summary>
        public event PackageProgressDelegate          PackageProgress;

        /// <summary>
        /// Signaled when an action has processed successfully
        /// </summary>
        public event ActionCompleteDelegate           ActionComplete;
        #endregion

        #region Constant declarations
        /// <summary>
        /// Key passed to EncryptData in GetPackageEncryptedHashData, so the recomputed signature
        /// depends on it as well as on the serialized XML.
        /// </summary>
        private const string                          HashCryptKey               = "{HASH-CRYPT-KEY-PLACEHOLDER}";
        #endregion

        #region Variable declarations
        /// <summary>
        /// Empty until the ID getter generates a GUID or a value is read from XML or assigned.
        /// </summary>
        private string                                _id;
        private string                                _name;
        private string                                _abstract;
        private string                                _details;
        private string                                _version;
        private string                                _lcidhex;
        private Components                            _components                = new Components();
        /// <summary>
        /// Null until it is read from a Developer element, or until the Developer getter or
        /// XmlSerialize fills it from licensing data.
        /// </summary>
        private EvmeVio.IAddonDeveloper              _developer;
        /// <summary>
        /// Set true at the start of ProcessComponents and back to false after the post-process
        /// actions have run.
        /// </summary>
        private bool                                  _processing                = false;
        private Actions                               _preProcessActions         = new Actions();
        private Actions                               _postProcessActions        = new Actions();
        /// <summary>
        /// Text of the Data element, which is the stored signature that Signed compares against a
        /// recomputed value.
        /// </summary>
        private string                                _encryptedHashData;
        /// <summary>
        /// Filled from Attribute elements, keyed by their name attribute; when a name repeats, the
        /// last element wins.
        /// </summary>
        private Dictionary<string, string>            _attributes                = new Dictionary<string, string>();
        /// <summary>
        /// True only while GetPackageEncryptedHashData serializes, so the Data element is left out
        /// of the text being hashed.
        /// </summary>
        private bool                                  _ignoreHashData            = false;
        private string                                _frameworkVersion;
        private string                                _frameworkMinVersion;
        #endregion

        #region Constructor & destructor
        public Package()
        {
        }

        /// <summary>
        /// The boolean from Load is not kept; problems show up only as exceptions from reading or
        /// parsing the file.
        /// </summary>
        public Package(string path)
        {
            Load(path);
        }
        #endregion

        #region IXmlSerializable implementation

        /// <summary>
        /// Attributes are matched by exact name and unknown ones are ignored. Fields whose
        /// attribute or element is missing keep their earlier values, because only the attribute
        /// dictionary and the component list are reset here.
        /// </summary>
        void IXmlSerializable.XmlDeserialize(XmlElement element)
        {
            IXmlSerializable serializer = null;
            
            _attributes.Clear();
            
            foreach(XmlAttribute attribute in element.Attributes)
            {
                switch (attribute.Name)
                {
                    case "id":
                        _id                                       = Convert.ToString(attribute.Value);
                        break;
                    case "name":
                        _name                                     = Convert.ToString(attribute.Value);
                        break;
                    case "abstract":
                        _abstract                                 = Convert.ToString(attribute.Value);
                        break;
                    case "details":
                        _details                                  = Convert.ToString(attribute.Value);
                        break;
                    case "version":
                        _version                                  = Convert.ToString(attribute.Value);
                        break;
                    case "lcidhex":
                        _lcidhex                                  = Convert.ToString(attribute.Value);
                        break;
                    case "frameworkversion":
                        _frameworkVersion                                 = Convert.ToString(attribute.Value);
                        break;
                    case "frameworkminversion":
                        _frameworkMinVersion                                 = Convert.ToString(attribute.Value);
                        break;
                }
            }
            // A fresh list is created, so a document without a Components element leaves the
            // package empty, and a Components reference taken earlier through the property no
            // longer belongs to this package.
            _components = new Components();

            // Each child node is cast to XmlElement, so the root is expected to contain only
            // element children.
            foreach (XmlElement childnode in element.ChildNodes)
            {
                switch (childnode.Name)
                {
                    case "Components":
                        serializer = _components;
                        serializer.XmlDeserialize(childnode);
                        break;
                    case "Developer":
                        // A new developer object is loaded from the node, replacing any previous
                        // one.
                        _developer = new PelvaTix.CAddonDeveloperClass();
                        LormeVio.IXMLSerializable serializerobj = _developer;
                        Tordezo.Foundation.Utils.LoadSerializerFromNode(childnode, serializerobj);
                        break;
                    case "Data":
                        _encryptedHashData=childnode.InnerText;
                        break;
                    case "Attribute":
                        // The Attribute element must carry a name attribute; GetNamedItem returns
                        // null otherwise and reading Value throws.
                        _attributes[childnode.Attributes.GetNamedItem("name").Value]=childnode.InnerText;
                        break;
                    case "PreProcessActions":
                        serializer = _preProcessActions;
                        serializer.XmlDeserialize(childnode);
                        break;
                    case "PostProcessActions":
                        serializer = _postProcessActions;
                        serializer.XmlDeserialize(childnode);
                        break;
                }
            }
            
        }
        
        /// <summary>
        /// Writes the attributes, then Developer, the Attribute elements, PreProcessActions,
        /// PostProcessActions, Components and finally Data. The signature hashes this exact output,
        /// so any change to what is written or to its order makes previously stored Data values
        /// stop matching, and Signed returns false for them.
        /// </summary>
        XmlElement IXmlSerializable.XmlSerialize(XmlElement element)
        {
            XmlElement childnode;
            bool addon                                            = false;
            string moduleID                                          = string.Empty;
            IXmlSerializable serializer = null;

            // Goes through the ID property, so serializing a package without an id creates one and
            // keeps it.
            element.SetAttribute("id", ID);
            element.SetAttribute("version", _version);
            element.SetAttribute("lcidhex", _lcidhex);
            element.SetAttribute("name", _name);
            element.SetAttribute("abstract", _abstract);
            element.SetAttribute("details", _details);
            element.SetAttribute("frameworkversion", _frameworkVersion);
            element.SetAttribute("frameworkminversion", _frameworkMinVersion);
            
            // If licensing data cannot be obtained, addon stays false and no Developer element is
            // written.
            if (_developer == null)
            {
                addon                                  = Utils.GetDeveloperData(ref _developer);
            }
            else
            {
                addon = true;
            }

            if (addon == true)
            {
              // The prefix is refreshed when it is empty or does not start with the developer
              // code. For example, with DevCode "AB" the prefix "AB01" is kept, while "XY01"
              // triggers a web service call. Because Signed also serializes, checking a signature
              // can call the service and change the prefix.
              if (string.IsNullOrEmpty(_developer.DevPrefix) || (_developer.DevPrefix.StartsWith(_developer.DevCode) == false ))
              {
                // The prefix changes only on Success; otherwise the old value stays.
                if (Utils.RetrieveModuleID(_developer.DevCode, _name, ref moduleID) == Utils.ServiceResult.Success)
                {
                  _developer.DevPrefix                         = moduleID;
                }
              }

              // The developer serializes itself through MSXML, so it is written under an Auto
              // wrapper in a separate MSXML document first.
              MSXML2.IXMLDOMDocument2 xmlDocument = Instances.Application.Utils.CreateXMLDocument();
              xmlDocument.appendChild(xmlDocument.createElement("Auto"));
              MSXML2.IXMLDOMElement node = (MSXML2.IXMLDOMElement)xmlDocument.documentElement.appendChild(xmlDocument.createElement("Developer"));
              LormeVio.IXMLSerializable serializerObj = _developer;
              xmlDocument.documentElement.appendChild(serializerObj.XMLSerialize(ref node));

              childnode = element.OwnerDocument.CreateElement("Auto");
              // The MSXML node's markup is parsed into a throwaway Auto element of the package
              // document; its first child, the Developer element, is then moved into the package
              // element.
              childnode.InnerXml                                = node.xml;
              element.AppendChild(childnode.FirstChild);
            }

            foreach(string attributeName in _attributes.Keys)
            {
                childnode = element.OwnerDocument.CreateElement("Attribute");
                childnode.SetAttribute("name", attributeName);
                childnode.InnerText=_attributes[attributeName];
                element.AppendChild(childnode);
            }
            
            childnode = element.OwnerDocument.CreateElement("PreProcessActions");
            serializer = _preProcessActions;
            element.AppendChild(serializer.XmlSerialize(childnode));

            childnode = element.OwnerDocument.CreateElement("PostProcessActions");
            serializer = _postProcessActions;
            element.AppendChild(serializer.XmlSerialize(childnode));

            childnode = element.OwnerDocument.CreateElement("Components");
            serializer                                          = _components;
            element.AppendChild(serializer.XmlSerialize(childnode));

            // Data is written only for a real save, never while the hash is being computed, and
            // only when a stored signature exists.
            if (_ignoreHashData == false && string.IsNullOrEmpty(_encryptedHashData) == false)
            {
                childnode = element.OwnerDocument.CreateElement("Data");
                childnode.InnerText                             = _encryptedHashData;
                element.AppendChild(childnode);
            }
            
            return element;
        }
        #endregion

        #region Public properties
        /// <summary>
        /// The lazily created id is an uppercase GUID in braces, such as
        /// {3F2504E0-4F89-11D3-9A0C-0305E82C3301}, and it is kept once it has been generated.
        /// </summary>
        public string ID
        {
            get
            {
                if (string.IsNullOrEmpty(_id) == true)
                    _id = System.Guid.NewGuid().ToString("b").ToUpper();

                return _id;
            }

            set
            {
                _id                                               = value;
            }
        }

        public string Name
        {
            get
            {
                return _name;
            }

            set
            {
                _name                                             = value;
            }
        }

        public string Abstract
        {
            get
            {
                return _abstract;
            }

            set
            {
                _abstract                                         = value;
            }
        }

        public string Details
        {
            get
            {
                return _details;
            }

            set
            {
                _details                                          = value;
            }
        }

        public string Version
        {
            get
            {
                return _version;
            }

            set
            {
                _version                                          = value;
            }
        }

        public string FrameworkVersion
        {
            get
            {
                return _frameworkVersion;
            }

            set
            {
                _frameworkVersion=value;
            }
        }

        public string FrameworkMinVersion
        {
            get
            {
                return _frameworkMinVersion;
            }

            set
            {
                _frameworkMinVersion = value;
            }
        }

        public string LCIDHex
        {
            get
            {
                return _lcidhex;
            }

            set
            {
                _lcidhex                                          = value;
            }
        }

        /// <summary>
        /// Never returns null. When licensing data is unavailable, it creates an empty developer,
        /// which XmlSerialize then treats as present and writes out.
        /// </summary>
        public EvmeVio.IAddonDeveloper Developer
        {
            get
            {
                if (_developer == null)
                    if (Utils.GetDeveloperData(ref _developer) == false)
                        _developer = new PelvaTix.CAddonDeveloperClass();

                return _developer;
            }
        }

        public Components Components
        {
            get
            {
                return _components;
            }

            set
            {
                _components                                       = value;
            }
        }

        public Actions PreProcessActions
        {
            get
            {
                return _preProcessActions;
            }

            set
            {
                _preProcessActions                                = value;
            }
        }

        public Actions PostProcessActions
        {
            get
            {
                return _postProcessActions;
            }

            set
            {
                _postProcessActions                               = value;
            }
        }

        /// <summary>
        /// Gives the live dictionary, with no setter; changes to it go straight into the next
        /// serialization and therefore into the signature.
        /// </summary>
        public System.Collections.Generic.Dictionary<string, string> Attributes
        {
            get
            {
                return _attributes;
            }
        }
        
        public bool Processing
        {
            get
            {
                return _processing;
            }
        }

        /// <summary>
        /// False when there is no stored Data. Otherwise it reserializes the whole package, which
        /// can contact the module service, and compares the encrypted hash string exactly.
        /// </summary>
        public bool Signed
        {
            get
            {
                if (string.IsNullOrEmpty(_encryptedHashData) == true)
                    return false;

                return GetPackageEncryptedHashData() == _encryptedHashData;
            }
        }
        #endregion

        #region Private methods
        /// <summary>
        /// Serializes a copy into a new document whose root is Package, hashes its text with CR and
        /// LF removed, reads the hash bytes as UTF-16 text and encrypts that text with
        /// HashCryptKey.
        /// </summary>
        private string GetPackageEncryptedHashData()
        {
            NorriTo.CEncrypt encrypt = new NorriTo.CEncryptClass();
            NorriTo.CHash hash = new NorriTo.CHashClass();
            XmlDocument document = new XmlDocument();
            XmlNode root = document.CreateElement("Package");
            document.AppendChild(root);

            _ignoreHashData = true;
            
            ((IXmlSerializable)this).XmlSerialize(document.DocumentElement);

            _ignoreHashData = false;
            
            // Removing CR and LF means values that differ only in line breaks give the same
            // signature.
            string result = encrypt.EncryptData(Encoding.Unicode.GetString(hash.HashText(document.OuterXml.Replace("\r", string.Empty).Replace("\n", string.Empty))), Package.HashCryptKey, false, true);

            // Releases the COM objects right away instead of waiting for finalization.
            if (Marshal.IsComObject(encrypt)) Marshal.ReleaseComObject(encrypt);
            if (Marshal.IsComObject(hash)) Marshal.ReleaseComObject(hash);

            return result;
        }
        #endregion

        #region Public methods
        /// <summary>
        /// Fills the package from the root element whatever its name; malformed or empty XML makes
        /// LoadXml throw instead of returning false.
        /// </summary>
        public bool Deserialize(string data)
        {
            XmlDocument document                                  = new XmlDocument();
            document.LoadXml(data);

            if (document.DocumentElement == null)
                return false;

            ((IXmlSerializable)this).XmlDeserialize(document.DocumentElement);

            return true;
        }

        /// <summary>
        /// Reads the text of a compressed package file through the COM utility and then parses it
        /// like Deserialize.
        /// </summary>
        public bool Load(string path)
        {
            LormeVio.CUtils utils                                = new LormeVio.CUtilsClass();
            string data = utils.GetCompressedFileText(path, true);

            if (Marshal.IsComObject(utils)) Marshal.ReleaseComObject(utils);

            return Deserialize(data);
        }

        /// <summary>
        /// Returns uncompressed XML with a Package root; Save compresses the same text to disk.
        /// </summary>
        public string Serialize()
        {
            XmlDocument document                                  = new XmlDocument();
            document.AppendChild(document.CreateElement("Package"));
            
            ((IXmlSerializable)this).XmlSerialize(document.DocumentElement);

            return document.OuterXml;
        }

        public bool Save(string path)
        {
            LormeVio.CUtils utils                                = new LormeVio.CUtilsClass();
            utils.CreateCompressedFile(path, Serialize(), true);
            if (Marshal.IsComObject(utils)) Marshal.ReleaseComObject(utils);
            // Always returns true; failures come out only as exceptions from CreateCompressedFile.
            return true;
        }
        #endregion

        #region Package processing
        public bool ProcessComponents()
        {
            return ProcessComponents(Instances.Application.Database.DatabaseObject.Connection);
        }

        /// <summary>
        /// A null connection falls back to the application's database connection, the same one the
        /// parameterless overload uses.
        /// </summary>
        public bool ProcessComponents(SysaFen.CConnection connection)
        {
            if (connection == null)
                connection                                        = Instances.Application.Database.DatabaseObject.Connection;

            PelvaTix.CUtils pelvaTixUtils                       = new PelvaTix.CUtilsClass();
            // The installed addons are read once, before any action runs, and the same object is
            // passed to every component.
            EvmeVio.IAddons installedAddons                      = pelvaTixUtils.GetInstalledAddons(connection);

            if (Marshal.IsComObject(pelvaTixUtils)) Marshal.ReleaseComObject(pelvaTixUtils);

            List<Component> packageDelegates                      = new List<Component>();

            _processing                                           = true;

            Action action;

            // Pre-process actions run before the progress handlers are attached, so they never
            // raise ComponentProgress.
            foreach (Action systemAction in _preProcessActions)
            {
                action = systemAction;
                action.Execute(connection);

                if (ActionComplete != null)
                    ActionComplete(action);
            }

            // Forwards each component's progress through ComponentProgress; these handlers are
            // removed again after the components finish.
            foreach (Component component in _components)
            {
                component.ProcessProgress                     += new Component.ProcessProgressDelegate(Component_ProcessProgress);
            }

            // Builds the processing order: addons with addonkind 2, addons with addonkind 1,
            // template records, custom records, auto tasks, data object outlooks and binaries. For
            // example, [Binary B, Addon(1) A1, CustomRecord C, Addon(2) A2] runs as A2, A1, C, B.
            // Components that match none of these filters are not processed.
            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return (componentDelegate.Type == Component.ComponentType.Addon) && (Convert.ToInt32(componentDelegate.Attributes["addonkind"]) == 2);
            }));

            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return (componentDelegate.Type == Component.ComponentType.Addon) && (Convert.ToInt32(componentDelegate.Attributes["addonkind"]) == 1);
            }));
            
            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return componentDelegate.Type == Component.ComponentType.TemplateRecord;
            }));

            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return componentDelegate.Type == Component.ComponentType.CustomRecord;
            }));

            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return componentDelegate.Type == Component.ComponentType.AutoTask;
            }));

            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return componentDelegate.Type == Component.ComponentType.DataObjOutlook;
            }));

            packageDelegates.AddRange(_components.FindAll(delegate(Component componentDelegate) {
                return componentDelegate.Type == Component.ComponentType.Binary;
            }));
            
            
            int processedComponents                               = 0;
            int componentsToProcess                               = 0;

            // The total is counted only if a PackageProgress handler exists at this point, and it
            // includes only components whose Action is not None.
            if (PackageProgress != null)
            {
                PackageProgress(0);
                componentsToProcess                               = packageDelegates.FindAll(delegate(Component componentDelegate) {
                    return componentDelegate.Action != Component.ComponentAction.None;
                }).Count;
            }

            // With three components that have an action, the progress values reported are
            // 1*100/3=33, 2*100/3=66 and 3*100/3=100.
            foreach (Component packageDelegate in packageDelegates)
            {
                packageDelegate.ProcessAction(connection, installedAddons);

                if (packageDelegate.Action != Component.ComponentAction.None)
                {
                  processedComponents++;

                  if (PackageProgress != null)
                  {
                    // Skips the division when the count is zero. That happens when every action is
                    // None, or when no handler existed while counting.
                    if (componentsToProcess > 0)
                      PackageProgress(processedComponents * 100 / componentsToProcess);
                  }
                }
            }

            foreach (Component component in _components)
            {
                // A new delegate with the same target and method removes the handler added
                // earlier.
                component.ProcessProgress                     -= new Component.ProcessProgressDelegate(Component_ProcessProgress);
            }

            foreach (Action systemAction in _postProcessActions)
            {
                action = systemAction;
                action.Execute(connection);

                if (ActionComplete != null)
                    ActionComplete(action);
            }

            _processing                                           = false;
            
            return true;
        }

        /// <summary>
        /// Relays a component's progress to subscribers of ComponentProgress; nothing happens when
        /// there are none.
        /// </summary>
        private void Component_ProcessProgress(Component sender, int percent)
        {
            if (ComponentProgress != null)
                ComponentProgress(sender, percent);
        }
        #endregion
    }
}
