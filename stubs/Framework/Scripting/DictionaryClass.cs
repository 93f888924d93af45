// Framework stand-in: Scripting.Dictionary, the scripting runtime's dictionary: items under keys
// (compared as they are), kept in the order they were added; Add refuses a key already there.
using System.Collections.Specialized;

namespace Scripting
{
    public class DictionaryClass : Dictionary
    {
        readonly OrderedDictionary _items = new OrderedDictionary();

        public void Add(ref object Key, ref object Item)
        {
            _items.Add(Key, Item);
        }

        public int Count { get { return _items.Count; } }

        public bool Exists(ref object Key)
        {
            return _items.Contains(Key);
        }

        /// <summary>The items, in order, as an array.</summary>
        public object Items()
        {
            var items = new object[_items.Count];
            _items.Values.CopyTo(items, 0);
            return items;
        }

        /// <summary>The keys, in order, as an array.</summary>
        public object Keys()
        {
            var keys = new object[_items.Count];
            _items.Keys.CopyTo(keys, 0);
            return keys;
        }

        public void Remove(ref object Key)
        {
            _items.Remove(Key);
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::Scripting.IDictionary.this[global::System.Object Key] { get { throw new global::System.NotImplementedException(); } set { throw new global::System.NotImplementedException(); } }
        void global::Scripting.IDictionary.RemoveAll() { throw new global::System.NotImplementedException(); }
        global::System.Collections.IEnumerator global::Scripting.IDictionary.GetEnumerator() { throw new global::System.NotImplementedException(); }
        global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
