/*
 * Gives the import profile a default mapping by sending four incoming field names to event fields.
 * Each of the four goes to event group 1, and any other field name is left unchanged.
 */
using System;
using SolveVel.Base;
using SolveVel.Base.Import;

namespace VolunteerHubAdapter
{
    class FieldHelper
    {
        public static void SetDefaultFieldMapping(ImportProfileBase profile)
        {
            foreach (ImportFieldMapInfo f in profile.FieldMapping)
            {
                // The match is exact and case-sensitive: "StartTime" maps to the event StartDate,
                // but "starttime" matches no case.
                switch (f.Name)
                {
                    case "EventName":
                        f.RecordType = RecordTypes.Event;
                        f.ValueType = (int)EventFields.Name;
                        f.Group = 1;
                        break;
                    case "EventShortDescription":
                        f.RecordType = RecordTypes.Event;
                        f.ValueType = (int)EventFields.Description;
                        f.Group = 1;
                        break;
                    case "StartTime":
                        f.RecordType = RecordTypes.Event;
                        f.ValueType = (int)EventFields.StartDate;
                        f.Group = 1;
                        break;
                    case "EndTime":
                        f.RecordType = RecordTypes.Event;
                        f.ValueType = (int)EventFields.EndDate;
                        f.Group = 1;
                        break;
                }

            }
        }
    }
}
