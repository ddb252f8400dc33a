/*
 * Event data carrying one profile record before any processing; the before variant adds a Cancel
 * flag a handler can set.
 */
using System;

namespace SolveVel.Base.Import
{
    public class ImportProfileRecordEventArgs : EventArgs
    {
        /// <summary>
        /// A profile record prior to any processing
        /// </summary>
        public Record Record { get; private set; }

        public ImportProfileRecordEventArgs(Record record)
        {
            // A null record is rejected at construction.
            if (record == null) { throw new ArgumentNullException("record"); }

            this.Record = record;

        }
    }

    public class ImportProfileRecordBeforeEventArgs : ImportProfileRecordEventArgs
    {
        /// <summary>
        /// Only this library can create the before variant.
        /// </summary>
        internal ImportProfileRecordBeforeEventArgs(Record record) : base(record) { }

        public Boolean Cancel { get; set; }
    }
}
