/*
 * A user group with an optional parent group; its description is kept as plain text.
 */
using System;
using System.Net;
using System.Text.RegularExpressions;

namespace VolunteerHubAdapter.Models
{
    public class UserGroup
    {
        private string _description;

        public string Description
        {
            get
            {
                return _description;
            }
            set
            {
                // Tags are stripped before decoding, so "&lt;b&gt;" survives as literal "<b>";
                // null stays null.
                _description = value == null ? null : WebUtility.HtmlDecode(Regex.Replace(value, @"<[^>]*(>|$)", string.Empty));
            }
        }

        public string Name { get; set; }
        public Guid? ParentUserGroupUid { get; set; }
        public Guid UserGroupUid { get; set; }
    }
}
