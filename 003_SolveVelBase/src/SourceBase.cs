using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using Newtonsoft.Json;

namespace SolveVel.Base
{
    /// <summary>
    /// The base of import and export sources: what a source is, and the records and metadata it
    /// hands to the profile that holds it.
    /// </summary>
    public abstract class SourceBase
    {
        /// <summary>
        /// Raised when the source's fields change, e.g. after its configuration was edited.
        /// </summary>
        public event EventHandler MetaDataChanged;

        /// <summary>
        /// The profile that holds this source; kept out of JSON, set when the profile takes it.
        /// </summary>
        [JsonIgnore]
        public ProfileBase Profile { get; internal set; }

        public abstract string Name { get; }
        public abstract Guid SourceID { get; }
        public abstract Version Version { get; }
        public virtual string Author { get; protected set; }
        public virtual string Description { get; protected set; }

        [JsonIgnore]
        public virtual Image Icon { get; protected set; }

        /// <summary>
        /// Determines if this source has extra configuration; {ShowConfig} then shows it.
        /// </summary>
        public virtual bool HasConfig { get; protected set; }
        public virtual bool SupportsRecordCount { get; protected set; }

        /// <summary>
        /// The number of records of the current run; kept out of JSON.
        /// </summary>
        [JsonIgnore]
        public virtual int RecordCount { get; protected set; }
        public virtual bool ReadyToProcess { get; protected set; }

        /// <summary>
        /// Shows the source's configuration. Overridden when {HasConfig} is true.
        /// </summary>
        public virtual SourceConfigResponse ShowConfig()
        {
            if (this.HasConfig)
            {
                throw new NotSupportedException("ShowConfig should be overridden by consuming class when 'HasConfig' is true.");
            }
            else throw new InvalidOperationException("ShowConfig should not be called when 'HasConfig' is false.");
        }

        /// <summary>
        /// Sets the holding profile's field mapping to this source's defaults.
        /// </summary>
        public virtual void SetProfileMapping()
        {
        }

        /// <summary>
        /// The next record, or null when the source has no more.
        /// </summary>
        public Record GetNextRecord()
        {
            return this.InternalGetNextRecord();
        }

        protected abstract Record InternalGetNextRecord();

        /// <summary>
        /// The fields that this source's records hold, in order.
        /// </summary>
        public List<MetaField> GetMetaData()
        {
            return this.InternalGetMetaData().ToList();
        }

        protected abstract IEnumerable<MetaField> InternalGetMetaData();

        /// <summary>
        /// The split gifts of the current record; a source that supports split gifts overrides it.
        /// </summary>
        protected virtual IEnumerable<Record> InternalGetSplitGiftsForCurrentRecord(int idFieldIndex)
        {
            return Enumerable.Empty<Record>();
        }

        protected void NotifyMetaDataChanged(EventArgs e)
        {
            if (MetaDataChanged != null) { MetaDataChanged(this, e); }
        }
    }
}
