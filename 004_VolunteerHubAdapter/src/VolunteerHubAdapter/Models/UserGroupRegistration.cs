/*
 * An event's registration for one user group: reserved slots, anonymous usage and hours, and the
 * individual user registrations.
 */
using System;

namespace VolunteerHubAdapter.Models
{
    public class UserGroupRegistration
    {
        public float? AnonymousHours { get; set; }
        public int AnonymousSlotsUsed { get; set; }
        public bool Deleted { get; set; }
        public int SlotsReserved { get; set; }
        public Guid UserGroupUid { get; set; }
        public UserRegistration[] UserRegistrations { get; set; }
    }
}
