/*
 * Header data of a profile: identity, name, flags, dates, user numbers and type, stored as the
 * Info object of the profile's JSON.
 */
using Lanroria.RE.TextStream;
using System;
using SolveVel.Base;
using Newtonsoft.Json;

namespace SolveVel.Base
{
    public class ProfileInfo
    {
        #region Properties

        public Guid ID { get; set; }
        public String Name { get; set; }
        public String Description { get; set; }
        public Boolean IsDefault { get; set; }
        public Boolean IsListManagement { get; set; }
        public Boolean IsDefaultLMProfile { get; set; }
        public Boolean OmaticServiceInUse { get; set; }
        public DateTime? DateCreated { get; set; }
        public DateTime? DateModified { get; set; }
        public DateTime? DateLastRun { get; set; }
        public Int32 CreatedBy { get; set; }
        public Int32 ModifiedBy { get; set; }
        public Int32 LastRunBy { get; set; }
        public ProfileType Type { get; set; }

        /// <summary>
        /// Not stored; ProfileHelper fills it from the stored source's Name, and ProfileBase sets
        /// it after each source change.
        /// </summary>
        [JsonIgnore]
        public String SourceName { get; internal set; }

        #endregion //Properties
    }
}
