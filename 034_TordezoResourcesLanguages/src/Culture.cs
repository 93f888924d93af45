using System;
using LormeVio;

namespace Tordezo.Resources.Languages
{
    /// <summary>
    /// Plain copy of a LormeVio culture's fields. Later changes to the source object are not
    /// reflected here.
    /// </summary>
    public class Culture
    {
        private int _id;
        private string _englishName;
        private string _displayName;
        private string _name;
        private int _lcid;
        private string _lcidHex;
        private string _parentCulture;
        private string _fallbackCulture;
        private string _addonId;

        #region Constructor 

        /// <summary>
        /// Takes a snapshot of every field through the _ICulture interface. baseCulture must be
        /// non-null and must implement _ICulture, or the cast throws.
        /// </summary>
        public Culture(LormeVio.ICulture baseCulture)
        {
            _id = baseCulture.ID;
            _englishName = baseCulture.EnglishName;
            _displayName = baseCulture.DisplayName;
            _name = baseCulture.Name;
            _lcid = baseCulture.Lcid;
            _lcidHex = baseCulture.LCIDHex;
            _parentCulture = baseCulture.ParentCulture;
            _fallbackCulture = baseCulture.FallbackCulture;
            _addonId = baseCulture.AddonId;
        }
        #endregion 

        #region Public properties 
        /// <summary>
        /// Culture id
        /// </summary>
        public int Id
        {
            get { return _id; }
            set { _id = value; }
        }
        
        /// <summary>
        /// English name of this culture
        /// </summary>
        public string EnglishName
        {
            get { return _englishName; }
            set { _englishName = value; }
        }
        
        /// <summary>
        /// Display name of this culture
        /// </summary>
        public string DisplayName
        {
            get { return _displayName; }
            set { _displayName = value; }
        }
        
        /// <summary>
        /// Name of this culture
        /// </summary>
        public string Name
        {
            get { return _name; }
            set { _name = value; }
        }
        
        /// <summary>
        /// Lcid value
        /// </summary>
        public int Lcid
        {
            get { return _lcid; }
            set { _lcid = value; }
        }
        
        /// <summary>
        /// Lcid as hex string
        /// </summary>
        public string LcidHex
        {
            get { return _lcidHex; }
            set { _lcidHex = value; }
        }
        
        /// <summary>
        /// Parent culture of this culture, could be null
        /// </summary>
        public string ParentCulture
        {
            get { return _parentCulture; }
            set { _parentCulture = value; }
        }
        
        /// <summary>
        /// Fallback culture that is used when a resource
        /// is missing in this culture
        /// </summary>
        public string FallbackCulture
        {
            get { return _fallbackCulture; }
            set { _fallbackCulture = value; }
        }
        
        /// <summary>
        /// Specify if this culture is a default culture
        /// (false) or if its a culture defined by a module
        /// (true)
        /// </summary>
        public bool IsAddonCulture
        {
            get { return !String.IsNullOrEmpty(_addonId); }
        }
        
        /// <summary>
        /// Module id of the GUID for Addon cultures
        /// </summary>
        public string AddonId
        {
            get { return _addonId; }
            set { _addonId = value; }
        }
        
        /// <summary>
        /// Get the primary key of this language entry 
        /// </summary>
        public string Key
        {
            // Addon cultures are keyed by LCID hex plus addon id, so two cultures sharing an LCID
            // still get different keys. For example, "0409" with addon "X" gives "0409X". A
            // culture with no addon is keyed by LCID alone.
            get
            {
                if (IsAddonCulture)
                {
                    return _lcidHex + _addonId;
                }
                else
                {
                    return _lcidHex;
                }
            }
        }
        #endregion
    }
}
