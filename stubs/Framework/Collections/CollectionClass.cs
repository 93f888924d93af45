// Framework stand-in: VBA.Collection, the Visual Basic collection the core hands its lists in
// (permission lists…): items in order, 1-based, optionally keyed (keys without regard to case).
using System;
using System.Collections;
using System.Collections.Generic;

namespace Tordezo.Stubs.Framework
{
    public class CollectionClass : VBA.Collection
    {
        readonly List<object> _items = new List<object>();
        readonly List<string> _keys = new List<string>();

        int IndexOf(object Index)
        {
            if (Index is string)
                return _keys.FindIndex(k => string.Equals(k, (string)Index, StringComparison.OrdinalIgnoreCase));
            return Convert.ToInt32(Index) - 1;
        }

        public object Item(ref object Index)
        {
            int i = IndexOf(Index);
            if (i < 0 || i >= _items.Count)
                throw new IndexOutOfRangeException();
            return _items[i];
        }

        /// <summary>
        /// Unlike VBA's Collection, which raises an error when the key is already used or when both
        /// Before and After are given, this stub checks neither: a repeated key is stored again, so
        /// a lookup by that key finds the first one, and Before wins over After.
        /// </summary>
        public void Add(ref object Item, ref object Key, ref object Before, ref object After)
        {
            int at = _items.Count;
            if (Before != null && !(Before is System.Reflection.Missing)) at = IndexOf(Before);
            else if (After != null && !(After is System.Reflection.Missing)) at = IndexOf(After) + 1;
            _items.Insert(at, Item);
            _keys.Insert(at, Key as string);
        }

        /// <summary>Adds the item at the end, under the key when one is given.</summary>
        internal void Add(object item, string key = null)
        {
            object k = key, none = null;
            Add(ref item, ref k, ref none, ref none);
        }

        public int Count()
        {
            return _items.Count;
        }

        public void Remove(ref object Index)
        {
            int i = IndexOf(Index);
            _items.RemoveAt(i);
            _keys.RemoveAt(i);
        }

        public IEnumerator GetEnumerator()
        {
            return _items.GetEnumerator();
        }
    }
}

namespace Tordezo.Stubs.Framework
{
    /// <summary>Framework stand-in: SysaFen.CErrors, the errors of a connection (SysaFen.CError).</summary>
    public class CErrorsClass : SysaFen.CErrors
    {
        readonly List<SysaFen.CError> _errors = new List<SysaFen.CError>();

        public int Count { get { return _errors.Count; } }
        public void Add(int ErrNumber, string Description, string Source, string SQLState) { _errors.Add(new CErrorClass(ErrNumber, Description)); }
        public void Remove(int Index) { _errors.RemoveAt(Index - 1); }
        public IEnumerator GetEnumerator() { return _errors.GetEnumerator(); }

        class CErrorClass : SysaFen.CError
        {
            internal CErrorClass(int number, string description) { ErrorNumber = number; Description = description; }
            public int ErrorNumber { get; private set; }
            public string Description { get; private set; }
        }
    }
}
