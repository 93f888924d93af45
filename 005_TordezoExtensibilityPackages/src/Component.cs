/*
 * Represents one installable unit of an extensibility package: a binary file, a template or custom
 * record, an add-on, an automated task or an Outlook data-object definition. Each unit holds its
 * raw bytes, a description, named string attributes and optional nested sub-components. Data comes
 * in through a Load overload or XmlDeserialize and goes out through XmlSerialize or Save.
 * IsInstalled answers per type and caches its answer until a Load, a deserialization or a change
 * of ID, FileName or InstallPath clears the cache. ProcessAction runs the chosen Action on this
 * component and then on each sub-component, raising start, progress and end events. The class is
 * also the progress sink handed to add-on install and uninstall, and it rescales their percentages
 * into its own ProcessProgress.
 */
using System;
using System.IO;
using System.Xml;
using System.Runtime.InteropServices;
using System.Collections.Generic;

using LormeVio;

using EvmeVio;
using RalleRix;
using SysaFen;
using ValraTro;
using GarnoVo;

using Tordezo;
using Tordezo.Core;
using Tordezo.Foundation;

namespace Tordezo.Extensibility.Packages
{
    public sealed class Component : IXmlSerializable, IProgress, _IProgress
    {
        /// <summary>
        /// Starts at 1 and changes only through deserialization, because Version has no setter.
        /// </summary>
        private int _version = 1;
        /// <summary>
        /// Empty means "not yet assigned"; the ID getter replaces it with a new GUID the first time
        /// it is read.
        /// </summary>
        private string _id = String.Empty;
        private ComponentType _componentType = ComponentType.None;
        private ComponentAction _componentAction = ComponentAction.None;
        /// <summary>
        /// Named string values kept with the component. Load stores keys that later methods read,
        /// such as "guid" for automated tasks and "sectionName" for Outlook definitions.
        /// XmlSerialize writes each entry as an Attribute child element.
        /// </summary>
        private Dictionary<string, string> _attributes = new Dictionary<string, string>();

        private string _description = String.Empty;

        private string _fileName = String.Empty;
        private string _installPath = String.Empty;

        /// <summary>
        /// Stays null until SubComponents is read or assigned. XmlSerialize, the Value setter and
        /// ProcessAction test this field rather than the property, so they never create an empty
        /// collection as a side effect.
        /// </summary>
        private Components _subComponents = null;

        private bool _locked = false;

        /// <summary>
        /// Cache flag for IsInstalled; _installed holds a valid answer only while this is true.
        /// </summary>
        private bool _installedRequested = false;
        private bool _installed = false;
        /// <summary>
        /// Outcome of the most recent ProcessAction, exposed through ProcessResult.
        /// </summary>
        private bool _result = false;

        /// <summary>
        /// Progress state. _processSteps is the number of stages an add-on action's percentages are
        /// spread over, and _processStep is the current 1-based stage. _processComponentPosition is
        /// the 1-based index of the sub-component that ProcessAction is currently running.
        /// </summary>
        private int _processSteps = 0;
        private int _processStep = 0;
        private int _processComponentPosition = 0;

        public event ProcessProgressDelegate ProcessProgress; 
        public event ProcessStartDelegate ProcessStart;
        public event ProcessEndDelegate ProcessEnd;
        public event SubComponentStartDelegate SubComponentStart;
        public event SubComponentEndDelegate SubComponentEnd;

        /// <summary>
        /// Limit checked by the Data setter, Load(ComponentType, byte[]) and Load(byte[],
        /// CDataObjOutlook); a larger buffer throws InvalidComponentDataSizeException.
        /// </summary>
        private const int MaximumComponentSize = 5242880; // 5 MB

        public Component()
        {
        }

        public Component(ComponentType componentType)
        {
            _componentType = componentType;
        }

        void IXmlSerializable.XmlDeserialize(XmlElement element)
        {
            // Clears only the attribute map. Scalar fields whose XML attribute is absent keep
            // their current values, and unknown attribute names are ignored.
            _attributes.Clear();

            foreach (XmlAttribute attr in element.Attributes)
            {
                switch (attr.Name)
                {
                    // The type is read as an integer and cast to ComponentType, the reverse of the
                    // byte written by XmlSerialize.
                    case "version": _version = Convert.ToInt32(attr.Value); break;
                    case "id": _id = attr.Value; break;
                    case "type": _componentType = (ComponentType)Convert.ToInt32(attr.Value); break;
                    case "description": _description = attr.Value; break;
                    case "filename": _fileName = attr.Value; break;
                    case "installpath": _installPath = attr.Value; break;
                    // Any nonzero number locks the component; text that is not a number from 0 to
                    // 255 makes Convert.ToByte throw.
                    case "locked": _locked = !(Convert.ToByte(attr.Value) == 0); break;
                }
            }

            foreach (XmlElement el in element.ChildNodes)
            {
                switch (el.Name)
                {
                    case "Attribute":
                        // A repeated name overwrites the earlier value.
                        _attributes[el.Attributes.GetNamedItem("name").Value] = el.InnerText;
                        break;
                    case "Data":
                        // Assigns the field directly, not through the Data setter.
                        _data = Convert.FromBase64String(el.InnerText);
                        break;
                    case "Components":
                        // The property creates the collection if needed, and it is cleared so
                        // nested components from an earlier load don't pile up.
                        Components components = SubComponents;
                        components.Clear();
                        IXmlSerializable x = (IXmlSerializable)components;
                        x.XmlDeserialize(el);
                        break;
                }
            }

            // Resets the cache so the next IsInstalled call recomputes from the newly read fields.
            _installedRequested = false;
        }

        /// <summary>
        /// Writes the component into the given element and returns that same element. Action,
        /// ProcessResult and the installed cache are not written.
        /// </summary>
        XmlElement IXmlSerializable.XmlSerialize(XmlElement element)
        {
            element.SetAttribute("version", _version.ToString());
            // Goes through ID rather than _id, so every written element carries an id; an empty id
            // gets a GUID here, and that GUID stays on the object.
            element.SetAttribute("id", ID);
            element.SetAttribute("type", Convert.ToString((byte)_componentType));
            if (!String.IsNullOrEmpty(_description)) element.SetAttribute("description", _description);
            if (!String.IsNullOrEmpty(_fileName)) element.SetAttribute("filename", _fileName);
            if (!String.IsNullOrEmpty(_installPath)) element.SetAttribute("installpath", _installPath);
            // Written only when locked, as "1". Reading back an element without it leaves _locked
            // unchanged, which is false for a freshly built Component.
            if (_locked) element.SetAttribute("locked", Convert.ToInt32(_locked).ToString());

            foreach (string k in _attributes.Keys)
            {
                XmlElement attr = element.OwnerDocument.CreateElement("Attribute");
                attr.SetAttribute("name", k);
                attr.InnerText = _attributes[k];
                element.AppendChild(attr);
            }

            if (_data != null)
            {
                XmlElement data = element.OwnerDocument.CreateElement("Data");
                data.InnerText = Convert.ToBase64String(_data);
                element.AppendChild(data);
            }

            // Checks the field, so components that never had sub-components get no empty
            // Components element.
            if (_subComponents != null)
            {
                XmlElement subComponentsElement = element.OwnerDocument.CreateElement("Components");
                IXmlSerializable x = this.SubComponents;
                x.XmlSerialize(subComponentsElement);
                element.AppendChild(subComponentsElement);
            }

            return element;
        }

        string _IProgress.Caption
        {
            get { return String.Empty; }
            set { }
        }

        /// <summary>
        /// Chooses how many stages the action's percentages will span: 11 for an add-on install, 2
        /// for an add-on uninstall and 1 otherwise. It restarts at stage 1 and then executes the
        /// action with this component as the IProgress target, so the action's Value writes reach
        /// ProcessProgress.
        /// </summary>
        bool _IProgress.Display(ref ISyncAction Action, bool Modal)
        {
            if (_componentType == ComponentType.Addon)
            {
                switch (_componentAction)
                {
                    case ComponentAction.Install: _processSteps = 11; break;
                    case ComponentAction.UnInstall: _processSteps = 2; break;
                    default: _processSteps = 1; break;
                }
            }
            else
                _processSteps = 1;
            _processStep = 1;
            IProgress p = this;
            return Action.Execute(ref p);
        }

        string _IProgress.Status
        {
            get { return String.Empty; }
            set { }
        }

        void _IProgress.Unload()
        {
        }

        int _IProgress.Value
        {
            get { return 0; }
            set
            {
                // Maps a stage-local percent onto the whole action. For example, with 11 steps,
                // stage 3 and value 50: 50/11 is 4.5, plus 2/11*100 is 18.2, giving 22.
                int val = (int)(((float)value / (float)_processSteps) + ((float)(_processStep - 1) / (float)_processSteps * 100));
                
                // A value of 100 marks the current stage as finished, so later values are placed
                // within the next stage.
                if (value == 100)
                {
                    _processStep++;
                }               
                
                // Capped at 99 because ProcessAction sends the final 100 itself once everything is
                // done.
                if (val >= 100) val = 99;

                // When sub-components exist, the component's own action takes the first of Count+1
                // equal shares. For example, 22 with 3 sub-components becomes 22/4, which is 5.
                if (_subComponents != null && _subComponents.Count > 0)
                    val = (int)((float)val / (float)(_subComponents.Count + 1));

                if (ProcessProgress != null)
                    ProcessProgress(this, val);
            }
        }

        public string ID
        {
            get
            {
                // Lazily assigns a brace-wrapped, upper-case GUID string on first read when no id
                // is set.
                if (String.IsNullOrEmpty(_id)) _id = Guid.NewGuid().ToString("b").ToUpper();
                return _id;
            }
            set
            {
                _id = value;
                // Changing identity invalidates the cached installed state.
                _installedRequested = false;
            }
        }

        public int Version
        {
            get { return _version; }
        }

        public string Description
        {
            get { return _description; }
            set { _description = value; }
        }

        public ComponentType Type
        {
            get { return _componentType; }
        }

        public string FileName
        {
            get { return _fileName; }
            set { _fileName = value; _installedRequested = false; }
        }

        byte[] _data;
        public byte[] Data
        {
            get { return _data; }
            set 
            {
                // Oversized arrays are rejected before assignment, leaving the previous data in
                // place; a null array fails at GetLength.
                if (value.GetLength(0) > MaximumComponentSize)
                    throw new InvalidComponentDataSizeException(value.GetLength(0), MaximumComponentSize);
                _data = value; 
            }
        }

        public string InstallPath
        {
            // Only Binary components have an install path; for other types both get and set throw
            // InvalidComponentTypeActionException. XmlSerialize reads the field directly, so it
            // never throws here.
            get { if (_componentType == ComponentType.Binary) return _installPath; else throw new InvalidComponentTypeActionException(); }
            set 
            { 
                if (_componentType == ComponentType.Binary) 
                {
                    _installPath = value;
                    _installedRequested = false;
                }
                else
                    throw new InvalidComponentTypeActionException();
            }
        }

        public bool ProcessResult
        {
            get { return _result; }
        }

        string _errorMessage;
        public string ErrorMessage
        {
            get { return _errorMessage; }
        }

        public ComponentAction Action
        {
            get { return _componentAction; }
            set { _componentAction = value; }
        }

        /// <summary>
        /// Gets the locked state of a component, which consists in
        /// a component cannot be uninstalled.
        /// </summary>
        public bool Locked
        {
            get { return _locked; }
            set { _locked = value; }
        }
        
        public Dictionary<string, string> Attributes
        {
            get { return _attributes; }
        }

        public Components SubComponents
        {
            // Lazily creates an empty collection on first read.
            get { if (_subComponents == null) _subComponents = new Components(); return _subComponents; }
            set { _subComponents = value; }
        }

        /// <summary>
        /// Load a component from a given data buffer.
        /// </summary>
        /// <param name="componentType">Component Type.</param>
        /// <param name="data">Data Buffer.</param>
        /// <returns>Returns True if component was loaded successfully</returns>
        public bool Load(ComponentType componentType, byte[] data)
        {
            // The size check runs first, so an oversized buffer leaves every field untouched.
            if (data.GetLength(0) > MaximumComponentSize)
                throw new InvalidComponentDataSizeException(data.GetLength(0), MaximumComponentSize);

            _data = data;
            _componentType = componentType;
            // Cleared because new data can change the installed answer.
            _installedRequested = false;

            string id;
            string description;
            string guid;
            switch (componentType)
            {
                case ComponentType.Addon:
                    // Parses the add-on from the bytes. A null result returns false, but _data and
                    // _componentType have already been replaced by then.
                    IAddon addon = Utils.GetAddonFromData(_data);
                    if (addon == null)
                        return false;
                    // Stores the add-on kind as its numeric value in string form.
                    _attributes["addonkind"] = Convert.ToString((int)addon.Kind);
                    _description = addon.Identification.Name;
                    // Releases the COM reference right away; only the name and kind are kept.
                    if (Marshal.IsComObject(addon)) Marshal.ReleaseComObject(addon);
                    break;
                case ComponentType.Binary:
                    // Binary components describe themselves by file name, so FileName should be
                    // set before this call, as Load(ComponentType, string) does.
                    _description = _fileName;
                    break;
                case ComponentType.TemplateRecord:
                    Utils.GetRecordInfoFromData(_data, out id, out description);
                    _description = description;
                    // Record types store the data object id taken from the buffer under
                    // "dataobjectid".
                    _attributes["dataobjectid"] = id;
                    break;
                case ComponentType.CustomRecord:
                    Utils.GetRecordInfoFromData(_data, out id, out description);
                    _description = description;
                    _attributes["dataobjectid"] = id;
                    break;
                case ComponentType.AutoTask:
                    AutoTasksHelper.GetAutoTaskInfoFromData(_data, out guid, out description);
                    _description = description;
                    // Stored under "guid"; IsInstalledTask reads this key to find the task in the
                    // database.
                    _attributes["guid"] = guid;
                    break;
                // None or any other type returns false, with _data and _componentType already
                // assigned.
                default:
                    return false;
            }
            return true;
        }

        /// <summary>
        /// Load a DataObjOutlook definition
        /// </summary>
        /// <param name="data">Raw data</param>
        /// <param name="dataObjOutlook">DataObjOutlook instance</param>
        /// <returns>Returns True if component was loaded successfully</returns>
        public bool Load(byte[] data, CDataObjOutlook dataObjOutlook)
        {
            if (data.GetLength(0) > MaximumComponentSize)
                throw new InvalidComponentDataSizeException(data.GetLength(0), MaximumComponentSize);

            // The size check runs before the null test, so an oversized buffer throws even when no
            // definition is given; a null definition returns false and changes nothing.
            if (dataObjOutlook == null) return false;

            _data = data;

            _componentType = ComponentType.DataObjOutlook;
            _installedRequested = false;

            _description = dataObjOutlook.Name;
            // IsInstalledDataObjOutlook reads this key to look the definition up.
            _attributes["sectionName"] = dataObjOutlook.SectionName;

            return true;
        }

        public bool Load(ComponentType componentType, string path)
        {
            byte[] data = null;

            // Keeps only the file name part. For Binary components the install path becomes the
            // source file's directory, while every other type clears it.
            _fileName = System.IO.Path.GetFileName(path);
            if (componentType == ComponentType.Binary)
                _installPath = System.IO.Path.GetDirectoryName(path);
            else
                _installPath = String.Empty;

            if (componentType == ComponentType.DataObjOutlook)
            {
                // The helper parses the file's text and fills data through the ref argument; the
                // Load overload it then calls applies the size check.
                CDataObjOutlook dataObjOutlook = DataObjOutlooksHelper.GetDataObjOutlookFromContent(ref data, File.ReadAllText(path));
                if (dataObjOutlook != null) return Load(data, dataObjOutlook);
                else return false;
            }
            else
            {
                // Other types read the raw bytes, and file errors propagate to the caller, unlike
                // in Save.
                data = System.IO.File.ReadAllBytes(path);
                return Load(componentType, data);
            }
        }

        public bool Save(string path)
        {
            try
            {
                // Writes the raw bytes exactly as stored; any exception, including one caused by
                // null data, yields false.
                System.IO.File.WriteAllBytes(path, _data);
            }
            catch
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Gets a flag indicating whether a package is installed or not.
        /// </summary>
        /// <param name="connection">Connection.</param>
        /// <param name="installedAddons">Already installed addons.</param>
        /// <returns>Returns True if package is installed or false if not.</returns>
        public bool IsInstalled(CConnection connection, IAddons installedAddons)
        {
            // Computes the answer only once. Later calls return the cached value, whatever
            // connection or add-on list they pass, until one of the setters, a Load or a
            // deserialization resets the flag.
            if (!_installedRequested)
            {
                switch (_componentType)
                {
                    case ComponentType.Binary: _installed = IsInstalledBinary(); break;
                    case ComponentType.TemplateRecord: _installed = IsInstalledRecord(connection); break;
                    case ComponentType.CustomRecord: _installed = IsInstalledRecord(connection); break;
                    case ComponentType.Addon: _installed = IsInstalledAddon(installedAddons); break;
                    case ComponentType.AutoTask: _installed = IsInstalledTask(connection); break;
                    case ComponentType.DataObjOutlook: _installed = IsInstalledDataObjOutlook(connection); break;
                    // None and any unlisted type throw rather than answer.
                    default: throw new InvalidComponentTypeException();
                }
                _installedRequested = true;
            }          
            return _installed;
        }

        private bool IsInstalledBinary()
        {
            // The stored install path goes through Utils.ParsePath before it is combined with the
            // file name.
            string path = Utils.ParsePath(_installPath);
            string physicalFile = Path.Combine(path, _fileName);
            // Treats a file name that resolves outside the folder, such as one containing "..\",
            // as not installed.
            if (!IsFileInFolder(path, physicalFile))
                return false;
            return File.Exists(physicalFile);
        }

        private static bool IsFileInFolder(string folder, string file)
        {
            try
            {
                // An empty folder means the current directory. The trailing separator stops a
                // folder like C:\Tools from matching C:\ToolsX\a.dll, because the required prefix
                // becomes C:\Tools\.
                string folderFull = Path.GetFullPath(String.IsNullOrEmpty(folder) ? "." : folder);
                if (!folderFull.EndsWith(Path.DirectorySeparatorChar.ToString()))
                    folderFull += Path.DirectorySeparatorChar;
                string fileFull = Path.GetFullPath(file);
                // Requiring a strictly longer path rejects a file path that resolves to the folder
                // itself. Any exception from path resolution counts as outside the folder.
                return fileFull.Length > folderFull.Length &&
                    fileFull.StartsWith(folderFull, StringComparison.OrdinalIgnoreCase);
            }
            catch
            {
                return false;
            }
        }

        private bool IsInstalledRecord(CConnection connection)
        {
            // Record components always report as not installed.
            return false;
        }

        private bool IsInstalledAddon(IAddons installedAddons)
        {
            IAddon addonInData = null;
            // An absent or empty add-on list answers false without parsing the stored data.
            if (installedAddons == null || installedAddons.Count == 0)
                return false;
            addonInData = Utils.GetAddonFromData(_data);
            if (addonInData != null)
            {
                string addonID = addonInData.Identification.ID;
                // The ID is copied out before the COM object is released, so the loop below needs
                // only the string.
                if (Marshal.IsComObject(addonInData)) Marshal.ReleaseComObject(addonInData);

                foreach (IAddon a in installedAddons)
                {
                    // Uses a case-sensitive String.Compare; the first match returns true.
                    if (String.Compare(addonID, a.Identification.ID) == 0)
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        private bool IsInstalledTask(CConnection connection)
        {
            CRecordset rs = new CRecordsetClass();
            if ((connection != null) && (_attributes.ContainsKey("guid")))
            {
                // Counts rows in EltaTixs with the stored GUID. Single quotes are doubled so the
                // value stays inside the SQL literal, and a missing connection or "guid" key
                // answers false.
                rs.OpenRS(ref connection, "SELECT COUNT(*) As RecordCount FROM EltaTixs WHERE [GUID] = '" + (_attributes["guid"] ?? String.Empty).Replace("'", "''") + "'",
                        OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault, null);
                return (((int)rs.Fields["RecordCount"].Value) > 0);
            }
            else
                return false;
        }

        private bool IsInstalledDataObjOutlook(CConnection connection)
        {
            CRecordset rs = new CRecordsetClass();
            if ((connection != null) && (_attributes.ContainsKey("sectionName")))
            {
                // Same count-based check against DynaOutlookActions, keyed by the "sectionName"
                // attribute stored when the definition was loaded.
                rs.OpenRS(ref connection, "SELECT COUNT(*) As RecordCount FROM DynaOutlookActions WHERE [SectionName] = '" + _attributes["sectionName"].Replace("'", "''") + "'",
                        OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault, null);
                return (((int)rs.Fields["RecordCount"].Value) > 0);
            }
            else
                return false;
        }

        /// <summary>
        /// Builds the WHERE fragment that identifies an existing record for a section. Only section
        /// "x278344156_API" is recognised, matched by the IDKey node of the XML with quotes
        /// doubled. Every other section gets an empty string, which InstallRecord treats as "add a
        /// new row" and UninstallRecord as "nothing to delete".
        /// </summary>
        private string GetRecordCriterias(string sectionName, MSXML2.IXMLDOMDocument2 xmlDocument)
        {
            switch(sectionName)
            {
                case "x278344156_API":
                    return "IDKey='" + xmlDocument.documentElement.selectSingleNode("//IDKey").text.Replace("'", "''") +  "'";
            }
            return String.Empty;
        }

        public bool ProcessAction(CConnection connection, IAddons installedAddons)
        {
            // Reset at the start so the values left from an earlier run don't leak into this one.
            _errorMessage = String.Empty;
            _result = false;            

            if (ProcessStart != null)
                ProcessStart(this);

            if (ProcessProgress != null)
                ProcessProgress(this, 0);

            // With no data there is nothing to run on this level, so it counts as success;
            // sub-components are still processed below.
            if (_data == null) // This component does not have an associated action.
                _result = true;
            else
            {
                switch (_componentAction)
                {
                    case ComponentAction.Install:
                        switch (_componentType)
                        {
                            case ComponentType.Binary: _result = InstallBinary(); break;
                            case ComponentType.TemplateRecord: _result = InstallRecord(); break;
                            case ComponentType.CustomRecord: _result = InstallRecord(); break;
                            case ComponentType.Addon: _result = InstallAddon(installedAddons); break;
                            case ComponentType.AutoTask: _result = InstallAutoTask(); break;
                            case ComponentType.DataObjOutlook: _result = InstallDataObjOutlook(); break;
                            // Unknown types throw rather than report failure, and the same holds
                            // for the uninstall branch.
                            default: throw new InvalidComponentTypeException();
                        }
                        break;

                    case ComponentAction.UnInstall:
                        switch (_componentType)
                        {
                            case ComponentType.Binary: _result = UninstallBinary(); break;
                            case ComponentType.TemplateRecord: _result = UninstallRecord(); break;
                            case ComponentType.CustomRecord: _result = UninstallRecord(); break;
                            case ComponentType.Addon: _result = UninstallAddon(installedAddons); break;
                            case ComponentType.AutoTask: _result = UninstallAutoTask(); break;
                            case ComponentType.DataObjOutlook: _result = UninstallDataObjOutlook(); break;
                            default: throw new InvalidComponentTypeException();
                        }
                        break;

                    // None is a success with no side effects.
                    case ComponentAction.None:
                        _result = true;
                        break;

                    default:
                        throw new InvalidComponentTypeActionException();
                }
            }

            // Sub-components run only when this component's own action isn't None. Each one
            // performs its own Action property, not the parent's.
            if (_subComponents != null && _componentAction != ComponentAction.None && _subComponents.Count > 0)
            {
                _processComponentPosition = 0;
                foreach (Component subComponent in _subComponents)
                {
                    if (SubComponentStart != null)
                        SubComponentStart(subComponent);

                    // Incremented before the child runs, so SubComponent_ProcessProgress sees a
                    // 1-based position.
                    _processComponentPosition++;
                    // Subscribed only while this child runs, so its progress is rescaled into the
                    // parent's range and then detached.
                    subComponent.ProcessProgress += new ProcessProgressDelegate(SubComponent_ProcessProgress);                    
                    // A failing child makes the overall result false, but the remaining children
                    // still run.
                    if (!subComponent.ProcessAction(connection, installedAddons)) _result = false;
                    subComponent.ProcessProgress -= new ProcessProgressDelegate(SubComponent_ProcessProgress);
                    
                    if (SubComponentEnd != null)
                        SubComponentEnd(subComponent);
                }

                if (!_result)
                {
                    // Keeps the first specific message; the generic text 1095 is used only when no
                    // message was set.
                    if (String.IsNullOrEmpty(_errorMessage)) _errorMessage = Lang.GetText(1095);
                }
            }


            // The final 100 and the end event are raised whether the action succeeded or not.
            if (ProcessProgress != null)
                ProcessProgress(this, 100);

            if (ProcessEnd != null)
                ProcessEnd(this);

            return _result;
        }

        /// <summary>
        /// Places a child's percent within its slice of the parent's range. For example, with 4
        /// sub-components, position 2 and percent 50: 25 plus 12.5 gives 37, capped at 99.
        /// </summary>
        void SubComponent_ProcessProgress(Component sender, int percent)
        {
            if (ProcessProgress != null)
            {
                int val = (int)(((float)(_processComponentPosition - 1) / (float)_subComponents.Count) * 100 +
                        ((float)percent / (float)_subComponents.Count));
                if (val >= 100) val = 99;
                ProcessProgress(this, val);
            }
        }

        /// <summary>
        /// The operation ProcessAction performs; held in Action and not serialized.
        /// </summary>
        public enum ComponentAction : byte
        {
            None = 0x00,
            Install = 0x01,
            UnInstall = 0x02
        }

        /// <summary>
        /// Stored as a byte and compared only by equality in this class, never bitwise.
        /// </summary>
        [Flags]
        public enum ComponentType : byte
        {
            None = 0x00,
            Binary = 0x01,
            TemplateRecord = 0x02,
            Addon = 0x04,
            AutoTask = 0x05,
            CustomRecord = 0x06,
            DataObjOutlook = 0x07
        }

        private bool UninstallBinary()
        {
            // Uses the same path resolution and containment check as InstallBinary, so install and
            // uninstall target the same file.
            string path = Utils.ParsePath(_installPath);
            string physicalFile = Path.Combine(path, _fileName);

            if (!IsFileInFolder(path, physicalFile))
            {
                _errorMessage = Lang.GetText(768) + ": " + physicalFile;
                return false;
            }

            // A missing file is reported as a failure with text 769 rather than as already
            // removed.
            if (File.Exists(physicalFile))
            {
                try
                {
                    File.Delete(physicalFile);
                }
                catch
                {
                    _errorMessage = Lang.GetText(768) + ": " + physicalFile;
                    return false;
                }
            }
            else 
            {
                _errorMessage = Lang.GetText(769) + ": " + physicalFile;
                return false;
            }
            return true;
        }

        private bool UninstallRecord()
        {
            CCloneRecord actionFromFile = new CCloneRecordClass();
            MSXML2.IXMLDOMDocument2 xmlDocument = Instances.Application.Utils.CreateXMLDocument();

            // Only CustomRecord components can be removed this way; other record types fail with
            // text 770.
            if (_componentType == ComponentType.CustomRecord)
            {
                if (_data != null)
                {
                    try
                    {
                        if (xmlDocument.loadXML(Utils.GetStringFromData(_data, false)))
                        {
                            if (xmlDocument.documentElement != null)
                            {
                                MSXML2.IXMLDOMAttribute dataObjectProperty = (MSXML2.IXMLDOMAttribute) xmlDocument.documentElement.attributes.getNamedItem("DataObjectID");
                                if (dataObjectProperty != null)
                                {
                                    try
                                    {
                                        CDataObject dataobj = Instances.Application.BusinessObjectsUtils.GetDataObject((string) dataObjectProperty.value);
                                        ISection section = dataobj.Sections.Header;

                                        // The criteria come from the header section's name; empty
                                        // criteria skip the delete.
                                        string recordCriterias = GetRecordCriterias(section.Name, xmlDocument);

                                        try
                                        {
                                            if ((dataobj != null) && !String.IsNullOrEmpty(recordCriterias))
                                                if (section.DataSet.OpenObject(OpenModeEnum.omForwardOnly, recordCriterias, 0, String.Empty, OpenOptionsEnum.ooDefault, null, false))
                                                {
                                                    IDataValidationError error = null;
                                                    // A successful delete returns true; otherwise the
                                                    // validation error's message is recorded.
                                                    if (section.DataSet.Delete(ref error)) return true;
                                                    _errorMessage = error.GetMessage(String.Empty);
                                                }
                                        }
                                        finally
                                        {
                                            if (Marshal.IsComObject(dataobj)) Marshal.ReleaseComObject(dataobj);
                                            if (section != null) section.DataSet.CloseObject();
                                        }
                                    }
                                    finally
                                    {
                                        if (Marshal.IsComObject(dataObjectProperty)) Marshal.ReleaseComObject(dataObjectProperty);
                                    }
                                }
                            }
                        }
                    }
                    catch
                    {

                    }
                    finally
                    {
                        _errorMessage = Lang.GetText(770);
                        if (Marshal.IsComObject(xmlDocument)) Marshal.ReleaseComObject(xmlDocument);
                    }

                }
            }
            else
                _errorMessage = Lang.GetText(770);
            return false;
        }

        private bool UninstallAddon(IAddons installedAddons)
        {
            IAddon addonInData = null;

            // Rebuilds the add-on from the stored bytes, then asks it to uninstall with this
            // component as the progress sink.
            addonInData = Utils.GetAddonFromData(_data);

            if (addonInData == null)
            {
                _errorMessage = Lang.GetText(772);
            }
            else
            {
                bool res;
                try
                {
                    res = addonInData.Uninstall(true, this);
                }
                catch
                {
                    // An exception counts as failure; the COM reference is released in finally on
                    // every path.
                    res = false;
                }
                finally
                {
                    if (Marshal.IsComObject(addonInData)) Marshal.ReleaseComObject(addonInData);
                }
             
                if (!res)
                    _errorMessage = Lang.GetText(771);

                return res;
            }
            return false;
        }

        private bool UninstallAutoTask()
        {
            GarreZo.CAutoTask autotask = AutoTasksHelper.GetAutoTaskFromData(_data);
            if (autotask == null)
                _errorMessage = Lang.GetText(772);
            else
            {
                // System tasks are refused with text 1253 and left in place.
                if (autotask.System)
                    _errorMessage = Lang.GetText(1253);
                else
                {
                    if (autotask.Delete())
                    {
                        // After a successful delete the servers are notified through the helper.
                        AutoTasksHelper.NotifyServers(autotask);
                        return true;
                    }
                    else
                        _errorMessage = Lang.GetText(Lang.AutoTaskDoesNotExist, Lang.AutoTaskProject);
                }
            }
            return false;
        }

        private bool UninstallDataObjOutlook()
        {
            CDataObjOutlook dataObjOutlook = DataObjOutlooksHelper.GetDataObjOutlookFromData(_data);

            if (dataObjOutlook == null)
            {
                _errorMessage = Lang.GetText(772);
            }
            else
            {
                // Returns true whenever the definition parses; DeleteRecord's outcome isn't
                // checked.
                dataObjOutlook.DeleteRecord();
                return true;
            }
            return false;
        }

        private bool InstallBinary()
        {
            // Resolves the path and checks containment before touching the disk, so a file name
            // that escapes the folder fails with text 775.
            string path = Utils.ParsePath(_installPath);
            string physicalFile = Path.Combine(path, _fileName);

            if (!IsFileInFolder(path, physicalFile))
            {
                _errorMessage = Lang.GetText(775) + ": " + physicalFile;
                return false;
            }

            // Creates a missing folder; failure to create it, or an exception, is reported with
            // text 773.
            if (!Directory.Exists(path))
            {
                try
                {
                    if (!Directory.CreateDirectory(path).Exists)
                    {
                        _errorMessage = Lang.GetText(773) + ": " + path;
                        return false;
                    }
                }
                catch
                {
                    _errorMessage = Lang.GetText(773) + ": " + path;
                    return false;
                }
            }

            try
            {
                // An existing file is deleted first, and a failed delete is reported before any
                // write is tried.
                if (File.Exists(physicalFile))
                {
                    try
                    {
                        File.Delete(physicalFile);
                    }
                    catch
                    {
                        _errorMessage = Lang.GetText(775) + ": " + physicalFile;
                        return false;
                    }
                }
                File.WriteAllBytes(physicalFile, _data);
            }
            catch
            {
                _errorMessage = Lang.GetText(775) + ": " + physicalFile;
                return false;
            }
            return true;
        }

        private bool InstallRecord()
        {
            bool success = false; ;
            CCloneRecord actionFromFile = new CCloneRecordClass();
            MSXML2.IXMLDOMDocument2 xmlDocument = Instances.Application.Utils.CreateXMLDocument();
            try
            {
                // The bytes are decoded to a string and loaded as XML. A document that fails to
                // load returns false with no message set.
                if (xmlDocument.loadXML(Utils.GetStringFromData(_data, false)))
                {
                    if (xmlDocument.documentElement != null)
                    {
                        // The root's DataObjectID attribute names the business object whose header
                        // section receives the record.
                        MSXML2.IXMLDOMAttribute dataObjectProperty = (MSXML2.IXMLDOMAttribute) xmlDocument.documentElement.attributes.getNamedItem("DataObjectID");
                        if (dataObjectProperty != null)
                        { 
                            try
                            {
                                CDataObject dataobj = Instances.Application.BusinessObjectsUtils.GetDataObject((string) dataObjectProperty.value);
                                if (dataobj == null)
                                    _errorMessage = "The DataObjectID specified by the record does not exist in the current database";
                                else
                                {
                                    try
                                    {
                                        ISection section = dataobj.Sections.Header;
                                        string recordCriterias = GetRecordCriterias(section.Name, xmlDocument);
                                        
                                        // Opens the header data set with the record's criteria,
                                        // which are empty for unrecognised sections.
                                        if (section.DataSet.OpenObject(                                        
                                            OpenModeEnum.omDefault, recordCriterias,
                                            0, String.Empty, OpenOptionsEnum.ooDefault, null, false))
                                        {
                                            // Adds a new row when there are no criteria or no
                                            // existing row matches; otherwise the matched row is
                                            // overwritten.
                                            if (recordCriterias == String.Empty || section.DataSet.EOF)
                                                section.DataSet.Add();

                                            if (actionFromFile.FillDataFromXML(section, xmlDocument, false))
                                            {
                                                IDataValidationError error = null;
                                                // Saves the filled row; on failure the validation
                                                // error's message, built with the section name,
                                                // becomes the error text.
                                                success = section.DataSet.Save(0, ref error);

                                                if (!success)
                                                    _errorMessage = error.GetMessage(section.Name);
                                            }

                                            section.DataSet.CloseObject();
                                        }
                                    }
                                    finally
                                    {
                                        if (Marshal.IsComObject(dataobj)) Marshal.ReleaseComObject(dataobj);
                                    }
                                }
                            }
                            finally
                            {
                                if (Marshal.IsComObject(dataObjectProperty)) Marshal.ReleaseComObject(dataObjectProperty);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception's message becomes the error text, and success stays false.
                _errorMessage = ex.Message;
            }
            finally
            {
                // The XML document and the clone helper are released on every path.
                if (Marshal.IsComObject(xmlDocument)) Marshal.ReleaseComObject(xmlDocument);
                if (Marshal.IsComObject(actionFromFile)) Marshal.ReleaseComObject(actionFromFile);
            }
            return success;
        }

        private bool InstallAddon(IAddons installedAddons)
        {
            IAddon addonInData = null;

            addonInData = Utils.GetAddonFromData(_data);

            if (addonInData == null)
            {
                _errorMessage = Lang.GetText(772);
            }
            else
            {
                bool res;
                
                // The add-on is set not to validate existing installs before Install, then
                // receives the installed list and this component as the progress sink.
                IProperties props = (IProperties) addonInData;

                props.SetProperty("ValidateExisting", false);

                try
                {
                    res = addonInData.Install(installedAddons, this);
                }
                catch 
                { 
                    res = false;
                }
                finally
                {
                    if (Marshal.IsComObject(addonInData)) Marshal.ReleaseComObject(addonInData);
                }

                // Any failure, including one caused by an exception, reports text 776.
                if (!res)
                    _errorMessage = Lang.GetText(776);

                return res;
            }

            return false;
        }

        private bool InstallAutoTask()
        { 
            GarreZo.CAutoTask autotask = AutoTasksHelper.GetAutoTaskFromData(_data);
            if (autotask == null)
                _errorMessage = Lang.GetText(772);
            else
            {
                // CanImportAutoTask writes its refusal reason straight into _errorMessage.
                if (AutoTasksHelper.CanImportAutoTask(autotask, out _errorMessage))
                {
                    // System tasks refresh their permissions and data-object info before the
                    // general update.
                    if (autotask.System)
                    {
                        autotask.UpdateSystemPermissions();
                        autotask.UpdateDataObjectInfo();
                    }
                    autotask.UpdateInfo(true, true, true);
                    // If a task with the stored "guid" attribute already exists, its database Id
                    // is reused so Save updates that row; otherwise an Id of 0 is used.
                    if (IsInstalledTask(Instances.Application.Database.DatabaseObject.Connection))
                        autotask.ID = GetAutomatedTaskId(Instances.Application.Database.DatabaseObject.Connection, autotask.Guid);
                    else
                    {
                        autotask.ID = 0;
                    }

                    // The owner is cleared before saving.
                    autotask.Owner = "";

                    autotask.Save();

                    return true;
                }                
            }
            return false;
        }

        private bool InstallDataObjOutlook()
        {
            CDataObjOutlook dataObjOutlook = DataObjOutlooksHelper.GetDataObjOutlookFromData(_data);

            if (dataObjOutlook == null)
            {
                _errorMessage = Lang.GetText(772);
            }
            else
            {
                // The result of Save is returned as the install result.
                return dataObjOutlook.Save();
            }
            return false;
        }

        /// <summary>
        /// Returns the Id of the first EltaTixs row whose GUID matches, with quotes doubled;
        /// returns 0 when there is no connection.
        /// </summary>
        private int GetAutomatedTaskId(CConnection connection, string GUID)
        {
            CRecordset rs = new CRecordsetClass();
            if (connection != null)
            {
                rs.OpenRS(ref connection, "SELECT Id FROM EltaTixs WHERE [GUID] = '" + (GUID ?? String.Empty).Replace("'", "''") + "'",
                      OpenModeEnum.omForwardOnly, OpenOptionsEnum.ooDefault, null);
                return ((int)rs.Fields["ID"].Value);
            }
            else
                return 0;
        }

        /// <summary>
        /// Handler signatures for the events; each receives the Component raising it, and progress
        /// also passes a percent from 0 to 100.
        /// </summary>
        public delegate void ProcessEndDelegate(Component sender);
        public delegate void ProcessProgressDelegate(Component sender, int percent);
        public delegate void ProcessStartDelegate(Component sender);
        public delegate void SubComponentEndDelegate(Component sender);
        public delegate void SubComponentStartDelegate(Component sender);
    }
}
