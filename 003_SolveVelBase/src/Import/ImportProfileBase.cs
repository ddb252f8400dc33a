/*
 * Runs an import as a profile: after an authorization check it pulls records one at a time from
 * its source, hands each to the overridable InternalProcessRecord, and counts successes and
 * failures. It also raises events around the whole run and around every record. The source is held
 * by the base class as Source and seen here as ImportSourceBase. That source's
 * SetDefaultsBeforeImport hook runs once at the start of a run, and its RecordProcessed hook runs
 * after each record. Save, delete and run each read a flag on the session's import-profile
 * authorization and throw a plain Exception instead of doing the base step when that flag is
 * false. The rest of the class is lazily created settings groups and event plumbing, with internal
 * Notify methods for raising each event.
 */
using System;
using SolveVel.Base;


namespace SolveVel.Base.Import
{
    /// <summary>
    /// Concrete, but it does no real work per record until a subclass overrides
    /// InternalProcessRecord.
    /// </summary>
    public class ImportProfileBase : ProfileBase
    {

        public ImportProfileBase(IIOSession session) : base(session) { }
        public ImportProfileBase(Guid ID, IIOSession session): base(ID, session) {}
        /// <summary>
        /// Incremented once per record in ExecuteRun, together with FailedRecordCount; the private
        /// setters mean only this class changes either count.
        /// </summary>
        public int SuccessfulRecordCount { get; private set; }
        public int FailedRecordCount { get; private set; }
        /// <summary>
        /// Typed view of the inherited Source. The getter casts, so a Source that is not an
        /// ImportSourceBase throws InvalidCastException here, and ExecuteRun reads this property
        /// before its first record.
        /// </summary>
        public ImportSourceBase ImportSource
        {
            get { return (ImportSourceBase)Source; }
            set { Source = value; }
        }
        /// <summary>
        /// Chooses the permission by where the profile came from: one loaded from the database
        /// needs CanEdit, any other needs CanAdd. Example: LoadedFromDatabase true and CanEdit
        /// false throws even when CanAdd is true. Nothing is saved when the check fails.
        /// </summary>
        protected override void ExecuteSave()
        {
            bool canAuthorize = false;
            if (this.LoadedFromDatabase)
                canAuthorize = this.Session.Authorization.ImportProfileAuthorization.CanEdit;
            else
                canAuthorize = this.Session.Authorization.ImportProfileAuthorization.CanAdd;
            if (canAuthorize)
                base.ExecuteSave();
            else
                throw new Exception("The profile is not authorized to be saved.");
        }
        /// <summary>
        /// Only CanDelete is consulted; the base delete runs only when it is true.
        /// </summary>
        protected override void ExecuteDelete()
        {
            if (this.Session.Authorization.ImportProfileAuthorization.CanDelete)
                base.ExecuteDelete();
            else
                throw new Exception("The profile is not authorized to be deleted.");
        }
        #region Overriden methods:
        /// <summary>
        /// The run order is: check CanRun, call the source's default hook, raise BeforeImport, then
        /// for each record raise BeforeProcessRecord, process it, update the counts, raise
        /// AfterProcessRecord and call the source's RecordProcessed. After the loop it raises
        /// AfterImport and may send a result email. Any failure inside these steps propagates out
        /// without raising AfterImport.
        /// </summary>
        protected override void ExecuteRun()
        {
            if (this.Session.Authorization.ImportProfileAuthorization.CanRun)
            {
                // The source hooks the import events here, then BeforeImport and AfterImport
                // frame the record loop.
                this.ImportSource.SetDefaultsBeforeImport();
                // A fresh argument object lets a BeforeImport handler cancel the run through
                // Cancel.ImportCancelled.
                ImportEventArguments importArgs = new ImportEventArguments();
                this.NotifyBeforeImport(importArgs);
                // Cancelling here ends the run before any record is read, so AfterImport is not
                // raised and no result email is sent.
                if (importArgs.Cancel.ImportCancelled) return;

                // Reads until the source returns null. An empty source goes straight to
                // AfterImport with both counts unchanged.
                for (Record rec = this.Source.GetNextRecord(); rec != null; rec = this.Source.GetNextRecord())
                {
                    ImportProfileRecordBeforeEventArgs ea = new ImportProfileRecordBeforeEventArgs(rec);
                    this.NotifyBeforeProcessRecord(ea);
                    // Cancelling one record aborts the whole run, not just that record. The method
                    // returns, RecordProcessed is not called for that record, and AfterImport and
                    // the email are skipped. The counts keep the records already done.
                    if (ea.Cancel) return;
                    // The outcome is stored on the record before the after-steps, so
                    // AfterProcessRecord handlers and RecordProcessed both see
                    // ProcessedSuccessfully and HasBeenProcessed already set.
                    rec.ProcessedSuccessfully = InternalProcessRecord(rec);
                    rec.HasBeenProcessed = true;
                    if (rec.ProcessedSuccessfully)
                        this.SuccessfulRecordCount++;
                    else
                        this.FailedRecordCount++;
                    // Profile handlers run before the source's RecordProcessed hook for the same
                    // record.
                    this.NotifyAfterProcessRecord(new ImportProfileRecordEventArgs(rec));
                    this.ImportSource.RecordProcessed(rec);
                }
                this.NotifyAfterImport();
                // The email is sent only when recipients are set. Example: 3 records with 2
                // successes give the body Records imported: 2<br/>Records failed: 1, where the
                // HTML line break separates the two counts.
                if (!String.IsNullOrEmpty(this.NotificationEmailRecipients))
                    this.NotifyResults("Import profile " + this.Info.Name + " has run", "Records imported: " + this.SuccessfulRecordCount + "<br/>Records failed: " + this.FailedRecordCount, null, null);
            }
            else
                throw new Exception("The profile is not authorized to be run.");
        }
        #endregion
        #region Virtual methods:
        /// <summary>
        /// Accepts every record by default, so without an override all records count as successful
        /// and nothing is done with them.
        /// </summary>
        protected virtual bool InternalProcessRecord(Record record)
        {
            return true;
        }
        #endregion

        #region Properties
        #region Filehandling
        /// <summary>
        /// Created on first read and then kept. There is no setter, so callers change settings on
        /// the returned instance.
        /// </summary>
        SolveVel.Base.FileHandling.ExceptionFileSettings _exceptionFileSettings;
        public SolveVel.Base.FileHandling.ExceptionFileSettings ExceptionFileSettings
        {
            get
            {
                if (_exceptionFileSettings == null)
                    _exceptionFileSettings = new SolveVel.Base.FileHandling.ExceptionFileSettings();
                return _exceptionFileSettings;
            }
        }
        /// <summary>
        /// Same lazy pattern as ExceptionFileSettings, also with no setter.
        /// </summary>
        SolveVel.Base.FileHandling.UpdateFileSettings _updateFileSettings;
        public SolveVel.Base.FileHandling.UpdateFileSettings UpdateFileSettings
        {
            get
            {
                if (_updateFileSettings == null)
                    _updateFileSettings = new SolveVel.Base.FileHandling.UpdateFileSettings();
                return _updateFileSettings;
            }
        }
        #endregion
        #endregion


        #region Events:
        /// <summary>
        /// The two per-record events pass the profile as sender plus arguments; every other event
        /// in this class passes only its arguments.
        /// </summary>
        public event BeforeProcessRecordEventHandler BeforeProcessRecord;
        public delegate void BeforeProcessRecordEventHandler(object sender, ImportProfileRecordBeforeEventArgs e);
        public event AfterProcessRecordEventHandler AfterProcessRecord;
        public delegate void AfterProcessRecordEventHandler(object sender, ImportProfileRecordEventArgs e);
        /// <summary>
        /// Skips the call when no handler is attached, as every Notify method here does.
        /// </summary>
        private void NotifyBeforeProcessRecord(ImportProfileRecordBeforeEventArgs e)
        {
            if (BeforeProcessRecord != null)
                BeforeProcessRecord(this, e);
        }
        private void NotifyAfterProcessRecord(ImportProfileRecordEventArgs e)
        {
            if (AfterProcessRecord != null)
                AfterProcessRecord(this, e);
        }
        #endregion
        #region Constituent Events

        /// <summary>
        /// These Notify methods are internal virtual, so code elsewhere in the assembly can raise
        /// them and subclasses can change how they are raised; ExecuteRun calls none of the
        /// constituent ones.
        /// </summary>
        public delegate void AfterConstituentOpenEventHandler(ImportConstituentEventArguments e);
        public event AfterConstituentOpenEventHandler AfterConstituentOpen;
        internal virtual void NotifyAfterConstituentOpen(ImportConstituentEventArguments e)
        {
            if (AfterConstituentOpen != null)
                AfterConstituentOpen(e);
        }


        public delegate void BeforeConstituentSaveEventHandler(ImportConstituentEventArguments e);
        public event BeforeConstituentSaveEventHandler BeforeConstituentSave;
        internal virtual void NotifyBeforeConstituentSave(ImportConstituentEventArguments e)
        {
            if (BeforeConstituentSave != null)
                BeforeConstituentSave(e);
        }

        public delegate void AfterConstituentSaveEventHandler(ImportConstituentEventArguments e);
        public event AfterConstituentSaveEventHandler AfterConstituentSave;
        internal virtual void NotifyAfterConstituentSave(ImportConstituentEventArguments e)
        {
            if (AfterConstituentSave != null)
                AfterConstituentSave(e);
        }


        #endregion

        #region Import Event

        /// <summary>
        /// Of the events in this region, ExecuteRun raises only BeforeImport and AfterImport.
        /// </summary>
        public delegate void BeforeImportEventHandler(ImportEventArguments e);
        public event BeforeImportEventHandler BeforeImport;
        internal virtual void NotifyBeforeImport(ImportEventArguments e)
        {
            if (BeforeImport != null)
                BeforeImport(e);
        }

        /// <summary>
        /// Takes no arguments, so its handlers get no data from the run, not even the counts.
        /// </summary>
        public delegate void AfterImportEventHandler();
        public event AfterImportEventHandler AfterImport;
        internal virtual void NotifyAfterImport()
        {
            if (AfterImport != null)
                AfterImport();
        }

        public delegate void BeforeRowCommitEventHandler(ImportEventArguments e);
        public event BeforeRowCommitEventHandler BeforeRowCommit;
        internal virtual void NotifyBeforeRowCommit(ImportEventArguments e)
        {
            if (BeforeRowCommit != null)
                BeforeRowCommit(e);
        }

        public delegate void AfterRowCommitEventHandler();
        public event AfterRowCommitEventHandler AfterRowCommit;
        internal virtual void NotifyAfterRowCommit()
        {
            if (AfterRowCommit != null)
                AfterRowCommit();
        }

        public delegate void BeforeDictionariesEventHandler(ImportEventArguments e);
        public event BeforeDictionariesEventHandler BeforeDictionaries;
        internal virtual void NotifyBeforeDictionaries(ImportEventArguments e)
        {
            if (BeforeDictionaries != null)
                BeforeDictionaries(e);
        }

        public delegate void AfterDictionariesEventHandler(ImportEventArguments e);
        public event AfterDictionariesEventHandler AfterDictionaries;
        internal virtual void NotifyAfterDictionaries(ImportEventArguments e)
        {
            if (AfterDictionaries != null)
                AfterDictionaries(e);
        }

        public delegate void BeforeComputedColumnsEventHandler(ImportEventArguments e);
        public event BeforeComputedColumnsEventHandler BeforeComputedColumns;
        internal virtual void NotifyBeforeComputedColumns(ImportEventArguments e)
        {
            if (BeforeComputedColumns != null)
                BeforeComputedColumns(e);
        }
        #endregion

        #region Gift Events

        public delegate void BeforeGiftSaveEventHandler(ImportGiftEventArguments e);
        public event BeforeGiftSaveEventHandler BeforeGiftSave;
        internal virtual void NotifyBeforeGiftSave(ImportGiftEventArguments e)
        {
            if (BeforeGiftSave != null)
                BeforeGiftSave(e);
        }

        public delegate void AfterGiftSaveEventHandler(ImportGiftEventArguments e);
        public event AfterGiftSaveEventHandler AfterGiftSave;
        internal virtual void NotifyAfterGiftSave(ImportGiftEventArguments e)
        {

            if (AfterGiftSave != null)
                AfterGiftSave(e);
        }
        #endregion

        #region Participant Events

        public delegate void BeforeParticipantSaveEventHandler(ImportParticipantEventArguments e);
        public event BeforeParticipantSaveEventHandler BeforeParticipantSave;
        internal virtual void NotifyBeforeParticipantSave(ImportParticipantEventArguments e)
        {
            if (BeforeParticipantSave != null)
                BeforeParticipantSave(e);
        }

        public delegate void AfterParticipantSaveEventHandler(ImportParticipantEventArguments e);
        public event AfterParticipantSaveEventHandler AfterParticipantSave;
        internal virtual void NotifyAfterParticipantSave(ImportParticipantEventArguments e)
        {

            if (AfterParticipantSave != null)
                AfterParticipantSave(e);
        }
        #endregion
        #region private and protected fields
        /// <summary>
        /// Backing fields for the settings groups below; each stays null until its property is
        /// first read or set.
        /// </summary>
        private ProfileSettings.Volunteer _volunteer;
        private ProfileSettings.OutputQueries _outputQueries;
        /// <summary>
        /// Backs the Output property.
        /// </summary>
        private ProfileSettings.Output _outputFiles;
        private ProfileSettings.Defaults _defaults;
        private ProfileSettings.Tribute _tribute;
        private ProfileSettings.DupeSearching _dupeSearching;
        private ProfileSettings.Membership _membership;
        private ProfileSettings.Address _address;
        private ProfileSettings.Phones _phones;
        private ProfileSettings.Action _action;
        private ProfileSettings.Prospect _prospect;
        private ProfileSettings.Participant _participant;
        private ProfileSettings.GarlaLor _garlaLor;
        private ProfileSettings.Constituent _constituent;
        private ProfileSettings.Relationships _relationships;
        private ProfileSettings.Gift _gift;
        private ProfileSettings.ListManagement _listManagement;
        private ProfileSettings.VIPProcessing _vipProcessing;
        #endregion
        #region public properties
        /// <summary>
        /// Every settings property follows this pattern. The getter creates a default instance on
        /// first read, and the setter stores any value. Setting null does not last: the next read
        /// replaces it with a fresh default, so readers never get null.
        /// </summary>
        public ProfileSettings.Volunteer Volunteer
        {
            get
            {
                if (_volunteer == null)
                {
                    _volunteer = new ProfileSettings.Volunteer();
                }
                return _volunteer;
            }
            set { _volunteer = value; }
        }
        public ProfileSettings.OutputQueries OutputQueries
        {
            get
            {
                if (_outputQueries == null)
                {
                    _outputQueries = new ProfileSettings.OutputQueries();
                }
                return _outputQueries;
            }
            set { _outputQueries = value; }
        }
        public ProfileSettings.Output Output
        {
            get
            {
                if (_outputFiles == null)
                {
                    _outputFiles = new ProfileSettings.Output();
                }
                return _outputFiles;
            }
            set { _outputFiles = value; }
        }
        public ProfileSettings.Defaults Defaults
        {
            get
            {
                if (_defaults == null)
                {
                    _defaults = new ProfileSettings.Defaults();
                }
                return _defaults;
            }
            set { _defaults = value; }
        }
        public ProfileSettings.Tribute Tribute
        {
            get
            {
                if (_tribute == null)
                {
                    _tribute = new ProfileSettings.Tribute();
                }
                return _tribute;
            }
            set { _tribute = value; }
        }
        public ProfileSettings.DupeSearching DupeSearching
        {
            get
            {
                if (_dupeSearching == null)
                {
                    _dupeSearching = new ProfileSettings.DupeSearching();
                }
                return _dupeSearching;
            }
            set { _dupeSearching = value; }
        }
        public ProfileSettings.Membership Membership
        {
            get
            {
                if (_membership == null)
                {
                    _membership = new ProfileSettings.Membership();
                }
                return _membership;
            }
            set { _membership = value; }
        }
        public ProfileSettings.Address Address
        {
            get
            {
                if (_address == null)
                {
                    _address = new ProfileSettings.Address();
                }
                return _address;
            }
            set { _address = value; }
        }
        public ProfileSettings.Phones Phones
        {
            get
            {
                if (_phones == null)
                {
                    _phones = new ProfileSettings.Phones();
                }
                return _phones;
            }
            set { _phones = value; }
        }
        public ProfileSettings.Action Action
        {
            get
            {
                if (_action == null)
                {
                    _action = new ProfileSettings.Action();
                }
                return _action;
            }
            set { _action = value; }
        }
        public ProfileSettings.Prospect Prospect
        {
            get
            {
                if (_prospect == null)
                {
                    _prospect = new ProfileSettings.Prospect();
                }
                return _prospect;
            }
            set { _prospect = value; }
        }
        public ProfileSettings.Participant Participant
        {
            get
            {
                if (_participant == null)
                {
                    _participant = new ProfileSettings.Participant();
                }
                return _participant;
            }
            set { _participant = value; }
        }
        public ProfileSettings.GarlaLor GarlaLor
        {
            get
            {
                if (_garlaLor == null)
                {
                    _garlaLor = new ProfileSettings.GarlaLor();
                }
                return _garlaLor;
            }
            set { _garlaLor = value; }
        }
        public ProfileSettings.Constituent Constituent
        {
            get
            {
                if (_constituent == null)
                {
                    _constituent = new ProfileSettings.Constituent();
                }
                return _constituent;
            }
            set { _constituent = value; }
        }
        public ProfileSettings.Relationships Relationships
        {
            get
            {
                if (_relationships == null)
                {
                    _relationships = new ProfileSettings.Relationships();
                }
                return _relationships;
            }
            set { _relationships = value; }
        }
        public ProfileSettings.Gift Gift
        {
            get
            {
                if (_gift == null)
                {
                    _gift = new ProfileSettings.Gift();
                }
                return _gift;
            }
            set { _gift = value; }
        }
        public ProfileSettings.ListManagement ListManagement
        {
            get
            {
                if (_listManagement == null)
                {
                    _listManagement = new ProfileSettings.ListManagement();
                }
                return _listManagement;
            }
            set { _listManagement = value; }
        }
        /// <summary>
        /// Named VIP but backed by _vipProcessing, with the same lazy pattern.
        /// </summary>
        public ProfileSettings.VIPProcessing VIP
        {
            get
            {
                if (_vipProcessing == null)
                {
                    _vipProcessing = new ProfileSettings.VIPProcessing();
                }
                return _vipProcessing;
            }
            set { _vipProcessing = value; }
        }



        #endregion
        /// <summary>
        /// Plain auto-properties: null and false until set.
        /// </summary>
        public string APICode { get; set; } 
        public bool AddTableEntries { get; set; }
    }
}
