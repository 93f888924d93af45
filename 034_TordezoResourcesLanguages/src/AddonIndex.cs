/*
 * Tracks which addon ids have been loaded for each LCID, using sorted parallel arrays with a
 * shared case-insensitive binary search and quicksort. AddonIndex maps each LCID string to an
 * AddonIndexElement through two arrays that are re-sorted together after every new LCID, so
 * position i in one matches position i in the other. Each AddonIndexElement keeps its own sorted
 * array of addon ids, inserting by append-then-sort and removing by shifting left. ArraySearch
 * supplies the lookups, and its binary searches assume the array is already sorted, which is why
 * every insert here is followed by a sort.
 */
using System;
using LormeVio;

namespace Tordezo.Resources.Languages
{
    public class AddonIndex
    {

        /// <summary>
        /// LCID keys, sorted case-insensitively; slot i names the element stored at _addonIndex[i].
        /// </summary>
        string[] _index;
        
        /// <summary>
        /// Element for the LCID at the same position in _index; the two arrays are always resized
        /// and swapped together.
        /// </summary>
        AddonIndexElement[] _addonIndex;

        /// <summary>
        /// Specify if resources Lcid initialized
        /// </summary>
        bool _firstLcidLoaded;

        /// <summary>
        /// Shortcut for the LCID and addon id taken from a LormeVio culture.
        /// </summary>
        internal bool IsLoaded(ICulture culture)
        {
            return IsLoaded(culture.LCIDHex, culture.AddonId);
        }

        internal bool IsLoaded(string lcid, string addonId)
        {
            // GetAddonIndex returns null for an LCID never added, so such an LCID reports false
            // rather than throwing.
            AddonIndexElement loadedAddonIndex = GetAddonIndex(lcid);
            if (loadedAddonIndex != null)
            {
                return loadedAddonIndex.IsLoaded(addonId);
            }
            return false;
        }

        internal string GetAddonIdent(string lcid)
        {
            AddonIndexElement loadedAddonIndex = GetAddonIndex(lcid);
            if (loadedAddonIndex != null)
            {
                // Only the first entry of the sorted id array is returned, so for an LCID holding
                // ids "b" and "a" the result is "a"; an LCID with no ids, or whose last id was
                // removed, gives null.
                if (loadedAddonIndex.HasAddonIdent)
                {
                    return loadedAddonIndex.GetAddonIndexElement(0);
                }
            }
            return null;
        }

        internal void Remove(string lcid, string addonId)
        {
            AddonIndexElement loadedAddonIndex = GetAddonIndex(lcid);
            // Removing from an unknown LCID does nothing; the LCID itself stays in the index even
            // after its last addon id is gone, with HasAddonIdent then false.
            if (loadedAddonIndex != null)
            {
                loadedAddonIndex.Remove(addonId);
            }
        }

        internal void Add(ICulture culture)
        {
            Add(culture.LCIDHex, culture.AddonId);
        }

        internal void Add(string lcid, string addonId)
        {
            AddonIndexElement loadedAddonIndex = GetAddonIndex(lcid);
            if (loadedAddonIndex == null)
            {
                loadedAddonIndex = new AddonIndexElement();
                // Before the first add, slot 0 holds the placeholder made by the constructor, so
                // it is overwritten instead of growing the arrays to two entries.
                if (!_firstLcidLoaded)
                {
                    Array.Resize(ref _index, 1);
                    Array.Resize(ref _addonIndex, 1);
                    _index[0] = lcid;
                    _addonIndex[0] = loadedAddonIndex;
                    _firstLcidLoaded = true;
                }
                else
                {
                    // count is the old length and therefore the new last index, so sorting
                    // 0..count places the appended LCID. Example: ["0407","040C"] plus "0409"
                    // becomes ["0407","040C","0409"], then ["0407","0409","040C"], with the
                    // elements moved in step.
                    int count = _index.Length;
                    Array.Resize(ref _index, count + 1);
                    Array.Resize(ref _addonIndex, count + 1);
                    _index[count] = lcid;
                    _addonIndex[count] = loadedAddonIndex;
                    ArraySearch.QuickSort(0, count, ref _index, ref _addonIndex);
                }
            }
            // Runs for both new and existing LCIDs; the element ignores an id it already holds.
            loadedAddonIndex.Add(addonId);
        }

        private AddonIndexElement GetAddonIndex(string lcid)
        {
            // Slot 0 is only a placeholder until the first Add, so nothing is searched before
            // then.
            if (_firstLcidLoaded)
            {
                int idx = ArraySearch.BinarySearch(lcid, ref _index);
                if (idx != -1)
                {
                    return _addonIndex[idx];
                }
            }
            return null;
        }

        public AddonIndex()
        {
            // Array.Resize on the null fields creates one-element arrays, so the searches always
            // have an element to read; the slot stays unused until _firstLcidLoaded is set.
            Array.Resize(ref _index, 1);
            Array.Resize(ref _addonIndex, 1);
        }
    }

    /// <summary>
    /// Sorted, duplicate-free set of addon ids for one LCID; _hasAddonIdent, not the array length,
    /// says whether the set is empty.
    /// </summary>
    class AddonIndexElement
    {
        string _lcid;
        
        /// <summary>
        /// False means the set is empty even though _addonIdent may still hold the one entry left
        /// by Remove.
        /// </summary>
        bool _hasAddonIdent;

        string[] _addonIdent;

        #region Public properties 

        /// <summary>
        /// Specify if this lcid contains a single addonIdent
        /// When this is the case, the indexer contains the 
        /// addonIdent of the module. 
        /// </summary>
        internal bool HasAddonIdent
        {
            get { return _hasAddonIdent; }
            set { _hasAddonIdent = value; }
        }
        
        /// <summary>
        /// LCID of this module
        /// </summary>
        internal string Lcid
        {
            get { return _lcid; }
            set { _lcid = value; }
        }

        #endregion 
        
        /// <summary>
        /// Index 0 is the lowest id in case-insensitive order; callers check HasAddonIdent first
        /// because the array may be null or hold a removed id.
        /// </summary>
        internal string GetAddonIndexElement(int index)
        {
            return _addonIdent[index];
        }
        
        /// <summary>
        /// Writes straight into the sorted array; a value put out of order makes later binary
        /// searches miss entries.
        /// </summary>
        internal void SetAddonIndexElement(int index, string value)
        {
            _addonIdent[index] = value;
        }
        
        /// <summary>
        /// Add a new module to this resources. 
        /// Parameter addonId contains a module
        /// GUID to be added.
        /// </summary>
        /// <param name="addonId"></param>
        internal void Add(string addonId)
        { 
            int idx = 0;
            int last = 0;
            // Using -1 when empty forces the insert path without searching a null or leftover
            // array.
            if (_hasAddonIdent)
            {
                idx = ArraySearch.BinarySearch(addonId, ref _addonIdent);
            }
            else
            {
                idx = -1;
            }
            // test if module does not exists 
            if (idx == -1)
            {
                // if this is a new module 
                if (!_hasAddonIdent)
                {
                    // Creates or reuses a one-element array, overwriting any entry left behind by
                    // Remove.
                    Array.Resize(ref _addonIdent, 1);
                    _addonIdent[0] = addonId;
                    _hasAddonIdent = true;
                }
                else
                {
                    // resize the array that stores all the addon idents 
                    last = _addonIdent.Length;
                    // A case-insensitive duplicate was found by the search above and never reaches
                    // this append; sorting 0..last then moves the new id into place.
                    Array.Resize(ref _addonIdent, last + 1);
                    _addonIdent[last] = addonId;
                    // sort the addon idents 
                    ArraySearch.QuickSort(0, last, _addonIdent);
                }
            }
        }

        internal void Remove(string addonId)
        { 
            int idx, newLength, i;
            if (_hasAddonIdent)
            {
                // search for the specified module id 
                idx = ArraySearch.BinarySearch(addonId, ref _addonIdent);
                if (idx != -1)
                {
                    // test if the array contains only one element
                    newLength = _addonIdent.Length - 1;
                    // A single remaining id is only flagged, not shrunk to an empty array, because
                    // BinarySearch reads vector[lower] before its loop and needs at least one
                    // element.
                    if (idx == 0 && newLength == 0)
                    {
                        _hasAddonIdent = false;
                    }
                    else
                    {
                        // Shift left over the removed slot, then drop the last one. Example:
                        // ["a","b","c"] removing "b" copies "c" into slot 1 and resizes to
                        // ["a","c"]; order is kept, so no re-sort is needed.
                        for (i = idx; i < newLength; i++)
                        {
                            _addonIdent[i] = _addonIdent[i + 1];
                        }
                        Array.Resize(ref _addonIdent, newLength);
                    }
                }
            }
        }
        
        /// <summary>
        /// Specify if the resources are already loaded
        /// </summary>
        /// <param name="addonId">module id to search for</param>
        /// <returns>returns True if the requested module is already loaded</returns>
        internal bool IsLoaded(string addonId)
        {
            if (_hasAddonIdent)
            {
                return ArraySearch.BinarySearch(addonId, ref _addonIdent) != -1;
            }
            return false;
        }
    }

    /// <summary>
    /// Fast search method for arrays, with binary searching
    /// suited only for sorted arrays
    /// </summary>
    sealed class ArraySearch
    {

        /// <summary>
        /// Binary search on an int array sorted in either direction, returning the matched index or
        /// -1; both ends are read before the loop, so the array needs at least one element.
        /// </summary>
        public static int BinarySearch(int value, ref int[] vector)
        {
            int upper, lower, index;
            int descending;
            int idx;

            //
            // identify the array boundaries, and initialize search
            //
            lower = vector.GetLowerBound(0);
            upper = vector.GetUpperBound(0);
            //
            // default result value, no element found 
            //
            idx = -1;
            // Direction is inferred from the two ends: a first element greater than the last means
            // descending, and the XOR below then flips which half is kept.
            descending = vector[lower].CompareTo(vector[upper]) > 0 ? 1 : 0;
            //
            // search now ...
            //
            do
            {
                index = (lower + upper) / 2;
                //
                // test for equality, to abort
                //
                if (vector[index] == value)
                {
                    idx = index;
                    break;
                }
                //
                // change search space, divide it by 2
                //
                if ((vector[index] < value) ^ (descending == 1))
                {
                    lower = index + 1;
                }
                else
                {
                    upper = index - 1;
                }
            } while (lower <= upper);
            //
            // return index found, -1 if nothing found
            //
            return idx;
        }

        /// <summary>
        /// Same algorithm for strings with case-insensitive comparison, so "abc" matches "ABC".
        /// Example: searching "0410" in ["0407","0409","040C"], mid 1 is "0409", smaller, so lower
        /// becomes 2; "040C" is also smaller, lower becomes 3 and the loop ends with -1.
        /// </summary>
        public static int BinarySearch(string value, ref string[] vector)
        {
            int upper, lower, index;
            int descending;
            int idx;

            lower = vector.GetLowerBound(0);
            upper = vector.GetUpperBound(0);
            idx = -1;
            descending = string.Compare(vector[lower], vector[upper], true) > 0 ? 1 : 0;
            do
            {
                index = (lower + upper) / 2;
                if (string.Compare(vector[index], value, true) == 0)
                {
                    idx = index;
                    break;
                }
                if ((string.Compare(vector[index], value, true) < 0) ^ (descending == 1))
                {
                    lower = index + 1;
                }
                else
                {
                    upper = index - 1;
                }
            } while (lower <= upper);
            return idx;
        }

        /// <summary>
        /// Sorts the key array and a Resource array together over lowerBound..upperBound inclusive,
        /// passing null for the other payload type.
        /// </summary>
        public static void QuickSort(int lowerBound, int upperBound, ref string[] index, ref Resource[] vector)
        {
            AddonIndexElement[] tempVector = null;
            QuickSort(lowerBound, upperBound, ref index, ref vector, ref tempVector);
        }

        /// <summary>
        /// Same as above for AddonIndexElement payloads, with the Resource slot null.
        /// </summary>
        public static void QuickSort(int lowerBound, int upperBound, ref string[] index, ref AddonIndexElement[] vector)
        {
            Resource[] tempVector = null;
            QuickSort(lowerBound, upperBound, ref index, ref tempVector, ref vector);
        }

        /// <summary>
        /// Hoare-style partition around the middle key; keys and whichever payload array is
        /// non-null are swapped in step, so each key keeps its payload.
        /// </summary>
        static void QuickSort(int lowerBound, int upperBound, ref string[] index, ref Resource[] vector1, ref AddonIndexElement[] vector2)
        {
            int i;
            int j;
            string tempIndex;
            object tempVector;
            string pivot;
            object[] vector;
            // The typed array is used as object[] through array covariance so one loop can swap
            // either payload; vector1 wins when both are given.
            if (vector1 != null)
            {
                vector = vector1;
            }
            else
            {
                vector = vector2;
            }
            i = lowerBound;
            j = upperBound;
            // The pivot is copied as a value, so later swaps do not move it.
            pivot = index[(i + j) / 2];
            do
            {
                // Scan inward past keys already on the correct side; keys equal to the pivot stop
                // both scans, so they get swapped and duplicates split across both halves.
                while (string.Compare(index[i], pivot, true) == -1 & i <= upperBound)
                {
                    i++;
                }
                while (string.Compare(index[j], pivot, true) == 1 & j >= lowerBound)
                {
                    j--;
                }
                // When the scans have not crossed, swap and step both past the pair; i == j needs
                // no swap but still advances.
                if (i <= j)
                {
                    if (i != j)
                    {
                        try
                        {
                            tempIndex = index[i];
                            index[i] = index[j];
                            index[j] = tempIndex;
                            tempVector = vector[i];
                            vector[i] = vector[j];
                            vector[j] = tempVector;
                        }
                        catch (Exception)
                        {
                        }
                    }
                    i++;
                    j--;
                }
            } while (i <= j);
            // After crossing, lowerBound..j and i..upperBound are the parts left to sort; a part
            // of one element is skipped.
            if (j > lowerBound)
            {
                QuickSort(lowerBound, j, ref index, ref vector1, ref vector2);
            }
            if (i < upperBound)
            {
                QuickSort(i, upperBound, ref index, ref vector1, ref vector2);
            }
        }

        /// <summary>
        /// Key-only variant with the same partition, used for addon id arrays; the array is sorted
        /// in place, so no ref is needed.
        /// </summary>
        public static void QuickSort(int lowerBound, int upperBound, string[] index)
        {
            int i;
            int j;
            string tempIndex;
            string pivot;
            i = lowerBound;
            j = upperBound;
            pivot = index[(i + j) / 2];
            do
            {
                while (string.Compare(index[i], pivot, true) == -1 & i <= upperBound)
                {
                    i++;
                }
                while (string.Compare(index[j], pivot, true) == 1 & j >= lowerBound)
                {
                    j--;
                }
                if (i <= j)
                {
                    if (i != j)
                    {
                        tempIndex = index[i];
                        index[i] = index[j];
                        index[j] = tempIndex;
                    }
                    i++;
                    j--;
                }
            } while (i <= j);
            if (j > lowerBound)
            {
                QuickSort(lowerBound, j, index);
            }
            if (i < upperBound)
            {
                QuickSort(i, upperBound, index);
            }
        }
    }
}
