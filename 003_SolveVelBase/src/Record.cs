using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.Common;

namespace SolveVel.Base
{
    /// <summary>
    /// Represents a single record passed back from the source. A Record Object is instantiated in a collection for each row returned from a source.
    /// </summary>
    public class Record
    {
        /// <summary>
        /// Main Constructor for the Record object. A Record object is constructed for each row of data returned from a source.
        /// </summary>
        /// <param name="fields"></param>
        public Record(IEnumerable<Field> fields)
        {
            this.Fields = fields;
        }

        /// <summary>
        /// The fields represented in this record. 
        /// </summary>
        public IEnumerable<Field> Fields { get; private set; }

        /// <summary>
        /// Setting to true indicates that this row has been processed. 
        /// This allows the SourceBase object to determine if it hasn't been processed.
        /// </summary>
        public Boolean HasBeenProcessed { get; internal set; }

        /// <summary>
        /// True = Succeeded, False = Failed.
        /// </summary>
        public Boolean ProcessedSuccessfully { get; internal set; }

        /// <summary>
        /// Optional Success/Failure code.
        /// </summary>
        public Int32? ProcessedCode { get; set; }

        /// <summary>
        /// Message from succes/failure.
        /// </summary>
        public String ProcessedMessage { get; set; }

        public Int32 RERecordID { get; set; }
    }
}
