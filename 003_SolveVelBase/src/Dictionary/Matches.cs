/*
 * Holds the match strings of one replacement value as an ICollection<string>, and rejects a string
 * before storing it when it would collide. A string collides when it is already in this list, is
 * the name of a replacement value in the owning dictionary, or is a match of another replacement
 * value there. Add, AddRange and the indexer setter all run CheckMatchExists first. Remove, Clear,
 * Sort and CopyTo act on the list directly, without checks.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base.Dictionary
{
    [Serializable]
    public class Matches : ICollection<string>, IDisposable
    {
        /// <summary>
        /// The owning replacement value. Its Dictionary supplies the other replacement values to
        /// compare against, and its Name tells which of them is this one.
        /// </summary>
        private ReplacementValue _replacement;
        private List<string> _matches = new List<string>();

        /// <summary>
        /// A null replacement throws ArgumentNullException, so _replacement is never null after
        /// construction.
        /// </summary>
        public Matches(ReplacementValue replacement)
        {
            if (replacement == null)
            {
                throw new ArgumentNullException("replacement");
            }
            else
            {
                this._replacement = replacement;
            }
        }

        public string this[int i]
        {
            get 
            { 
                return this._matches[i]; 
            }
            set
            {
                // Setting an index to the value it already holds skips the check. Without this,
                // the value would be found in this list and rejected as a duplicate of itself.
                if (this._matches[i] != value)
                {
                    try
                    {
                        // A failed check is rethrown as a plain Exception whose message prefixes
                        // the original one, and the list is left unchanged.
                        this.CheckMatchExists(value);
                    }
                    catch (Exception ex)
                    {
                        throw new Exception("Unable to set the match value: " + ex.Message);
                    }
                    this._matches[i] = value;
                }
            }
        }
                
        /// <summary>
        /// Appends only when the check throws nothing, so a rejected match never enters the list.
        /// </summary>
        internal void AddMatch(string match)
        {
            try
            {
                this.CheckMatchExists(match);
            }
            catch (Exception ex)
            {
                throw new Exception("Unable to add the match value: " + ex.Message);
            }
            this._matches.Add(match);
        }

        /// <summary>
        /// Runs three checks in order and throws on the first hit, with a message naming the value.
        /// The list and name checks compare strings exactly, so a value that differs only in case
        /// passes them.
        /// </summary>
        internal void CheckMatchExists(string match)
        {
            if (this._matches.Contains(match))
            {
                throw new Exception(string.Format("The value specified ({0}) already exists as a match value for this replacement value.", match));
            }
            // When the replacement has no dictionary, only the local duplicate check applies.
            if ((this._replacement.Dictionary != null) && this._replacement.Dictionary.ReplacementValues.Where(r => r.Name == match).Any())
            {
                throw new Exception(string.Format("The value specified ({0}) already exists as a replacement value in this dictionary.", match));
            }
            // Replacement values with this one's name are skipped, since its own matches were
            // checked first. For example, adding "b" to replacement "A" fails when replacement "B"
            // already lists "b".
            if ((this._replacement.Dictionary != null) && this._replacement.Dictionary.ReplacementValues.Where(r => (r.Name != this._replacement.Name) && r.MatchValues.Contains(match)).Any())
            {
                throw new Exception(string.Format("The value specified ({0}) already exists as a match value for another replacement value in this dictionary.", match));
            }
        }

        #region ICollection<string> Members

        public IEnumerator<string> GetEnumerator()
        {
            return this._matches.GetEnumerator();
        }

        #endregion

        #region IEnumerable Members

        IEnumerator IEnumerable.GetEnumerator()
        {
            return this._matches.GetEnumerator();
        }

        #endregion

        #region ICollection<string> Members

        public void Add(string item)
        {
            this.AddMatch(item);
        }

        public void Clear()
        {
            this._matches.Clear();
        }

        public bool Contains(string item)
        {
            return this._matches.Contains(item);
        }

        public void CopyTo(string[] array, int arrayIndex)
        {
            this._matches.CopyTo(array, arrayIndex);
        }

        public int Count
        {
            get { return this._matches.Count; }
        }

        public bool IsReadOnly
        {
            get { return false; }
        }

        public bool Remove(string item)
        {
            return this._matches.Remove(item);
        }

        #endregion

        /// <summary>
        /// Adds items one at a time. When one is rejected, the items before it stay in the list and
        /// the rest are not added.
        /// </summary>
        public void AddRange(IEnumerable<string> collection)
        {
            try
            {
                foreach (string item in collection)
                {
                    this.AddMatch(item);
                }
            }
            catch(Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Sorts in place with the default string comparer, which changes the order seen by the
        /// indexer and the enumerator.
        /// </summary>
        public void Sort()
        {
            this._matches.Sort();
        }

        /// <summary>
        /// Only empties the list, so the instance stays usable afterwards.
        /// </summary>
        public void Dispose()
        {
            if (this._matches != null)
            {
                this._matches.Clear();
            }
        }
    }
}
