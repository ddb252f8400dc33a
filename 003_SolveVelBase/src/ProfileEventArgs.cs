/*
 * Event data for profile runs, source changes and errors, each carrying the profile with its ID
 * and type copied at construction. Before variants add a Cancel flag that ProfileBase reads once
 * handlers return. The exception variant carries the exception, the current and original records,
 * a location and extra text, plus a Handled flag handlers may set.
 */
using System;
using System.Security.AccessControl;

namespace SolveVel.Base
{
    public class ProfileEventArgs
    {
        public ProfileType Type { get; private set; }
        public Guid ProfileID { get; private set; }
        public ProfileBase Profile { get; private set; }

        /// <summary>
        /// ProfileID and Type are copied now, so a later change to the profile's Info isn't seen
        /// through these properties.
        /// </summary>
        internal ProfileEventArgs(ProfileBase profile)
        {
            if (profile == null) { throw new ArgumentNullException("profile"); }

            this.Profile = profile;
            this.ProfileID = profile.ID;
            this.Type = profile.Info.Type;
        }
    }

    public class ProfileBeforeEventArgs : ProfileEventArgs
    {
        internal ProfileBeforeEventArgs(ProfileBase profile) : base(profile) { }

        public Boolean Cancel { get; set; }
    }

    public class ProfileExceptionEventArgs : ProfileEventArgs
    {
        public Record CurrentData { get; internal set; }
        public Record OriginalData { get; internal set; }
        public Exception Exception { get; internal set; }
        public String Location { get; internal set; }
        public String AdditionalData { get; internal set; }
        public Boolean Handled { get; set; }

        /// <summary>
        /// Location and AdditionalData default to empty strings when the shorter constructors are
        /// used.
        /// </summary>
        internal ProfileExceptionEventArgs (ProfileBase profile, Exception ex, Record currentData, Record originalData) : base(profile)
        {
            this.Exception = ex;
            this.CurrentData = currentData;
            this.OriginalData = originalData;
            this.Location = String.Empty;
            this.AdditionalData = String.Empty;
        }

        internal ProfileExceptionEventArgs(ProfileBase profile, Exception ex, Record currentData, Record originalData, String location) : base(profile)
        {
            this.Exception = ex;
            this.CurrentData = currentData;
            this.OriginalData = originalData;
            this.Location = location;
            this.AdditionalData = String.Empty;
        }

        internal ProfileExceptionEventArgs(ProfileBase profile, Exception ex, Record currentData, Record originalData, String location, String additionalData) : base(profile)
        {
            this.Exception = ex;
            this.CurrentData = currentData;
            this.OriginalData = originalData;
            this.Location = location;
            this.AdditionalData = additionalData;
        }
    }

    public class ProfileAfterSourceChangeEventArgs : ProfileEventArgs
    {
        internal ProfileAfterSourceChangeEventArgs(ProfileBase profile) : base(profile) { }

        /// <summary>
        /// Set by the Source setter to the source just attached, which is null when the source was
        /// removed.
        /// </summary>
        public SourceBase NewSource { get; internal set; }
    }

    public class ProfileBeforeSourceChangeEventArgs : ProfileBeforeEventArgs
    {
        internal ProfileBeforeSourceChangeEventArgs(ProfileBase profile) : base(profile) { }

        /// <summary>
        /// Both are filled before handlers run so they can decide whether to set Cancel.
        /// </summary>
        public SourceBase OldSource { get; internal set; }
        public SourceBase NewSource { get; internal set; }
    }
}
