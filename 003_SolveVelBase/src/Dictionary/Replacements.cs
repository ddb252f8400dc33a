/*
 * Holds the replacement values of one dictionary and refuses any addition that would make a name
 * or match value appear twice. Add, AddRange and the indexer setter all route through the same two
 * checks before storing. The first check stops the new name from equalling any existing name or
 * match value. The second stops any of its match values from equalling an existing name or match
 * value. An accepted value is then linked to the owning dictionary, so its Name setter can call
 * CheckReplacementExists later.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base.Dictionary
{
    /// <summary>
    /// Replacement Values collection class
    /// </summary>
    [Serializable]
    public class Replacements : IEnumerable<ReplacementValue>, ICollection<ReplacementValue>
    {
        /// <summary>
        /// Owning dictionary, assigned to each stored value; the constructor keeps it non-null.
        /// </summary>
        private LanroriaDictionary _dictionary = null;

        private List<ReplacementValue> _replacements = new List<ReplacementValue>();

        public Replacements(LanroriaDictionary dictionary)
        {
            if (dictionary == null) { throw new ArgumentNullException("dictionary"); }
            _dictionary = dictionary;
        }

        /// <summary>
        /// Gets or sets the replacement value at the specified index.
        /// </summary>
        /// <param name="i">Zero-based index of item to retrieve</param>
        /// <returns></returns>
        public ReplacementValue this[int i]
        {
            get { return _replacements.ElementAt(i); }
            set
            {
                // Reference comparison, so assigning the instance already at i changes nothing.
                if (_replacements[i] != value)
                {
                    // The checks scan every stored entry, including the one at i, so a new value
                    // reusing that entry's name is rejected.
                    try
                    {
                        CheckReplacementExists(value.Name);
                        CheckReplacementForMatchValue(value);
                    }
                    catch (Exception ex)
                    {
                        // Any failure, including a null value, is rethrown as a plain Exception
                        // whose message starts with this prefix.
                        throw new Exception("Unable to set the replacement value: " + ex.Message);
                    }
                    
                    value.Dictionary = _dictionary;
                    _replacements[i] = value;
                }
            }
        }

        internal void AddReplacement(ReplacementValue replacement)
        {
            try
            {
                CheckReplacementExists(replacement.Name);
                CheckReplacementForMatchValue(replacement);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to add the replacement value: " + ex.Message);
            }
            
            replacement.Dictionary = _dictionary;
            _replacements.Add(replacement);
        }

        /// <summary>
        /// Example: an existing entry named "NY" with match "New York" makes a new value with match
        /// "NY" fail the first test and one with match "New York" fail the second.
        /// </summary>
        private void CheckReplacementForMatchValue(ReplacementValue replacement)
        {
            foreach (var match in replacement.MatchValues)
            {
                // String == here is an ordinal, case-sensitive comparison.
                if (_replacements.Where(r => r.Name == match).Any())
                {
                    throw new Exception("A match value specified for this replacement value already exists as a replacement value in this dictionary.");
                }
                if (_replacements.Where(r => r.MatchValues.Contains(match)).Any())
                {
                    throw new Exception("A match value specified already exists as a match value for another replacement value in this dictionary.");
                }
            }
        }

        /// <summary>
        /// Also called by ReplacementValue's Name setter when a stored value is renamed.
        /// </summary>
        internal void CheckReplacementExists(string replacement)
        {
            if (_replacements.Where(r => r.Name == replacement).Any())
            {
                throw new Exception(string.Format("The value specified ({0}) already exists as a replacement value for this dictionary.", replacement)); 
            }
            if (_replacements.Where(r => r.MatchValues.Contains(replacement)).Any())
            {
                throw new Exception(string.Format("The value specified ({0}) already exists as a match value for another replacement value in this dictionary.", replacement));
            }
        }

        public IEnumerator<ReplacementValue> GetEnumerator()
        {
            return _replacements.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return _replacements.GetEnumerator();
        }

        public void Add(ReplacementValue item)
        {
            this.AddReplacement(item);
        }

        public void Clear()
        {
            _replacements.Clear();
        }

        public bool Contains(ReplacementValue item)
        {
            return _replacements.Contains(item);
        }

        public void CopyTo(ReplacementValue[] array, int arrayIndex)
        {
            _replacements.CopyTo(array, arrayIndex);
        }

        public int Count
        {
            get { return _replacements.Count; }
        }

        public bool IsReadOnly
        {
            get { return false; }
        }

        /// <summary>
        /// Removal and Clear run no checks and leave the removed value's Dictionary link set.
        /// </summary>
        public bool Remove(ReplacementValue item)
        {
            return _replacements.Remove(item);
        }

        public void AddRange(IEnumerable<ReplacementValue> collection)
        {
            try
            {
                // Values are added one at a time, so a failure partway keeps the values added
                // before it.
                foreach (ReplacementValue v in collection)
                {
                    this.AddReplacement(v);
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Orders by ReplacementValue.CompareTo, which compares ToString, that is, Name.
        /// </summary>
        public void Sort()
        {
            _replacements.Sort();
        }
    }
}
