/*
 * A user record from the users endpoint; FormAnswers holds the typed answers that AnswerConverter
 * builds.
 */
using System;

namespace VolunteerHubAdapter.Models
{
    public class User
    {
        public VolunteerHub.Data.Api.FormAnswer[] FormAnswers { get; set; }
        public int[] UserGroupMemberships { get; set; }
        public int UserId { get; set; }
        public string Username { get; set; }
        public ulong Version { get; set; }
    }
}
