/*
 * Base class for view models that can close. CloseCommand calls Close, which raises RequestClose
 * so a listening view can close itself, and CanClose decides whether the command can run.
 */
using System;
using VolunteerHubAdapter.MVVM.Commands;

namespace VolunteerHubAdapter.MVVM.ViewModels
{
    public abstract class WorkspaceViewModel : ViewModelBase
    {
        public event Action RequestClose;

        RelayCommand _closeCommand;
        public System.Windows.Input.ICommand CloseCommand
        {
            get
            {
                // Created once and cached. The command parameter is ignored, and can-execute
                // defers to the overridable CanClose.
                return _closeCommand
                       ?? (_closeCommand = new RelayCommand(param => Close(),
                         param => CanClose()));
            }
        }

        public virtual void Close()
        {
            // Does nothing when no view has subscribed.
            if (RequestClose != null)
                RequestClose();
        }

        public virtual bool CanClose()
        {
            return true;
        }
    }
}
