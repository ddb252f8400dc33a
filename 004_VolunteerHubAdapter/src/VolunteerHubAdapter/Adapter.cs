/*
 * Exposes a remote volunteer service to the host import framework as an import source, supplying
 * field metadata, a record count and records one at a time. Settings, the service helper built
 * from them and the metadata are each created on first access and cached. Confirming the settings
 * dialog discards the helper and metadata so the next request rebuilds them from the edited
 * settings. SetDefaultsBeforeImport must run first: it hooks the import profile's events, and
 * BeforeImport creates the record helper that record reads and RecordCount depend on.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Reflection;
using SolveVel.Base;
using SolveVel.Base.Import;
using VolunteerHubAdapter.Models;
using VolunteerHubAdapter.Properties;
using VolunteerHubAdapter.ViewModels;
using VolunteerHubAdapter.Views;
using Image = System.Drawing.Image;

namespace VolunteerHubAdapter
{
    public class Adapter : ImportSourceBase, IDisposable
    {
        private Settings _settings;
        /// <summary>
        /// Reset to null when the settings dialog is confirmed, so the next access builds a new
        /// helper.
        /// </summary>
        private VolunteerHubHelper _helper;
        private List<MetaField> _metaData;
        /// <summary>
        /// Assigned only in BeforeImport, so it is null until an import has started.
        /// </summary>
        private RecordHelper _recordHelper;
        #region Source Plugin Info

        public override string Author
        {
            get { return "Lanroria Software"; }
        }

        public override string Description
        {
            get { return "Import connector for VolunteerHub"; }
        }

        public Settings Settings
        {
            get
            {
                if (_settings == null)
                {
                    // These defaults leave Password unset, so Valid() returns false and
                    // ReadyToProcess stays false until the dialog fills it in.
                    _settings = new Settings
                                    {
                                        URL = "https://<org>.volunteerhub.com",
                                        User = "<user>",
                                        LastRunDate = DateTime.Now,
                                        EndRunDate = DateTime.Now
                                    };
                }
                return _settings;
            }
            set { _settings = value; }
        }

        private VolunteerHubHelper Helper
        {
            get
            {
                if (_helper == null)
                {
                    // Built from whatever Settings object is current at the moment of first
                    // access.
                    _helper = new VolunteerHubHelper(Settings);
                }
                return _helper;
            }
        }

        protected override IEnumerable<MetaField> InternalGetMetaData()
        {
            if (_metaData == null)
            {
                // Fetched once and cached until the settings dialog is confirmed.
                _metaData = Helper.MetaData;
            }
            return _metaData;
        }

        protected override Record InternalGetNextRecord()
        {
            // Relies on BeforeImport having already created the record helper.
            return _recordHelper.GetNextRecord();
        }

        public override int RecordCount
        {
            get { return _recordHelper.Count; }
        }

        public override string Name
        {
            get { return "VolunteerHub Import Connector"; }
        }

        public override Guid SourceID
        {
            // Returns the same identifier on every call.
            get { return new Guid("B02B64B2-4F78-4D6E-A754-FA80220625B9"); }
        }

        public override Version Version
        {
            get { return Assembly.GetExecutingAssembly().GetName().Version; }
        }

        public override bool SupportsRecordCount
        {
            get { return true; }
            // The setter ignores assignments, so the value is always true.
            protected set { }
        }

        public override bool HasConfig
        {
            get { return true; }
            protected set { }
        }

        public override Image Icon
        {
            get
            {
                return Resources.VolunteerHub_icon;
            }
            protected set
            {
                // A value set here goes to the base, but the getter above always returns the
                // resource instead.
                base.Icon = value;
            }
        }

        public override SourceConfigResponse ShowConfig()
        {
            var response = new SourceConfigResponse();
            var vm = new SettingsViewModel(Settings);
            var configWindow = new SettingsView();

            vm.Adapter = this;
            configWindow.DataContext = vm;

            // ShowDialog blocks until the window closes and sets DialogResult.
            configWindow.ShowDialog();

            // Only a DialogResult of true passes; on cancel (false or null) the caches are kept
            // and the response's Valid keeps its default.
            if (configWindow.DialogResult.GetValueOrDefault() && configWindow.DialogResult != null)
            {
                // Drop the helper and the metadata so both are rebuilt against the edited settings.
                _helper = null;
                _metaData = null;
                // Raised after the caches are cleared, so listeners that ask for metadata again
                // trigger a fresh fetch.
                NotifyMetaDataChanged(new EventArgs());
                response.Valid = true;
            }

            return response;
        }

        public override bool ReadyToProcess
        {
            get { return Settings.Valid(); }
            protected set { }
        }

        #endregion Source Plugin Info

        protected override void SetDefaultsBeforeImport()
        {
            // Dispose removes these same three handlers.
            ImportProfile.BeforeImport += BeforeImport;
            ImportProfile.AfterImport += AfterImport;
            ImportProfile.AfterConstituentSave += AfterConstitSave;
        }

        private void BeforeImport(ImportEventArguments e)
        {
            // A new record helper is created for each import from the current helper and settings.
            _recordHelper = new RecordHelper(Helper, Settings);
        }
        private void AfterImport()
        {
            Profile.Save();
        }

        private void AfterConstitSave(ImportConstituentEventArguments e)
        {
            // The progress date is copied and the profile saved after every constituent save, so
            // an interrupted import keeps the date of the last saved record.
            Settings.LastRunDate = _recordHelper.LastRunDate;
            Profile.Save();
        }

        public override void SetProfileMapping()
        {
            FieldHelper.SetDefaultFieldMapping(ImportProfile);
        }

        public void Dispose()
        {
            ImportProfile.BeforeImport -= BeforeImport;
            ImportProfile.AfterImport -= AfterImport;
            ImportProfile.AfterConstituentSave -= AfterConstitSave;
        }
    }
}
