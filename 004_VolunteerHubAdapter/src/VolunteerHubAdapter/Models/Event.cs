using System;
using System.Net;
using System.Text.RegularExpressions;

namespace VolunteerHubAdapter.Models
{
    /// <summary>
	/// Indicates the various states available for event query (/api/v1/events?query={EventsGetQuery}).
	/// </summary>
	public enum EventQueryType
	{
		/// <summary>
		/// Versioned queries will find events that have been changed since the event was last queried.
		/// </summary>
		ByDate,

		/// <summary>
		/// Selected queries will find events based on a selection criteria.
		/// </summary>
		Selected
	}

    /// <summary>
    /// The Event model.
    /// </summary>
    public class Event
    {
        private string _longDescription;
        private string _shortDescription;

        public DateTime EndTime { get; set; }

        public Guid EventGroupUd { get; set; }

        public Guid EventUid { get; set; }

        public string Location { get; set; }

        public string LongDescription
        {
            get
            {
                return _longDescription;
            }
            set
            {
                // Tags are stripped before entities are decoded; decoding first would turn encoded
                // "<" text into tags that then get removed. The "$" branch also drops a trailing
                // unclosed tag. For example, "a &amp; <b>b" becomes "a & b".
                _longDescription = value == null ? null : WebUtility.HtmlDecode(Regex.Replace(value, @"<[^>]*(>|$)", string.Empty));
            }
        }

        public string Name { get; set; }

        public string ShortDescription
        {
            get
            {
                return _shortDescription;
            }
            set
            {
                _shortDescription = value == null ? null : WebUtility.HtmlDecode(Regex.Replace(value, @"<[^>]*(>|$)", string.Empty));
            }
        }

        public DateTime StartTime { get; set; }

        public UserGroupRegistration[] UserGroupRegistrations { get; set; }

        /// <summary>
        /// Version number of the event, as sent by the service.
        /// </summary>
        public ulong Version { get; set; }
    }
}
