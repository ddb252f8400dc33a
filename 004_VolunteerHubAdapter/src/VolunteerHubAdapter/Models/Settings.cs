/*
 * Holds connection details and the import run window. Valid() reports whether the required values
 * are present.
 */
using System;

namespace VolunteerHubAdapter.Models
{
    public class Settings
    {
        public string URL { set; get; }
        public string User { set; get; }
        public string Password { set; get; }
        public DateTime LastRunDate { get; set; }
        public DateTime EndRunDate { get; set; }
        public bool Valid()
        {
            if (URL == null || URL == String.Empty) { return false; }
            if (User == null || User == String.Empty) { return false; }
            if (Password == null || Password == String.Empty) { return false; }
            // A DateTime cannot be null, so only a LastRunDate equal to DateTime.MinValue fails
            // here. EndRunDate is never checked.
            if (LastRunDate == null || LastRunDate == DateTime.MinValue) { return false; }
            return true;
        }
    }
}
