/*
 * Describes one item that permissions can be set on, identified by its type, GUID, data object,
 * section and member, plus a display name, description and detail flag. All identifying fields are
 * fixed at construction, and Key joins them into one string so the object can be matched or stored
 * by that value. The overrides count and its initialized flag are the only mutable state, and
 * callers set them later.
 */
using System;
using System.Windows.Forms;
using EvmeVio;

namespace Tordezo.Security
{
    class SecurableObject
    {
        string _name;
        string _description;
        string _dataObjectID;        
        string _sectionName;
        string _memberName;
        SecurableObjectTypeEnum _securableObjectType;
        string _securableObjectGUID;
        bool _isDetail;
        int _overridesCount;
        /// <summary>
        /// Stays false until a caller sets it, which tells a stored OverridesCount of 0 apart from
        /// one never computed.
        /// </summary>
        bool _overridesCountInitialized = false;
        string _key = string.Empty;

        public SecurableObject(SecurableObjectTypeEnum SecurableObjectType, string SecurableObjectGUID, string DataObjectID, string SectionName, string MemberName, string Name, string Description, bool IsDetail)            
        {
            _name = Name;
            _description = Description;
            _dataObjectID = DataObjectID;            
            _sectionName = SectionName;
            _memberName = MemberName;
            _securableObjectType = SecurableObjectType;
            _isDetail = IsDetail;
            _securableObjectGUID = SecurableObjectGUID;
            // The enum is written as its integer value, then the fields are joined with '|'.
            // Example: type 2, GUID "G", data object "D", section "S", member "M" gives
            // "2|G|D|S|M". A null field adds nothing, so nulls and empty strings give the same
            // key.
            _key = Convert.ToString((int)_securableObjectType) + '|' +
                      _securableObjectGUID + '|' +
                      _dataObjectID + '|' +
                      _sectionName + '|' +
                      _memberName;
        }

        public string Name
        {
            get { return _name; }
        }

        public string Description
        {
            get { return _description; }
        }

        public string DataObjectID
        {
            get { return _dataObjectID; }
        }

        public string SectionName
        {
            get { return _sectionName; }
        }

        public string MemberName
        {
            get { return _memberName; }
        }

        public SecurableObjectTypeEnum SecurableObjectType
        {
            get { return _securableObjectType; }
        }

        public string SecurableObjectGUID
        {
            get { return _securableObjectGUID; }
        }

        public bool IsDetail
        {
            get { return _isDetail; }
        }

        public int OverridesCount
        {
            get { return _overridesCount; }
            set { _overridesCount = value; }
        }

        public bool OverridesCountInitialized
        {
            get { return _overridesCountInitialized; }
            set { _overridesCountInitialized = value; }
        }

        /// <summary>
        /// Computed once in the constructor; since the parts cannot change, it stays valid for the
        /// object's lifetime.
        /// </summary>
        public string Key
        {
            get { return _key; }
        }
    }
}
