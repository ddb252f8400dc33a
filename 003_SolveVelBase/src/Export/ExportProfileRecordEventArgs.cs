/*
 * Wraps the record a profile is processing for its per-record events. A null record throws
 * ArgumentNullException, and only this class can set Record.
 */
using System;

namespace SolveVel.Base.Export
{
    public class ExportProfileRecordEventArgs
    {
        /// <summary>
        ///     Gets the record being processed.
        /// </summary>
        public Record Record { get; private set; }

        public ExportProfileRecordEventArgs(Record record)
        {
            if (record == null)
            {
                throw new ArgumentNullException("record");
            }
            else
            {
                this.Record = record;
            }
        }
    }
}
