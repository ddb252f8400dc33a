using System.Windows;
using VolunteerHubAdapter.ViewModels;

namespace VolunteerHubAdapter.Views
{
    /// <summary>
    /// The settings dialog. Its view model's close request ends the dialog with the view model's
    /// answer; the password box, which does not bind, is copied by hand.
    /// </summary>
    public partial class SettingsView : Window
    {
        public SettingsView()
        {
            InitializeComponent();
            DataContextChanged += (sender, e) =>
            {
                var vm = DataContext as SettingsViewModel;
                if (vm == null)
                    return;

                PasswordBox.Password = vm.Password ?? string.Empty;
                vm.RequestClose += () => DialogResult = vm.Accepted;
            };
        }

        private void PasswordBox_PasswordChanged(object sender, RoutedEventArgs e)
        {
            var vm = DataContext as SettingsViewModel;
            if (vm != null)
                vm.Password = PasswordBox.Password;
        }
    }
}
