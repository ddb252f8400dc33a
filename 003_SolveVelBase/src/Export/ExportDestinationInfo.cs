using System;
using SolveVel.Base.Export;
namespace SolveVel.Base.Export
{
    /// <summary>
    /// Per-profile entry for one destination. Sequence is not read by the run loop, which uses list
    /// order.
    /// </summary>
    public class ExportDestinationInfo
    {
        /// <summary>
        /// The export destination that will receive its information.
        /// </summary>
        public ExportDestinationBase Destination { get; set; }
        /// <summary>
        /// The Guid of the export destination.
        /// </summary>
        public Guid DestinationID { get; set; }
        /// <summary>
        /// The Version of the export destination.
        /// </summary>
        public Version Version { get; set; }
        /// <summary>
        ///     The order that this destination will receive the export record.
        /// </summary>
        public int Sequence { get; set; }
        /// <summary>
        ///     Determines if other destinations should be ran based
        ///     on the error condition of this destination record in the profile.
        /// </summary>
        public bool ContinueProcessingIfOtherDestinationsFail { get; set; }

        /// <summary>
        ///    Determines if to continue processing or not when marked as failed.
        /// </summary>
        public bool ContinueProcessingOnRecordError
        {
            // Passes through to the destination; throws if Destination is null.
            get { return Destination.ContinueProcessingOnRecordError; }
            set { Destination.ContinueProcessingOnRecordError = value; }
        }
    }
    

}
