/*
 * Event data naming a source, with its SourceID copied at construction and an optional record; the
 * before variant adds a Cancel flag.
 */
using System;

namespace SolveVel.Base
{
    public class SourceEventArgs : EventArgs
    {
        public Guid SourceID { get; private set; }
        public SourceBase Source { get; private set; }
        public Record Record { get; private set; }

        /// <summary>
        /// A null source throws; this constructor leaves Record null.
        /// </summary>
        internal SourceEventArgs(SourceBase source)
        {
            if (source == null) { throw new ArgumentNullException("source"); }

            this.Source = source;
            this.SourceID = source.SourceID;
        }

        /// <summary>
        /// The record may be null; only the source is checked.
        /// </summary>
        internal SourceEventArgs(SourceBase source, Record record)
        {
            if (source == null) { throw new ArgumentNullException("source"); }

            this.Source = source;
            this.SourceID = source.SourceID;
            this.Record = record;
        }
    }

    public class SourceBeforeEventArgs : SourceEventArgs
    {
        internal SourceBeforeEventArgs(SourceBase source) : base(source) { }

        public Boolean Cancel { get; set; }
    }
}
