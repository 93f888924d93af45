/*
 * Holds the strings of one project for one LCID as parallel id and text arrays, filled in call
 * order by AddEntry after Init sizes them. Lookups binary-search the id array, so ids must be
 * added already sorted; nothing here sorts them.
 */
using System;

namespace Tordezo.Resources.Languages
{
    public class Resource
    {
        /// <summary>
        /// One slot from the start, so a lookup before Init still has an element to search.
        /// </summary>
        int[] _index = new int[1];
        string[] _value = new string[1];
        string _lcid;
        string _projectName;
        int _count;
        int _currentPos;

        public string LCID
        {
            get { return _lcid; }
            set { _lcid = value; }
        }

        public string ProjectName
        {
            get { return _projectName; }
            set { _projectName = value; }
        }
        
        public int GetIndex(int id)
        {
            return ArraySearch.BinarySearch(id, ref _index);
        }
        
        public string GetStringAt(int index)
        {
            return _value[index];
        }

        public string GetString(int id)
        {
            int index = ArraySearch.BinarySearch(id, ref _index);
            if (index >= 0)
            {
                return _value[index];
            }
            else
            {
                // A missing id yields a marker such as "*42*" for id 42 instead of null.
                return "*" + id + "*";
            }
        }

        public void Init(string project, int count, int empty)
        {
            _projectName = project;
            // Capacity counts only entries expected to have text: count 10 with empty 3 gives 7
            // slots; with count 0 the one-slot arrays are kept.
            _count = count - empty;
            _currentPos = 0;
            if (count > 0)
            {
                Array.Resize(ref _index, _count);
                Array.Resize(ref _value, _count);
            }
        }
        
        public bool AddEntry(int id, string value)
        {
            // Entries with null or empty text are refused. The guard refuses entries once
            // _currentPos reaches the end of the arrays.
            if (!(_currentPos >= _index.Length || string.IsNullOrEmpty(value)))
            {
                _index[_currentPos] = id;
                _value[_currentPos] = value;
                _currentPos++;
                return true;
            } 
            else 
            {
                return false;
            }
        }
    }
}
