using Newtonsoft.Json;
using System;
using System.Drawing;

namespace SolveVel.Base.Export
{
    /// <summary>
    ///     The base class that all Destinations should inherit from.
    /// </summary>
    public abstract class ExportDestinationBase
    {
        /// <summary>
        ///     This {Delegate} is used to respond to a specific event.  See {BeforeProcessRecordEventHandler} and
        ///     {AfterProcessRecordEventHandler}.
        ///     <para/>
        ///     <code source="..\Resources\SolveVel Doc Examples.cs" region="ExportSourceBase" lang="CS"/>
        /// </summary>
        public delegate void AfterProcessRecordEventHandler(object sender, DestinationEventArgs e);
        /// <summary>
        ///     This {Delegate} is used to respond to a specific event.  See {BeforeProcessRecordEventHandler} and
        ///     {AfterProcessRecordEventHandler}.
        ///     <para/>
        ///     <code source="..\Resources\SolveVel Doc Examples.cs" region="ExportSourceBase" lang="CS"/>
        /// </summary>
        public delegate void BeforeProcessRecordEventHandler(object sender, DestinationBeforeEventArgs e);




        /// <summary>
        /// Created on first read as authorized; a subclass can replace it.
        /// </summary>
        private Authorization.DestinationAuthorizationBase _authorization;
        /// <summary>
        ///     The GUID of the destination.
        /// </summary>
        public abstract Guid DestinationID { get; }

        /// <summary>
        ///    The name of the destination
        /// </summary>
        public abstract string Name { get; }

        /// <summary>
        /// Version of the source code.
        /// </summary>
        public abstract Version Version { get; }        


        /// <summary>
        /// An event catcher for before a record is processed.
        /// </summary>
        public event BeforeProcessRecordEventHandler BeforeProcessRecord;

        /// <summary>
        /// An event catcher for after a record is processed.
        /// </summary>
        public event AfterProcessRecordEventHandler AfterProcessRecord;

        private void NotifyBeforeProcessRecord(DestinationBeforeEventArgs e)
        {
            if (this.BeforeProcessRecord != null)
            {
                this.BeforeProcessRecord(this, e);
            }
        }

        private void NotifyAfterProcessRecord(DestinationEventArgs e)
        {
            if (this.AfterProcessRecord != null)
            {
                this.AfterProcessRecord(this, e);
            }
        }


        /// <summary>
        /// Processes a single record.
        /// </summary>
        /// <param name="record"></param>
        protected abstract bool InternalProcessRecord(Record record);

        /// <summary>
        ///     An icon representing this destination.  The best resolution is 64 x 64.
        /// </summary>
        [JsonIgnore]
        public virtual Image Icon { get; protected set; }

        /// <summary>
        ///     The profile that contains this destination.
        /// </summary>
        [JsonIgnore]
        public ExportProfileBase Profile { get; internal set; }

        /// <summary>
        ///     Determines if this destination has extra configuration.  If this is true,
        ///     {ShowConfig} should be overidden to show the custom configuration.
        /// </summary>
        public virtual bool HasConfig { get; protected set; }

        /// <summary>
        ///     Determines if we should continue processing when an error occurs while running the profile.
        /// </summary>
        public bool ContinueProcessingOnRecordError { get; set; }

        /// <summary>
        /// The total number of successfully processed records by this destination.
        /// </summary>
        public int SuccessfulRecordCount { get; private set; }

        /// <summary>
        /// The total number of unsuccessfully processed gifts by this destination.
        /// </summary>
        public int FailedRecordCount { get; private set; }


        /// <summary>
        ///     Shows a form for the user to enter the configuration information for this destination.
        ///     This should only be overridden if {HasConfig} is true.
        /// </summary>
        public virtual void ShowConfig()
        {
            if (this.HasConfig)
            {
                throw new NotSupportedException("ShowConfig should be overridden by consuming class when 'HasConfig' is true.");
            }
            else throw new InvalidOperationException("ShowConfig should not be called when 'HasConfig' is false.");
        }

        /// <summary>
        /// Runs one record through this destination; a cancel from the before event leaves the
        /// record status and counters untouched.
        /// </summary>
        internal void ProcessRecord(Record record)
        {
            DestinationBeforeEventArgs beforeArgs = new DestinationBeforeEventArgs(this, record);

            this.NotifyBeforeProcessRecord(beforeArgs);

            // On cancel HasBeenProcessed stays false, so the profile loop lets the next
            // destination run.
            if (beforeArgs.Cancel)
            {
                return;
            }
            else
            {
                try
                {
                    //Process the current record and assign True if it was successfuly, 
                    //or False if it failed.
                    record.ProcessedSuccessfully = this.InternalProcessRecord(record);
                }
                catch (Exception ex)
                {
                    // Exceptions are turned into a failed result so one destination error does not
                    // end the run.
                    record.ProcessedSuccessfully = false;
                    record.ProcessedMessage = "Unhandled error in destination connector while processing record.  Error Message: " + ex.Message;
                }

                // Set on success and failure alike; the profile loop uses it with
                // ProcessedSuccessfully to decide whether later destinations run.
                record.HasBeenProcessed = true;

                // Counters build up over the life of the instance and are never reset here.
                if (record.ProcessedSuccessfully)
                {
                    this.SuccessfulRecordCount += 1;
                }
                else
                {
                    this.FailedRecordCount += 1;
                }
                this.NotifyAfterProcessRecord(new DestinationEventArgs(this, record));
            }
        }

        /// <summary>
        ///     The original author of this destination.
        /// </summary>
        public virtual string Author { get; protected set; }

        /// <summary>
        ///     A breif description of this destination.
        /// </summary>
        public virtual string Description { get; protected set; }

        /// <summary>
        ///     The authorization for this destination class.  By default, all destinations are authorized to be used.
        /// </summary>
        [JsonIgnore]
        public virtual Authorization.DestinationAuthorizationBase Authorization
        {
            get
            {
                if (this._authorization == null)
                {
                    this._authorization = new Authorization.DestinationAuthorizationBase() { IsAuthorized = true };
                }
                return this._authorization;
            }
            protected internal set { this._authorization = value; }
        }

        /// <summary>
        /// Required for WebApi, should never be used directly.
        /// </summary>
        protected ExportDestinationBase() { }
    }
}
