/*
 * Keeps the ordered list of destination entries for one export profile. When an entry is added
 * through Add, AddDestination or the indexer setter and its destination has no profile yet, the
 * destination is given this profile. ExportProfileBase.ExecuteRun walks this list in list order
 * when it hands out each record.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace SolveVel.Base.Export
{
    [Serializable]
    public class ExportDestinations : IEnumerable<ExportDestinationInfo>, ICollection<ExportDestinationInfo>
    {
        /// <summary>
        /// The profile passed at construction. Destinations that already have a profile keep
        /// theirs.
        /// </summary>
        private ExportProfileBase _profileBase;
        private List<ExportDestinationInfo> destinations = new List<ExportDestinationInfo>();

        public ExportDestinations(ExportProfileBase profileBase)
        {
            this._profileBase = profileBase;
        }

        public ExportDestinationInfo this[int i]
        {
            get { return this.destinations[i]; }
            // The setter replaces index i; like AddDestination, it gives the entry this profile if it
            // has none.
            set
            {
                if (value.Destination.Profile == null)
                {
                    value.Destination.Profile = this._profileBase;
                }

                this.destinations[i] = value;
            }
        }

        /// <summary>
        /// Reads Destination.Destination.Profile before anything else, so the entry and its
        /// Destination must both be non-null.
        /// </summary>
        public void AddDestination(ExportDestinationInfo Destination)
        {
            if (Destination.Destination.Profile == null)
            {
                Destination.Destination.Profile = this._profileBase;
            }

            this.destinations.Add(Destination);
        }

        #region IEnumerable<ExportDestinationInfo> Members

        public IEnumerator<ExportDestinationInfo> GetEnumerator()
        {
            return this.destinations.GetEnumerator();
        }

        #endregion

        #region IEnumerable Members

        IEnumerator IEnumerable.GetEnumerator()
        {
            return this.destinations.GetEnumerator();
        }

        #endregion

        #region ICollection<ExportDestinationInfo> Members

        /// <summary>
        /// Goes through AddDestination, so adding via the ICollection interface also assigns the
        /// profile.
        /// </summary>
        public void Add(ExportDestinationInfo item)
        {
            this.AddDestination(item);
        }

        public void Clear()
        {
            this.destinations.Clear();
        }

        public bool Contains(ExportDestinationInfo item)
        {
            return this.destinations.Contains(item);
        }

        public void CopyTo(ExportDestinationInfo[] array, int arrayIndex)
        {
            this.destinations.CopyTo(array, arrayIndex);
        }

        public int Count
        {
            get { return this.destinations.Count; }
        }

        public bool IsReadOnly
        {
            get { return false; }
        }

        public bool Remove(ExportDestinationInfo item)
        {
            return this.destinations.Remove(item);
        }

        #endregion

        /// <summary>
        /// Appends the entries as given. Unlike Add, it does not give destinations that lack a
        /// profile this collection's profile.
        /// </summary>
        public void AddRange(IEnumerable<ExportDestinationInfo> collection)
        {
            this.destinations.AddRange(collection);
        }
    }
}
