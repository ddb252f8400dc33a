using System;

namespace VolunteerHubAdapter.Models
{
    public class UserRegistration
    {
        public bool Deleted { get; set; }
        /// <summary>
        /// Null when no hours were recorded for this registration.
        /// </summary>
        public float? Hours { get; set; }
        /// <summary>
        /// Read as sent, with no time-zone conversion.
        /// </summary>
        public DateTime RegistrationDate { get; set; }

        /// <summary>
        /// User Id that will identify a particular registration to a group.
        /// </summary>
        public Guid UserUid { get; set; }

        /// <summary>
        /// Represents the user Id.
        /// </summary>
        public int UserRegistrationId { get; set; }
    }
}
