/*
 * Base for import sources. It adds a typed link back to the owning import profile and no-op hooks
 * that ImportProfileBase.ExecuteRun calls: SetDefaultsBeforeImport once per run and
 * RecordProcessed after each record.
 */
using System;
using System.Collections.Generic;
using Newtonsoft.Json;
namespace SolveVel.Base.Import
{
    public abstract partial class ImportSourceBase : SourceBase
    {
        protected ImportSourceBase()
        {
        }

        /// <summary>
        /// Excluded from JSON, so serializing a source does not write out its profile.
        /// </summary>
        [JsonIgnore]
        public ImportProfileBase ImportProfile
        {
            get { return (ImportProfileBase)Profile; }
            internal set { Profile = value; }
        }
        public virtual bool SupportsSplitGifts
        {
            get
            {
                return false;
            }
        }
        /// <summary>
        /// Throws InvalidOperationException unless a subclass makes SupportsSplitGifts return true.
        /// </summary>
        internal IEnumerable<Record> GetSplitGiftsForCurrentRecord(int idFieldIndex)
        {
            if (!this.SupportsSplitGifts)
                throw new InvalidOperationException("This Source does not support Split Gift processing.");
            return InternalGetSplitGiftsForCurrentRecord(idFieldIndex);
        }
        public virtual string CurrentProcessSourceDescription
        {
            get { return string.Empty; }
        }
        protected internal virtual void RecordProcessed(Record record) { }
        protected internal virtual void SetDefaultsBeforeImport() { }
    }
}
