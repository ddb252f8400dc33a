/*
 * Runs an export profile. It pulls records from its source one at a time, hands each record to the
 * destinations in list order, and raises profile events before and after each record. Running,
 * saving and deleting are each gated on the session's export profile authorization, and each
 * throws when the action is not permitted. When notification recipients are set, a finished run
 * sends a summary with per-destination counts.
 */
using System;
using System.Linq;

namespace SolveVel.Base.Export
{
    /// <summary>
    ///     Profile class for exports.
    /// </summary>
    public class ExportProfileBase : ProfileBase
    {
        /// <summary>
        ///     This {Delegate} is used to respond to a specific event.  See {AfterProcessRecordEventHandler}.
        ///     <para/>
        ///     <code source="..\Resources\SolveVel Doc Examples.cs" region="AfterProcessRecord" lang="CS"/>
        /// </summary>
        public delegate void AfterProcessRecordEventHandler(object sender, ExportProfileRecordEventArgs e);

        /// <summary>
        /// This {Delegate} is used to respond to a specific event.  See {BeforeProcessRecordEventHandler}.
        /// <code source="..\Resources\SolveVel Doc Examples.cs" region="BeforeProcessRecord" lang="CS"/>
        /// </summary>
        public delegate void BeforeProcessRecordEventHandler(object sender, ExportProfileRecordBeforeEventArgs e);

        /// <summary>
        /// The dictionary events pass only the arguments, with no sender. ExportEventArguments
        /// carries an ExportCancel that handlers can fill in.
        /// </summary>
        public delegate void BeforeDictionariesEventHandler(Export.ExportEventArguments e);
        public delegate void AfterDictionariesEventHandler(Export.ExportEventArguments e);

        private ExportDestinations _destinations;

        /// <summary>
        /// Only this constructor sets Info.Type to Export. The one taking an ID leaves it as the
        /// base constructor sets it.
        /// </summary>
        public ExportProfileBase(IIOSession session) : base(session) { this.Info.Type = ProfileType.Export; }
        public ExportProfileBase(Guid ID, IIOSession session) : base(ID, session) { }

        /// <summary>
        ///     The destinations for this export profile.
        /// </summary>
        public ExportDestinations Destinations
        {
            get
            {
                // Created on first access and bound to this profile, so destinations added through
                // it receive this profile.
                if (this._destinations == null)
                {
                    this._destinations = new ExportDestinations(this);
                }
                return this._destinations;
            }
        }

        #region Events

        /// <summary>
        /// An event catcher for before a record is processed.
        /// </summary>
        public event BeforeProcessRecordEventHandler BeforeProcessRecord;

        /// <summary>
        /// An event catcher for after a record is processed.
        /// </summary>
        public event AfterProcessRecordEventHandler AfterProcessRecord;

        private void NotifyBeforeProcessRecord(ExportProfileRecordBeforeEventArgs e)
        {
            if (this.BeforeProcessRecord != null)
            {
                this.BeforeProcessRecord(this, e);
            }
        }

        private void NotifyAfterProcessRecord(ExportProfileRecordEventArgs e)
        {
            if (this.AfterProcessRecord != null)
            {
                this.AfterProcessRecord(this, e);
            }
        }

        public event BeforeDictionariesEventHandler BeforeDictionaries;
        internal virtual void NotifyBeforeDictionaries(ExportEventArguments e)
        {
            if (this.BeforeDictionaries != null)
            {
                this.BeforeDictionaries(e);
            }
        }

        public event AfterDictionariesEventHandler AfterDictionaries;
        internal virtual void NotifyAfterDictionaries(ExportEventArguments e)
        {
            if (this.AfterDictionaries != null)
            {
                this.AfterDictionaries(e);
            }
        }


        #endregion

        /// <summary>
        ///     Gets or sets the export source.
        /// </summary>
        public ExportSourceBase ExportSource
        {
            get
            {
                // The cast throws InvalidCastException if Source holds a non-null source that is
                // not an ExportSourceBase.
                return (ExportSourceBase)this.Source;
            }
            set
            {
                this.Source = value;
            }
        }

        protected override void ExecuteRun()
        {
            if (this.Session.Authorization.ExportProfileAuthorization.CanRun)
            {
                // The loop ends when GetNextRecord returns null. If the first call returns null,
                // no destination runs, but the summary below is still sent.
                Record currentRecord = this.Source.GetNextRecord();

                while (currentRecord != null)
                {
                    ExportProfileRecordBeforeEventArgs args = new ExportProfileRecordBeforeEventArgs(currentRecord);
                    this.NotifyBeforeProcessRecord(args);
                    //If the source is taking too long, give the developer chance to cancel.
                    if (args.Cancel)
                    {
                        // Returning here abandons the current record and all later ones, and also
                        // skips the summary notification.
                        return;//stop the process.
                    }

                    foreach (var destination in this.Destinations)
                    {
                        // A destination runs when the record is not processed yet, the last
                        // destination that ran succeeded, or this destination is set to continue
                        // after failures. For example, if A fails, B runs only with its flag set.
                        // A skipped B leaves A's failure on the record for C to see.
                        if (!currentRecord.HasBeenProcessed || currentRecord.ProcessedSuccessfully || destination.ContinueProcessingIfOtherDestinationsFail)
                        {
                            // Clears the previous destination's result so each destination's
                            // outcome is its own.
                            currentRecord.HasBeenProcessed = false;
                            currentRecord.ProcessedCode = null;
                            currentRecord.ProcessedMessage = null;
                            currentRecord.ProcessedSuccessfully = false;

                            // If a destination's BeforeProcessRecord handler cancels, the record
                            // stays unprocessed, so the next destination still runs.
                            destination.Destination.ProcessRecord(currentRecord);
                        }
                    }

                    // Raised once per record after all destinations, with the last destination's
                    // result left on the record.
                    this.NotifyAfterProcessRecord(new ExportProfileRecordEventArgs(currentRecord));

                    currentRecord = this.Source.GetNextRecord();
                }

                if (!String.IsNullOrEmpty(this.NotificationEmailRecipients))
                {
                    // The body has one line per destination, joined with "<br/>", for example
                    // "Name: 10 exported, 2 failed".
                    this.NotifyResults("Export profile " + this.Info.Name + " has run", String.Join("<br/>", this.Destinations.Select(d =>
                        d.Destination.Name + ": " + d.Destination.SuccessfulRecordCount + " exported, " + d.Destination.FailedRecordCount + " failed")), null, null);
                }
            }
            else throw new Exception("The profile is not authorized to be run.");
        }

        protected override void ExecuteSave()
        {
            bool canDo = false;
            // A profile loaded from the database needs edit rights to be saved, while a new one
            // needs add rights.
            if (this.LoadedFromDatabase)
            {
                canDo = this.Session.Authorization.ExportProfileAuthorization.CanEdit;
            }
            else
            {
                canDo = this.Session.Authorization.ExportProfileAuthorization.CanAdd;
            }
            if (canDo)
            {
                base.ExecuteSave();
            }
            else throw new Exception("The profile is not authorized to be saved.");
        }

        protected override void ExecuteDelete()
        {
            if (this.Session.Authorization.ExportProfileAuthorization.CanDelete)
            {
                base.ExecuteDelete();
            }
            else throw new Exception("The profile is not authorized to be deleted.");
        }
    }
}
