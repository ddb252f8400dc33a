/*
 * Carries the destination and the record for the event a destination raises after processing a
 * record. Both are required, and a null for either throws ArgumentNullException.
 */
using System;

namespace SolveVel.Base.Export
{
    public class DestinationEventArgs
    {
        public Record Record { get; private set; }
        public ExportDestinationBase Destination { get; private set; }
        public DestinationEventArgs(ExportDestinationBase destination, Record record)
        {
            if (destination == null)
            {
                throw new ArgumentNullException("destination");
            }
            if (record == null)
            {
                throw new ArgumentNullException("record");
            }
            this.Destination = destination;
            this.Record = record;
        }

    }
}
