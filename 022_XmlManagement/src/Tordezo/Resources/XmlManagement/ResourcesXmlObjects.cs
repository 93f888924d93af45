using System;
using System.Collections.Generic;
using System.Collections;

namespace Tordezo.Resources.XmlManagement
{
	public enum ObjectType
	{
		Menu=-1,
		Form=1,
		Report =2,
		ToBeDefined=3,
		FormDetail = 4,
		DataObject = 8,
		FormExtended = 32,
		Page = 64,
		Collection = 128,
		TabularGroup = 256
	}

    [CLSCompliant(true)]
	public class TranslatedControl
	{
        private Dictionary<string, TranslatedProperty> _translatedPropertiesDictionnary;
        private Dictionary<string, TranslatedControl> _childControlsDictionnary;

        private string _controlName;
        private ObjectType _objectType;
        private string _guid;
        private TranslatedControl _parentControl;
        private List<TranslatedProperty> _translatedProperties;
        private List<TranslatedControl> _childControls;

        public string ControlName { get { return _controlName; } }
        public string Guid { get { return _guid; } }
        /// <summary>
        /// The setter allows the type to be changed after construction. The XML writer reads the
        /// value at write time.
        /// </summary>
        public ObjectType ObjectType { get { return _objectType; } set { _objectType = value; } }
        public TranslatedControl ParentControl { get { return _parentControl; } }
        [CLSCompliant(false)]
        public IList<TranslatedProperty> TranslatedProperties { get { return _translatedProperties.AsReadOnly(); } }
        [CLSCompliant(false)]
        public IList<TranslatedControl> ChildControls { get { return _childControls.AsReadOnly(); } }

        /// <summary>
        /// Constructor initializing the translated control name only
        /// </summary>
        /// <param name="controlName">A controlName to represent</param>
        [CLSCompliant(false)]
		public TranslatedControl(string controlName) : this(controlName, null, string.Empty, -1) { }

        /// <summary>
        /// Constructor initializing the translated control
        /// </summary>
        /// <param name="controlName">A controlName to represent</param>
        /// <param name="parentControl">A parent TranslatedControl</param>
        [CLSCompliant(false)]
        public TranslatedControl(string controlName, TranslatedControl parentControl, string guid, int objectType) 
        {
            // Initialize also links this control into parentControl's children.
            Initialize(controlName, parentControl, guid, objectType);
        }

        [CLSCompliant(true)]
        public TranslatedControl() { }

        [CLSCompliant(true)]
        public void Initialize(string controlName, TranslatedControl parentControl, string guid, int objectType)
        {
            _controlName = controlName;
            _guid = guid;
            // Any int is cast without a check. -1 maps to Menu, which is also the default that the
            // name-only constructors pass in.
            _objectType = (ObjectType)objectType;
            _parentControl = parentControl;

            _translatedProperties = new List<TranslatedProperty>();
            _translatedPropertiesDictionnary = new Dictionary<string, TranslatedProperty>();

            _childControls = new List<TranslatedControl>();
            _childControlsDictionnary = new Dictionary<string, TranslatedControl>();

            // Registering through SetChildControl(TranslatedControl) replaces an existing child of
            // the same name in the parent.
            if (parentControl != null)
                parentControl.SetChildControl(this);
        }

        /// <summary>
        /// Returns the TranslatedProperty of this control's TranslatedProperties matching propertyName, or creates one if none exists
        /// </summary>
        /// <param name="propertyName">the property name to search for or to create</param>
        /// <returns>an existing or a new TranslatedProperty</returns>
        [CLSCompliant(true)]
        public TranslatedProperty SetProperty(string propertyName)
		{
            TranslatedProperty prop;

            // The list keeps insertion order for writing, and the dictionary gives lookup by name.
            // Both must always hold the same objects.
            if (_translatedPropertiesDictionnary.ContainsKey(propertyName))
                prop = _translatedPropertiesDictionnary[propertyName];
            else
            {
                prop = new TranslatedProperty(this, propertyName);
                // The list keeps insertion order for the writer, and the dictionary gives lookup
                // by name. Both must always be updated together.
                _translatedProperties.Add(prop);
                _translatedPropertiesDictionnary.Add(propertyName, prop);
            }

            return prop;
        }

        [CLSCompliant(true)]
        public TranslatedProperty GetProperty(int pos)
        {
            return _translatedProperties[pos];
        }

        [CLSCompliant(true)]
        public TranslatedProperty GetPropertyByName(string propertyName)
        {
            if (_translatedPropertiesDictionnary.ContainsKey(propertyName))
                return _translatedPropertiesDictionnary[propertyName];

            return null;
        }

        [CLSCompliant(true)]
        public int GetPropertyCount() { return _translatedProperties.Count; }

        /// <summary>
        /// Returns a new or an existing TranslatedProperty with specified text (lcid) translation
        /// </summary>
        /// <param name="propertyName">the property name to search for or create</param>
        /// <param name="text">The translation</param>
        /// <param name="LCID">The LCID of the translation</param>
        /// <returns>A new or an existing TranslatedProperty</returns>
        [CLSCompliant(true)]
        public TranslatedProperty SetTranslation(string propertyName, int LCID, string text)
        {
            TranslatedProperty translation = SetProperty(propertyName);
            translation.SetTranslation(LCID, text);
            return translation;
        }

        [CLSCompliant(true)]
        public TranslatedProperty SetTranslations(string propertyName, TranslationsSet translations)
        {
            return SetTranslations(propertyName, translations.ToArray());
        }

        /// <summary>
        /// Returns a new or an existing TranslatedProperty with a set of translations
        /// </summary>
        /// <param name="propertyName">the property name to search for or create</param>
        /// <param name="translations">an array of translations</param>
        /// <returns>A new or an existing TranslatedProperty</returns>
        [CLSCompliant(false)]
        public TranslatedProperty SetTranslations(string propertyName, params Translation[] translations)
        {
            TranslatedProperty property = SetProperty(propertyName);
            // Each translation replaces any earlier one with the same LCID, so within the array
            // the last duplicate wins.
            foreach (Translation translation in translations)
                property.SetTranslation(translation);

            return property;
        }

        /// <summary>
        /// Gets an existing child control by its name
        /// </summary>
        /// <param name="childControlName">the name of the child control to search for</param>
        /// <returns>an existing TranslatedControl, or null</returns>
        [CLSCompliant(true)]
        public TranslatedControl GetChildControl(string childControlName)
        {
            if (_childControlsDictionnary.ContainsKey(childControlName))
                return _childControlsDictionnary[childControlName];

            return null;
        }

        /// <summary>
        /// Gets an existing child control by its guid
        /// </summary>
        /// <param name="guid">the guid of the child control to search for</param>
        /// <returns>an existing TranslatedControl, or null</returns>
        [CLSCompliant(true)]
        public TranslatedControl GetChildControlByGuid(string guid)
        {
            foreach (TranslatedControl child in _childControls)
            {
                // The guid comparison ignores case, and the first match in insertion order is
                // returned.
                if (string.Compare(child.Guid, guid, true) == 0) return child;
            }

            return null;
        }

        [CLSCompliant(true)]
        public int GetChildControlCount() { return _childControls.Count; }

        /// <summary>
        /// Returns a new or an existing TranslatedControl matching childControlName
        /// </summary>
        /// <param name="childControlName">The name of the child control</param>
        /// <returns>A new or an existing TranslatedControl</returns>
        public TranslatedControl SetChildControl(string childControlName)
		{
            return SetChildControl(childControlName, string.Empty, -1);
        }

        /// <summary>
        /// Returns a new or an existing TranslatedControl matching childControlName
        /// </summary>
        /// <param name="childControlName">The name of the child control</param>
        /// <returns>A new or an existing TranslatedControl</returns>
        public TranslatedControl SetChildControl(string childControlName, string guid, int objectType)
        {
            TranslatedControl childControl;
            // An existing child is returned as it is, and the guid and objectType passed in are
            // ignored.
            if (_childControlsDictionnary.ContainsKey(childControlName))
                childControl = _childControlsDictionnary[childControlName];
            else
                childControl = new TranslatedControl(childControlName, this, guid, objectType);

            return childControl;
        }

        /// <summary>
        /// Adds childControl as a child control, replacing any existing child control with the same name
        /// </summary>
        /// <param name="childControl">The child control</param>
        /// <returns>The added TranslatedControl</returns>
        public TranslatedControl SetChildControl(TranslatedControl childControl)
        {
            // The old child is removed from both collections before the new one is added. Without
            // this, Dictionary.Add would throw on the duplicate name.
            if (_childControlsDictionnary.ContainsKey(childControl.ControlName))
            {
                _childControls.Remove(_childControlsDictionnary[childControl.ControlName]);
                _childControlsDictionnary.Remove(childControl.ControlName);
            }

            // A replacing child goes to the end of the list, so the order of children can change.
            _childControlsDictionnary.Add(childControl.ControlName, childControl);
            _childControls.Add(childControl);

            return childControl;
        }
	}

    /// <summary>
    /// Describes a property containing translations
    /// </summary>
    [CLSCompliant(true)]
    public class TranslatedProperty
    {
        private Dictionary<int, Translation> _translationsDictionnary;

        private string _propertyName;
        private List<Translation> _translations;
        private TranslatedControl _control;

        public string PropertyName { get { return _propertyName; } }
        [CLSCompliant(false)]
        public IList<Translation> Translations { get { return _translations.AsReadOnly(); } }
        public TranslatedControl Control { get { return _control; } }

        /// <summary>
        /// Returns a TranslationsSet containing the Translations of this TranslatedProperty
        /// </summary>
        [CLSCompliant(true)]
        public TranslationsSet GetTranslations() 
        {
            return new TranslationsSet(_translations.ToArray());
        }

        /// <summary>
        /// Initialize a TranslatedProperty object
        /// </summary>
        /// <param name="property">The property name</param>
        internal TranslatedProperty(TranslatedControl control, string property)
        {
            _control = control;

            _translationsDictionnary = new Dictionary<int, Translation>();

            _propertyName = property;
            _translations = new List<Translation>();
        }

        /// <summary>
        /// Sets a new translation in the TranslatedProperty object
        /// </summary>
        /// <param name="text">The translation</param>
        /// <param name="LCID">The LCID of the translation</param>
        internal void SetTranslation(int LCID, string text)
        {
            Translation translation;

            // An existing translation is updated in place. It keeps its list position, and any
            // holder of that Translation object sees the new text.
            if (_translationsDictionnary.ContainsKey(LCID))
            {
                translation = _translationsDictionnary[LCID];
                translation.Text = text;
            }
            else
            {
                translation = new Translation(text, LCID);
                _translationsDictionnary.Add(LCID, translation);
                _translations.Add(translation);
            }
        }

        internal void SetTranslation(Translation translation)
        {
            // Unlike the overload above, this swaps in the given object and moves it to the end of
            // the list.
            if (_translationsDictionnary.ContainsKey(translation.LCID))
            {
                _translations.Remove(_translationsDictionnary[translation.LCID]);
                _translationsDictionnary.Remove(translation.LCID);
            }

            _translationsDictionnary.Add(translation.LCID, translation);
            _translations.Add(translation);
        }
    }

    [CLSCompliant(true)]
    public class Translation
    {
        private string _text;
        private int _LCID;

        [CLSCompliant(false)]
        public string Text { get { return _text; } internal set { _text = value; } }
        [CLSCompliant(false)]
        public int LCID { get { return _LCID; } }

        [CLSCompliant(true)]
        public string GetText()
        {
            return _text;
        }

        /// <summary>
        /// Returns the LCID of the Translation in an Hexadecimal string
        /// </summary>
        [CLSCompliant(true)]
        public string GetHexaStringLCID()
        {
            // Hex "X" is uppercase with no prefix, padded to at least four digits, for example
            // 1036 gives "040C". Wider values are not cut.
            return _LCID.ToString("X").PadLeft(4, '0');
        }

        public Translation(string text, int LCID)
        {
            _text = text;
            _LCID = LCID;
        }
    }

    [CLSCompliant(true)]
    public class TranslationControlSet : IEnumerable<TranslatedControl>, IEnumerable
    {
        private List<TranslatedControl> _rootsControls;

        public TranslationControlSet(TranslatedControl[] controls)
        {
            _rootsControls = new List<TranslatedControl>();
            // The array is copied into a new list, so adding to the set later does not change the
            // caller's array.
            _rootsControls.AddRange(controls);
        }

        public TranslationControlSet()
        {
            _rootsControls = new List<TranslatedControl>();
        }

        [CLSCompliant(true)]
        public void Add(TranslatedControl translatedControl)
        {
            _rootsControls.Add(translatedControl);
        }

        [CLSCompliant(true)]
        public TranslatedControl Get(int i)
        {
            return _rootsControls[i];
        }

        [CLSCompliant(true)]
        public int Count()
        {
            return _rootsControls.Count;
        }

        #region IEnumerable<TranslatedControl> Members

        public IEnumerator<TranslatedControl> GetEnumerator()
        {
            return _rootsControls.GetEnumerator();
        }

        #endregion

        #region IEnumerable Members

        IEnumerator IEnumerable.GetEnumerator()
        {
            return _rootsControls.GetEnumerator();
        }

        #endregion
    }

    [CLSCompliant(true)]
    public class TranslationsSet : IEnumerable<Translation>, IEnumerable
    {
        private List<Translation> _translations;

        public TranslationsSet(Translation[] controls)
        {
            _translations = new List<Translation>();
            _translations.AddRange(controls);
        }

        public TranslationsSet()
        {
            _translations = new List<Translation>();
        }

        [CLSCompliant(true)]
        public void Add(Translation Translation)
        {
            _translations.Add(Translation);
        }

        [CLSCompliant(true)]
        public Translation Get(int i)
        {
            return _translations[i];
        }

        [CLSCompliant(false)]
        public Translation[] ToArray()
        {
            return _translations.ToArray();
        }

        [CLSCompliant(true)]
        public int Count()
        {
            return _translations.Count;
        }

        #region IEnumerable<Translation> Members

        public IEnumerator<Translation> GetEnumerator()
        {
            return _translations.GetEnumerator();
        }

        #endregion

        #region IEnumerable Members

        IEnumerator IEnumerable.GetEnumerator()
        {
            return _translations.GetEnumerator();
        }

        #endregion


    }

}
