/*
 * Base profile that owns a session, an info record, a source, settings and a field mapping, and
 * persists itself as JSON text in a database stream named OMProfile. followed by its ID. The ID
 * constructor loads the stored JSON into the new object, while the session-only constructor starts
 * a fresh profile with a new ID. Run, Save and Delete each call a virtual hook for derived classes
 * and then the base step, with Run wrapped in a cancelable before event and an after event.
 * Changing Source raises before and after events, moves the source's back-reference to this
 * profile and refreshes Info.SourceName.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Mail;
using System.Reflection;
using Lanroria.RE.TextStream;
using Newtonsoft.Json;

namespace SolveVel.Base
{
    public abstract class ProfileBase
    {
        #region Constructors

        /// <summary>
        /// Loads an existing profile: ID and Session are set first because LoadFromDatabase builds
        /// the stream name from ID and opens streams through Session. An empty ID or null session
        /// throws before anything is read, and a missing stored stream throws from
        /// LoadFromDatabase.
        /// </summary>
        public ProfileBase(Guid ID, IIOSession session)
        {
            if (ID == Guid.Empty) { throw new ArgumentNullException("A valid ID must be provided."); }

            if (session == null) { throw new ArgumentNullException("The IOSession provided is null"); }

            this.Info.ID = ID;
            this.Session = session;

            this.LoadFromDatabase();

            // Set only after the stored JSON has been read without error.
            _loadedFromDatabase = true;
        }

        /// <summary>
        /// Starts a new, unsaved profile with a freshly generated ID; nothing is read from the
        /// database.
        /// </summary>
        public ProfileBase(IIOSession session)
        {
            if (session == null) { throw new ArgumentNullException("The IOSession provided is null"); }

            this.Info.ID = Guid.NewGuid();
            this.Session = session;

            _loadedFromDatabase = false;
        }

        #endregion //Constructors

        #region Fields

        /// <summary>
        /// True only for profiles built by the loading constructor; derived classes read it through
        /// LoadedFromDatabase.
        /// </summary>
        private Boolean _loadedFromDatabase;
        private ProfileInfo _info;
        private SourceBase _source;
        private List<FieldMapInfoBase> _fieldMapping;

        #endregion //Fields

        #region Properties

        protected internal Boolean LoadedFromDatabase { get { return _loadedFromDatabase; } }

        [JsonIgnore]
        public Guid ID 
        { 
            get 
            {
                return this.Info.ID;
            } 
        }
        /// <summary>
        /// Created on first access so Info is never null; the constructors rely on this when they
        /// set Info.ID.
        /// </summary>
        public ProfileInfo Info
        {
            get
            {
                if (_info == null)
                {
                    _info = new ProfileInfo();
                }

                return _info;
            }
            private set
            {
                _info = value;
            }
        }
        public DateTime LastRunStart { get; set; }
        public DateTime LastRunEnd { get; set; }
        public Boolean EnhancedLogging { get; set; }
        public Boolean SendNotifications { get; set; }
        public String NotificationEmailRecipients { get; set; }

        [JsonIgnore]
        public List<String> ValidationMessages { get; private set; }

        /// <summary>
        /// Excluded from the stored JSON and, because LoadFromDatabase fills an existing object,
        /// keeps the session given to the constructor.
        /// </summary>
        [JsonIgnore]
        public IIOSession Session { get; private set; }

        internal SourceBase Source
        {
            get
            {
                return _source;
            }
            set
            {
                // Assigning the current source again raises no events.
                if (Object.Equals(value, _source) == false)
                {
                    ProfileBeforeSourceChangeEventArgs e = new ProfileBeforeSourceChangeEventArgs(this);
                    e.OldSource = _source;
                    e.NewSource = value;

                    // Handlers can set Cancel to veto the change; the old source then stays
                    // attached and no after event is raised.
                    NotifyProfileBeforeSourceChange(e);

                    if (e.Cancel) { return; }

                    // The old source's Profile back-reference is cleared before the new one is
                    // attached, so a detached source no longer points at this profile.
                    if (_source != null) { _source.Profile = null; }

                    _source = value;

                    if (_source != null) { _source.Profile = this; }

                    ProfileAfterSourceChangeEventArgs a = new ProfileAfterSourceChangeEventArgs(this);
                    a.NewSource = _source;

                    // This call also refreshes Info.SourceName, after the handlers have run.
                    NotifyProfileAfterSourceChange(a);
                }
            }
        }

        public Version SourceVersion { get; private set; }
        public Dictionary<String, String> Settings { get; set; }

        /// <summary>
        /// Getter-only and created on first use, so callers edit this one list in place rather than
        /// replacing it.
        /// </summary>
        public List<FieldMapInfoBase> FieldMapping
        {
            get
            {
                if (_fieldMapping == null)
                {
                    _fieldMapping = new List<FieldMapInfoBase>();
                }

                return _fieldMapping;
            }
        }

        #endregion //Properties

        #region Methods

        /// <summary>
        /// Handlers of ProfileBeforeRun can cancel the run; ProfileAfterRun is raised only when
        /// ExecuteRun returns without throwing.
        /// </summary>
        public void Run()
        {
            ProfileBeforeEventArgs e = new ProfileBeforeEventArgs(this);

            this.NotifyProfileBeforeRun(e);

            if (e.Cancel) { return; }

            this.ExecuteRun();

            ProfileEventArgs a = new ProfileEventArgs(this);

            this.NotifyProfileAfterRun(a);
        }

        /// <summary>
        /// Does nothing here; derived profiles put the actual work in an override.
        /// </summary>
        protected virtual void ExecuteRun()
        { 
        }

        /// <summary>
        /// ExecuteSave runs first, so state a derived class sets there is included in the JSON
        /// written by SaveToDatabase.
        /// </summary>
        public void Save()
        {
            this.ExecuteSave();
            this.SaveToDatabase();
        }

        protected virtual void ExecuteSave()
        {        
        }

        /// <summary>
        /// The derived hook runs before the stored stream is removed; deleting a profile that was
        /// never saved throws from DeleteFromDatabase after the hook has already run.
        /// </summary>
        internal void Delete()
        { 
            this.ExecuteDelete();
            this.DeleteFromDatabase();
        }

        protected virtual void ExecuteDelete()
        {
        }

        /// <summary>
        /// Does nothing unless SendNotifications is set. Sender details come from the session's
        /// mail info, with the address reused as display name when no name is given.
        /// </summary>
        internal void NotifyResults(String subject, String body, String cc, String bcc)
        {
            if (SendNotifications)
            {
                MailMessage mail = new MailMessage();

                String name = this.Session.MailInfo.EmailFromName;
                if (name == null || name.Length == 0)
                {
                    name = this.Session.MailInfo.EmailFromAddress;
                }

                mail.From = new MailAddress(this.Session.MailInfo.EmailFromAddress, name);
                // NotificationEmailRecipients, cc and bcc go to MailAddressCollection.Add, which
                // accepts several comma-separated addresses; null or empty cc and bcc are skipped.
                mail.To.Add(NotificationEmailRecipients);

                if (cc != null && cc.Length > 0)
                {
                    mail.CC.Add(cc);
                }
                if (bcc != null && bcc.Length > 0)
                {
                    mail.Bcc.Add(bcc);
                }

                mail.Subject = subject;
                mail.Body = body;
                mail.IsBodyHtml = true;

                // The message is disposed even when sending throws, and the exception still
                // reaches the caller.
                try
                {
                    this.Session.MailInfo.MailClient.Send(mail);
                }
                finally
                {
                    mail.Dispose();
                }
            }
        }

        #region Serialization / Deserialization

        /// <summary>
        /// TypeNameHandling.All writes each object's full type and assembly name so loading can
        /// rebuild derived profile, source and mapping types; null properties are left out and keep
        /// their defaults when loaded.
        /// </summary>
        private void SaveToDatabase()
        {
            try
            {
                var settings = new JsonSerializerSettings
                {
                    TypeNameHandling = TypeNameHandling.All,
                    TypeNameAssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Full,
                    NullValueHandling = NullValueHandling.Ignore
                };

               
                string json = JsonConvert.SerializeObject(this, settings);

                using (StreamManager mgr = new StreamManager(this.Session.SessionContext))
                {
                    // The stream name is OMProfile. followed by the ID, the same name
                    // LoadFromDatabase, DeleteFromDatabase and ProfileHelper use.
                    DBTextStream stream = mgr.GetStreamByName("OMProfile." + this.ID.ToString());
                    stream.Text = json;

                    mgr.SaveStream(stream);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Fills this existing object with PopulateObject, so properties marked JsonIgnore, such as
        /// Session, keep the values the constructor set. Type names in the JSON pass through
        /// JSONSerializationBinder, which refuses types outside the profile types it allows.
        /// </summary>
        private void LoadFromDatabase()
        {          
            using (StreamManager mgr = new StreamManager(this.Session.SessionContext))
            {
                if (mgr.StreamExists("OMProfile." + this.ID.ToString()))
                {
                    try
                    {
                        var settings = new JsonSerializerSettings
                        {
                            TypeNameHandling = TypeNameHandling.All,
                            TypeNameAssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Full,
                            NullValueHandling = NullValueHandling.Ignore,
                            Binder = new JSONSerializationBinder()
                        };                        

                        JsonConvert.PopulateObject(mgr.GetStreamByName("OMProfile." + this.ID.ToString()).Text, this, settings);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }
                else
                {
                    // A missing stream is reported as an invalid ID, since the ID alone names the
                    // stream.
                    throw new Exception("A valid ID must be provided.");
                }
            }
        }

        /// <summary>
        /// Throws when no stream exists for this ID, so deleting twice or deleting an unsaved
        /// profile fails.
        /// </summary>
        private void DeleteFromDatabase()
        {
            using (StreamManager mgr = new StreamManager(this.Session.SessionContext))
            {
                if (mgr.StreamExists("OMProfile." + this.ID.ToString()))
                {
                    try
                    {
                        mgr.DeleteStreamByName("OMProfile." + this.ID.ToString());
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
                else
                {
                    throw new Exception("A valid ID must be provided.");
                }
            }
        }

        #endregion //Serialization/Desierailzation

        #endregion

        #region Delegates

        public delegate void ProfileAfterEventHandler(object sender, ProfileEventArgs e);
        /// <summary>
        /// Declared with ProfileEventArgs, so handlers cast to ProfileAfterSourceChangeEventArgs to
        /// read NewSource.
        /// </summary>
        public delegate void ProfileAfterSourceChangeHandler(object sender, ProfileEventArgs e);
        public delegate void ProfileBeforeEventHandler(object sender, ProfileBeforeEventArgs e);
        /// <summary>
        /// Declared with ProfileBeforeEventArgs, so handlers cast to
        /// ProfileBeforeSourceChangeEventArgs to read OldSource and NewSource.
        /// </summary>
        public delegate void ProfileBeforeSourceChangeHandler(object sender, ProfileBeforeEventArgs e);
        public delegate void ProfileExceptionEventHandler(object sender, ProfileExceptionEventArgs e);

        #endregion //Delegates

        #region Events

        public event ProfileBeforeEventHandler ProfileBeforeRun;
        public event ProfileAfterEventHandler ProfileAfterRun;

        private void NotifyProfileBeforeRun(ProfileBeforeEventArgs e)
        {
            // Events are raised with a null sender; handlers find the profile through e.Profile.
            if (ProfileBeforeRun != null) { ProfileBeforeRun(null, e); }
        }

        private void NotifyProfileAfterRun(ProfileEventArgs e)
        {
            if (ProfileAfterRun != null) { ProfileAfterRun(null, e); }
        }

        public event ProfileExceptionEventHandler ProfileHandleException;

        /// <summary>
        /// Lets other code in this library report an exception with the current and original
        /// record; handlers can set Handled.
        /// </summary>
        internal void NotifyProfileException(ProfileExceptionEventArgs e)
        {
            if (ProfileHandleException != null) { ProfileHandleException(null, e); }
        }

        public event ProfileBeforeSourceChangeHandler ProfileBeforeSourceChange;
        public event ProfileAfterSourceChangeHandler ProfileAfterSourceChange;

        private void NotifyProfileBeforeSourceChange(ProfileBeforeEventArgs e)
        {
            if (ProfileBeforeSourceChange != null) { ProfileBeforeSourceChange(null, e); }
        }

        private void NotifyProfileAfterSourceChange(ProfileEventArgs e)
        {
            if (ProfileAfterSourceChange != null) { ProfileAfterSourceChange(null, e); }

            // SourceName is set after the handlers return, so they still see the previous name; a
            // removed source gives an empty name.
            if (this.Source == null)
            {
                this.Info.SourceName = String.Empty;
            }
            else
            {
                this.Info.SourceName = this.Source.Name;
            }
        }

        #endregion //Events
    }
}
