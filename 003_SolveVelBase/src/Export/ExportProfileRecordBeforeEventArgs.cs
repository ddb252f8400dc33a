namespace SolveVel.Base.Export
{
    public class ExportProfileRecordBeforeEventArgs : ExportProfileRecordEventArgs
    {
        /// <summary>
        /// Internal constructor: only the profile creates these.
        /// </summary>
        internal ExportProfileRecordBeforeEventArgs(Record record) : base(record) { }

        /// <summary>
        ///     Gets or sets whether you should cancel the import process.
        /// </summary>
        public bool Cancel { get; set; }
    }
}
