/*
 * Holds an organization's contact user id, forms, name and URL, with no behavior.
 */
using System;

namespace VolunteerHubAdapter.Models
{
    public class Organization
    {
        public Guid ContactUserUid { get; set; }
        public Form[] Forms { get; set; }
        public string Name { get; set; }
        public string Url { get; set; }
    }
    
}
