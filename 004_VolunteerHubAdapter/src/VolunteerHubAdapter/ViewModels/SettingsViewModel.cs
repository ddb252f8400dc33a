using System;
using System.Windows.Input;
using VolunteerHubAdapter.Models;
using VolunteerHubAdapter.MVVM.Commands;
using VolunteerHubAdapter.MVVM.ViewModels;

namespace VolunteerHubAdapter.ViewModels
{
    /// <summary>
    /// The settings dialog: edits a copy of the settings, tests the connection with the edited
    /// values, and writes them back to the adapter's settings on OK. Close (Cancel) drops the edits.
    /// </summary>
    public class SettingsViewModel : WorkspaceViewModel
    {
        private readonly Settings _settings;
        private string _connectionMessage;
        private RelayCommand _testConnectionCommand;
        private RelayCommand _okCommand;

        public SettingsViewModel(Settings settings)
        {
            _settings = settings;
            URL = settings.URL;
            User = settings.User;
            Password = settings.Password;
            LastRunDate = settings.LastRunDate;
            EndRunDate = settings.EndRunDate;
        }

        public Adapter Adapter { get; set; }

        public string URL { get; set; }
        public string User { get; set; }
        public string Password { get; set; }
        public DateTime LastRunDate { get; set; }
        public DateTime EndRunDate { get; set; }

        /// <summary>
        /// True once OK was chosen; the view hands it on as its DialogResult.
        /// </summary>
        public bool Accepted { get; private set; }

        public string ConnectionMessage
        {
            get { return _connectionMessage; }
            private set
            {
                _connectionMessage = value;
                OnPropertyChanged("ConnectionMessage");
            }
        }

        public ICommand TestConnectionCommand
        {
            get { return _testConnectionCommand ?? (_testConnectionCommand = new RelayCommand(param => TestConnection())); }
        }

        public ICommand OkCommand
        {
            get { return _okCommand ?? (_okCommand = new RelayCommand(param => Ok())); }
        }

        /// <summary>
        /// Reads the organization with the edited values; a failure is reported, not thrown.
        /// </summary>
        public bool TestConnection()
        {
            var edited = new Settings { URL = URL, User = User, Password = Password, LastRunDate = LastRunDate, EndRunDate = EndRunDate };
            try
            {
                bool connected = new VolunteerHubHelper(edited).TestConnection();
                ConnectionMessage = connected ? "Connection succeeded." : "Connection failed.";
                return connected;
            }
            catch (Exception ex)
            {
                ConnectionMessage = "Connection failed: " + ex.Message;
                return false;
            }
        }

        public void Ok()
        {
            _settings.URL = URL;
            _settings.User = User;
            _settings.Password = Password;
            _settings.LastRunDate = LastRunDate;
            _settings.EndRunDate = EndRunDate;

            Accepted = true;
            Close();
        }
    }
}
