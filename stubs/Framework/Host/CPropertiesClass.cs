// Framework stand-in: a property bag (LormeVio.CProperties), here the configuration that
// CApplication.LoadConfig reads.
using System.Collections.Generic;

namespace Tordezo.Stubs.Framework
{
    public class CPropertiesClass : LormeVio.CProperties
    {
        readonly Dictionary<string, object> _values = new Dictionary<string, object>(System.StringComparer.OrdinalIgnoreCase);

        public object GetProperty(string Name, object DefaultValue = null)
        {
            object value;
            // A default the caller left out arrives as Missing, and gives Nothing.
            return _values.TryGetValue(Name, out value) ? value : DefaultValue is System.Reflection.Missing ? null : DefaultValue;
        }

        internal void Set(string name, object value)
        {
            _values[name] = value;
        }

        internal string GetText(string name, string defaultValue)
        {
            object value = GetProperty(name, null);
            return value == null ? defaultValue : value.ToString();
        }

        public int Count { get { return _values.Count; } }

        public void Add(string Name, object Value)
        {
            _values.Add(Name, Value);
        }

        public void SetProperty(string Name, object Value)
        {
            _values[Name] = Value;
        }

        public bool Exists(string Name)
        {
            return _values.ContainsKey(Name);
        }

        public void Remove(string Name)
        {
            _values.Remove(Name);
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
