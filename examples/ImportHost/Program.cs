// The import tool's part for the VolunteerHub adapter, and the example of SolveVelBase: opens a
// session on the RE7 stand-in, makes an import profile (the import engine stand-in's) with the
// adapter as its source, maps the source's fields, runs the profile, prints each record and the
// counts, then saves the profile and loads it again by id and by name.
// Usage: ImportHost.exe <RE7 data file> <VolunteerHub URL> <user> <password> <last run date> <end run date>
using System;
using System.Globalization;
using System.Linq;
using Eltelix.PIA.RE7.WELSANOR;
using SolveVel.Base;
using SolveVel.Base.Authorization;
using SolveVel.Base.Import;
using VolunteerHubAdapter;
using VolunteerHubAdapter.Models;

namespace ImportHost
{
    /// <summary>
    /// Reads six arguments into the adapter's settings, makes a profile on one session with the
    /// adapter as its source, and refuses to go on unless the adapter reports itself ready. The
    /// field mapping is built from the adapter's columns before the profile runs, and the record
    /// handler is attached before the run so that it sees the records. The same session then serves
    /// the save and both reloads. The exit code is 2 for too few arguments, 1 for incomplete
    /// settings and 0 after the reloads.
    /// </summary>
    public static class Program
    {
        public static int Main(string[] args)
        {
            // Too few arguments are caught here, before the data file is opened or any settings
            // are made.
            if (args.Length < 6)
            {
                Console.Error.WriteLine("Usage: ImportHost.exe <RE7 data file> <VolunteerHub URL> <user> <password> <last run date> <end run date>");
                return 2;
            }

            // This one session is shared by the new profile, the reload by id and the profile
            // helper.
            var session = new IOSession(new REStandInSession(args[0]), ProfileRights.All, ProfileRights.All);
            // DateTime.Parse with the invariant culture throws a FormatException on a date it
            // cannot read, so a bad date ends the program with an exception, not with an exit
            // code.
            var adapter = new Adapter
            {
                Settings = new Settings
                {
                    URL = args[1], User = args[2], Password = args[3],
                    LastRunDate = DateTime.Parse(args[4], CultureInfo.InvariantCulture),
                    EndRunDate = DateTime.Parse(args[5], CultureInfo.InvariantCulture)
                }
            };

            var profile = new RE7ImportProfile(session);
            profile.Info.Name = "VolunteerHub sign-ups " + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            profile.Info.Description = "Sign-ups from " + args[4] + " to " + args[5];
            profile.ImportSource = adapter;

            Console.WriteLine("Source: {0} {1} by {2} ({3}), id {4}", adapter.Name, adapter.Version, adapter.Author, adapter.Description, adapter.SourceID);
            Console.WriteLine("Profile source name: {0}; ready to process: {1}", profile.Info.SourceName, adapter.ReadyToProcess);
            if (!adapter.ReadyToProcess)
            {
                Console.Error.WriteLine("The source's settings are not complete.");
                return 1;
            }

            // The columns are read once and the same list feeds both the count printed here and
            // the remapper.
            var metaData = adapter.GetMetaData();
            Console.WriteLine("Columns ({0}): {1}", metaData.Count, string.Join(", ", metaData.Select(m => m.Name)));
            new ImportFieldRemapper(metaData, new RemapperOptions { ClearExisting = true }).Remap(profile.FieldMapping);
            adapter.SetProfileMapping();
            // Entries whose record type is RecordType_Ignore are left out. The cast throws an
            // InvalidCastException if any entry of the mapping is not an ImportFieldMapInfo.
            foreach (ImportFieldMapInfo map in profile.FieldMapping.Where(f => ((ImportFieldMapInfo)f).RecordType != RecordTypes.RecordType_Ignore))
                Console.WriteLine("Mapped {0} {1} -> {2} value {3}, group {4}", map.Number, map.Name, map.RecordType, (EventFields)map.ValueType, map.Group);

            profile.AfterProcessRecord += (sender, e) =>
                Console.WriteLine("Record: " + string.Join(" | ", e.Record.Fields.Select(f => f.Name + "=" + f.Value)));
            profile.Run();
            Console.WriteLine("Records: {0} in the source, {1} imported, {2} failed",
                adapter.RecordCount, profile.SuccessfulRecordCount, profile.FailedRecordCount);

            // The profile is saved before reloading, because the reload uses profile.ID.
            profile.Save();
            var byId = new ImportProfileBase(profile.ID, session);
            // This cast expects the reloaded source to be an Adapter again.
            var byIdSettings = ((Adapter)byId.ImportSource).Settings;
            Console.WriteLine("Loaded by id: {0}, source {1}, {2} fields, URL {3}, last run date {4:yyyy-MM-dd HH:mm:ss}",
                byId.Info.Name, byId.ImportSource.Name, byId.FieldMapping.Count, byIdSettings.URL, byIdSettings.LastRunDate);
            using (var helper = new ProfileHelper(session))
            {
                // The name carries the time only to the second, so two runs within the same second
                // save profiles under equal names.
                var byName = new ImportProfileBase(helper.GetProfileIDFromName(profile.Info.Name), session);
                Console.WriteLine("Loaded by name: {0}, id {1}, source {2}", byName.Info.Name, byName.ID, helper.GetProfileInfo(byName.ID).SourceName);
            }
            return 0;
        }
    }
}
