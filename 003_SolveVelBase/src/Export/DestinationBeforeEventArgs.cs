namespace SolveVel.Base.Export
{
    /// <summary>
    /// Similar to the ImportRecordBeforeEventArgs, but allows for cancelling.
    /// </summary>
    public class DestinationBeforeEventArgs : DestinationEventArgs
    {
        #region Constructors

        /// <summary>
        /// Internal, so instances are created only inside this assembly; outside handlers receive
        /// them through the event and cannot construct their own.
        /// </summary>
        internal DestinationBeforeEventArgs(ExportDestinationBase destination, Record record) :
            base(destination, record) { }

        #endregion

        #region Public Properties

        /// <summary>
        /// Determines if the destination method should write the record to the actual destination.
        /// </summary>
        /// <remarks>
        /// This value defaults to false, meaning that the record will be written. Set this to true to cancel
        /// the write to the destination.
        /// </remarks>
        public bool Cancel { get; set; }

        #endregion
    }
}
