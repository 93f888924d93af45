/*
 * Wraps a package component as a record. Assigning the component, through the constructor or the
 * property, rebuilds a string dictionary of field values from the component's Data, and assigning
 * null clears it. A data-object identifier is exposed only for template or custom record
 * components. Action records what is to be done with the record and starts as None.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using PackageComponent = Tordezo.Extensibility.Packages.Component;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    public class RecordInfo
    {
        private RecordAction _action = RecordAction.None;
        private PackageComponent _component = null;
        private Dictionary<string, string> _values = null;

        public RecordInfo()
        { }

        public RecordInfo(PackageComponent component)
        {
            this.Component = component;
        }

        [DefaultValue(RecordAction.None)]
        public RecordAction Action
        {
            get { return _action; }
            set { _action = value; }
        }

        public Dictionary<string, string> Values
        {
            get { return _values; }
        }

        public PackageComponent Component
        {
            get { return _component; }
            set
            {
                this._component = value;
                // Values is replaced on every assignment, so any changes made to the earlier
                // dictionary do not carry over to the new component.
                this.InitializeRecordData();
            }
        }

        public string DataObjectID
        {
            get
            {
                // With no component or any other component type, the result is an empty string and
                // no attribute lookup is made.
                string dataObjectID =
                    ((_component != null) &&
                    ((_component.Type == PackageComponent.ComponentType.TemplateRecord) ||
                    (_component.Type == PackageComponent.ComponentType.CustomRecord)))
                    ? _component.Attributes["dataobjectid"]
                    : string.Empty;

                return dataObjectID;
            }
        }

        private void InitializeRecordData()
        {
            if (_component == null)
            {
                _values = null;
                return;
            }

            this._values = Tordezo.Extensibility.Packages.Utils.GetRecordValuesFromData(this._component.Data);
        }
    }
}
