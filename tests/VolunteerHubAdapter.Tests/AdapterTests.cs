/*
 * Integration tests for the VolunteerHub import Adapter. An xUnit class fixture runs
 * VolunteerHubServer on a free loopback port. Each test builds an Adapter with credentials and a
 * date window, attaches it to an RE7ImportProfile over a REStandInSession on SampleData.json, runs
 * the profile, and collects the records through AfterProcessRecord. The checks cover readiness and
 * settings validation, metadata columns, which sign-ups fall inside the window, the saved
 * LastRunDate, the default event mapping, the settings view model, full pages, answer
 * deserialization by $type, and HTML stripping. The paging test starts its own Hub over generated
 * data.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using Eltelix.PIA.RE7.WELSANOR;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using SolveVel.Base;
using SolveVel.Base.Authorization;
using SolveVel.Base.Import;
using VolunteerHub.Data.Api;
using VolunteerHubAdapter;
using VolunteerHubAdapter.Models;
using VolunteerHubAdapter.ViewModels;
using VolunteerHubStub;
using Xunit;
using Record = SolveVel.Base.Record;

namespace VolunteerHubAdapter.Tests
{
    /// <summary>
    /// The VolunteerHub stand-in on a free loopback port, serving the shipped sample data or a
    /// test's own; it stops when disposed.
    /// </summary>
    public sealed class Hub : IDisposable
    {
        private readonly VolunteerHubServer _server;
        public readonly string Url;

        /// <summary>
        /// With no argument the hub serves VolunteerHubData.json from the test output directory.
        /// </summary>
        public Hub() : this(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VolunteerHubData.json")) { }

        internal Hub(string dataFile)
        {
            // Binding to port 0 lets the OS choose a free port; the listener is stopped right away
            // so VolunteerHubServer can bind that port itself.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            _server = new VolunteerHubServer(port, dataFile);
            Url = "http://127.0.0.1:" + port;
        }

        /// <summary>
        /// As a class fixture, the default hub is created once and disposed after all AdapterTests
        /// have run.
        /// </summary>
        public void Dispose() { _server.Dispose(); }
    }

    public class AdapterTests : IClassFixture<Hub>
    {
        private const string User = "hubapi", Password = "pantry-2024";
        private readonly Hub _hub;
        /// <summary>
        /// xUnit makes a new class instance per test, so each test gets its own session over the
        /// same SampleData.json file.
        /// </summary>
        private readonly IOSession _session = new IOSession(
            new REStandInSession(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.json")), ProfileRights.All, ProfileRights.All);

        public AdapterTests(Hub hub) { _hub = hub; }

        private static Adapter NewAdapter(string url, DateTime from, DateTime to)
        {
            // The from date becomes LastRunDate and the to date EndRunDate, the window that
            // decides which sign-ups are imported.
            return new Adapter { Settings = new Settings { URL = url, User = User, Password = Password, LastRunDate = from, EndRunDate = to } };
        }

        private ImportProfileBase NewProfile(Adapter adapter)
        {
            var profile = new RE7ImportProfile(_session);
            // A fresh Guid in the name keeps profile names distinct across tests that share the
            // data file.
            profile.Info.Name = "VolunteerHub " + Guid.NewGuid();
            profile.Info.Description = "test";
            profile.ImportSource = adapter;
            return profile;
        }

        private static List<Record> Run(ImportProfileBase profile)
        {
            var records = new List<Record>();
            // The handler is attached before Run, so records are collected in the order the
            // profile processes them.
            profile.AfterProcessRecord += (sender, e) => records.Add(e.Record);
            profile.Run();
            return records;
        }

        private static object Value(Record record, string name)
        {
            // Single throws when the field is missing or repeated, so each lookup also checks the
            // column appears exactly once.
            return record.Fields.Single(f => f.Name == name).Value;
        }

        [Fact]
        public void SourceNamesItselfAndIsReadyOnlyWithValidSettings()
        {
            var adapter = new Adapter();
            var profile = NewProfile(adapter);
            Assert.Equal(adapter.Name, profile.Info.SourceName);
            Assert.False(adapter.ReadyToProcess); // the default settings hold no password

            // Port 1 is unreachable, yet ReadyToProcess turns true, so readiness depends only on
            // the settings.
            adapter.Settings = NewAdapter("http://127.0.0.1:1", new DateTime(2024, 3, 1), DateTime.MinValue).Settings;
            Assert.True(adapter.ReadyToProcess); // the end date is not checked
            // Each spoiler blanks one required setting on a fresh valid copy, so every failed
            // Valid() traces back to that single field.
            foreach (Action<Settings> spoil in new Action<Settings>[] {
                s => s.URL = "", s => s.User = null, s => s.Password = "", s => s.LastRunDate = DateTime.MinValue })
            {
                var settings = NewAdapter("http://127.0.0.1:1", new DateTime(2024, 3, 1), new DateTime(2024, 4, 1)).Settings;
                spoil(settings);
                Assert.False(settings.Valid());
            }
        }

        [Fact]
        public void MetaDataIsTheFixedColumnsThenTheFirstFormsQuestions()
        {
            // A failed organization request leaves nothing cached: the next read asks again.
            var adapter = NewAdapter("http://127.0.0.1:1", new DateTime(2024, 3, 1), new DateTime(2024, 4, 1));
            // Nothing listens on loopback port 1, so the metadata request fails with a
            // WebException.
            Assert.ThrowsAny<WebException>(() => adapter.GetMetaData());
            adapter.Settings.URL = _hub.Url;
            var names = adapter.GetMetaData().Select(m => m.Name).ToList();

            // The first 14 names are fixed columns. The rest are "question - part" names from the
            // first form, with multi-part answers such as a name or an address giving one column
            // per part.
            Assert.Equal(new[] { "EventID", "EventName", "EventShortDescription", "EventLongDescription", "StartTime", "EndTime",
                "Location", "UserGroupName", "UserGroupDescription", "UserRegistrationDate", "UserRegistrationHours",
                "UserRegistrationDeleted", "UserId", "Username" }, names.Take(14));
            Assert.Equal(new[] { "About You - Value", "Full Name - FirstName", "Full Name - MiddleName", "Full Name - LastName",
                "Home Address - Address1", "Home Address - Address2", "Home Address - City", "Home Address - State",
                "Home Address - PostalCode", "Over 18 - Value", "Birthday - Value", "Years Volunteering - Value",
                "Emergency Contact - Value", "Shirt Size - Value", "Photo - Value" }, names.Skip(14));
        }

        [Fact]
        public void ImportGivesOneRecordPerSignUpInTheWindowAndSavesTheProfile()
        {
            var adapter = NewAdapter(_hub.Url, new DateTime(2024, 3, 1), new DateTime(2024, 4, 1));
            var profile = NewProfile(adapter);

            var records = Run(profile);

            // The sign-up at the window's start is left out, the one at its end is kept; events
            // 52 and 55 are on the second page.
            Assert.Equal(new[] { "1 alice.m", "2 dev.p", "3 carla.r", "10 bob.k", "52 alice.m", "52 dev.p", "55 carla.r" },
                records.Select(r => ((string)Value(r, "EventName")).Split(' ').Last() + " " + Value(r, "Username")));
            // The adapter's RecordCount and the profile's SuccessfulRecordCount both match the
            // seven records collected.
            Assert.Equal(7, adapter.RecordCount);
            Assert.Equal(7, profile.SuccessfulRecordCount);

            var alice = records[0];
            Assert.Equal("Moreno", Value(alice, "Full Name - LastName"));
            Assert.Equal("Riverbend", Value(alice, "Home Address - City"));
            Assert.Equal(6, Value(alice, "Years Volunteering - Value"));
            Assert.Equal(new DateTime(1988, 7, 21), Value(alice, "Birthday - Value"));
            Assert.Equal(true, Value(alice, "Over 18 - Value"));
            Assert.Equal("Sorting & packing donations", Value(alice, "UserGroupDescription"));
            // dev.p answered nothing: every answer column is there, blank.
            Assert.All(records[1].Fields.Skip(14), f => Assert.Equal(string.Empty, f.Value));
            Assert.Equal("XL", Value(records[3], "Shirt Size - Value"));

            // Each saved constituent moved LastRunDate on to the last sign-up handed out, so a
            // second run in the same window gives only the sign-up dated after it.
            var saved = new RE7ImportProfile(profile.ID, _session);
            // Reloading the profile by ID brings back the adapter with its settings, so the URL
            // was stored with the profile.
            Assert.Equal(_hub.Url, ((Adapter)saved.ImportSource).Settings.URL);
            Assert.Equal(new DateTime(2024, 3, 28, 18, 10, 0), ((Adapter)saved.ImportSource).Settings.LastRunDate);
            Assert.Equal(new[] { "bob.k" }, Run(saved).Select(r => Value(r, "Username")));

            // A disposed adapter is no longer told of the profile's constituent saves.
            adapter.Dispose();
            // A new adapter with the original window yields all seven sign-ups again on the same
            // profile.
            profile.ImportSource = NewAdapter(_hub.Url, new DateTime(2024, 3, 1), new DateTime(2024, 4, 1));
            Assert.Equal(7, Run(profile).Count);
        }

        [Fact]
        public void DefaultMappingPutsTheEventColumnsInOneEventGroup()
        {
            var adapter = NewAdapter(_hub.Url, new DateTime(2024, 3, 1), new DateTime(2024, 4, 1));
            var profile = NewProfile(adapter);
            // The mapping is first filled from the adapter's metadata, with ClearExisting set, so
            // that SetProfileMapping has one entry per column to adjust.
            new ImportFieldRemapper(adapter.GetMetaData(), new RemapperOptions { ClearExisting = true }).Remap(profile.FieldMapping);

            adapter.SetProfileMapping();

            // Ignored fields are dropped, and each remaining one is printed as name, record type,
            // value type and group, with ValueType cast to EventFields so its name shows.
            var mapped = profile.FieldMapping.Cast<ImportFieldMapInfo>().Where(f => f.RecordType != RecordTypes.RecordType_Ignore)
                .Select(f => f.Name + " " + f.RecordType + " " + (EventFields)f.ValueType + " " + f.Group);
            Assert.Equal(new[] { "EventName Event Name 1", "EventShortDescription Event Description 1",
                "StartTime Event StartDate 1", "EndTime Event EndDate 1" }, mapped);
        }

        [Fact]
        public void SettingsDialogTestsTheEditedConnectionAndAppliesItOnlyOnOk()
        {
            var adapter = NewAdapter(_hub.Url, new DateTime(2024, 3, 1), new DateTime(2024, 4, 1));
            // Setting Password on the view model leaves adapter.Settings untouched, as the check
            // after Close shows.
            var vm = new SettingsViewModel(adapter.Settings) { Adapter = adapter, Password = "wrong" };
            int closes = 0;
            vm.RequestClose += () => closes++;

            // TestConnection uses the edited password, not the adapter's, so the wrong one fails.
            Assert.False(vm.TestConnection());
            Assert.StartsWith("Connection failed", vm.ConnectionMessage);
            // Closing raises RequestClose but leaves Accepted false and the adapter's settings
            // unchanged.
            vm.CloseCommand.Execute(null);
            Assert.Equal(Password, adapter.Settings.Password);
            Assert.False(vm.Accepted);

            vm.Password = Password;
            vm.EndRunDate = new DateTime(2024, 5, 1);
            // The command performs the same connection test, now with the right password.
            vm.TestConnectionCommand.Execute(null);
            Assert.Equal("Connection succeeded.", vm.ConnectionMessage);
            vm.OkCommand.Execute(null);
            Assert.Equal(new DateTime(2024, 5, 1), adapter.Settings.EndRunDate);
            Assert.True(vm.Accepted);
            // Close and OK each raised RequestClose once.
            Assert.Equal(2, closes);
        }

        [Fact]
        public void PagesOfExactly50AreAllRead()
        {
            // Builds 50 user groups, each with one event whose single registration falls inside
            // the window, so exactly 50 records are expected.
            var user = Guid.NewGuid();
            var groups = Enumerable.Range(0, 50).Select(i => new { UserGroupUid = Guid.NewGuid(), Name = "Group " + i }).ToList();
            var data = new JObject
            {
                ["account"] = JObject.FromObject(new { User, Password }),
                ["organization"] = JObject.FromObject(new { Name = "Org", Forms = new[] { new { FormQuestions = new object[0] } } }),
                ["userGroups"] = JArray.FromObject(groups),
                ["users"] = JArray.FromObject(new[] { new { UserUid = user, UserId = 1, Username = "u", FormAnswers = new object[0] } }),
                ["events"] = JArray.FromObject(groups.Select((g, i) => new { Version = i + 1, Name = "Event " + i, UserGroupRegistrations = new[] {
                    new { g.UserGroupUid, UserRegistrations = new[] { new { UserUid = user, RegistrationDate = new DateTime(2024, 3, 2) } } } } }))
            };
            // GetTempFileName creates the file, and the finally block deletes it even when an
            // assertion fails.
            string file = Path.GetTempFileName();
            File.WriteAllText(file, data.ToString());
            try
            {
                // A separate Hub serves this file and is disposed before the file is deleted.
                using (var hub = new Hub(file))
                {
                    var records = Run(NewProfile(NewAdapter(hub.Url, new DateTime(2024, 3, 1), new DateTime(2024, 4, 1))));
                    Assert.Equal(50, records.Count);
                    // The last record coming from the last group shows every event of the full
                    // page was read.
                    Assert.Equal("Group 49", Value(records[49], "UserGroupName"));
                }
            }
            finally { File.Delete(file); }
        }

        [Fact]
        public void AnswerTypeComesFromDollarType()
        {
            string json = @"{ ""FormAnswers"": [
                { ""$type"": ""VolunteerHub.Data.Api.FormAnswerInteger, VolunteerHub.Data.Api"", ""Value"": 4 },
                { ""$type"": ""VolunteerHub.Data.Api.FormAnswerAddress, VolunteerHub.Data.Api"", ""City"": ""Salem"" },
                { ""$type"": ""VolunteerHub.Data.Api.FormAnswerPhotos, VolunteerHub.Data.Api"", ""Photos"": [ { ""PhotoId"": 9 } ] },
                { ""$type"": ""Some.Other.Answer, Elsewhere"", ""Value"": ""x"" },
                { ""Value"": ""y"" } ] }";

            // AnswerConverter picks the concrete answer type from each $type; an unknown type name
            // and a missing $type both end up as FormAnswerString.
            var answers = JsonConvert.DeserializeObject<User>(json, new AnswerConverter()).FormAnswers;

            Assert.Equal(4, Assert.IsType<FormAnswerInteger>(answers[0]).Value);
            Assert.Equal("Salem", Assert.IsType<FormAnswerAddress>(answers[1]).City);
            Assert.Equal(9, Assert.IsType<FormAnswerPhotos>(answers[2]).Photos[0].PhotoId);
            Assert.Equal("x", Assert.IsType<FormAnswerString>(answers[3]).Value);
            Assert.Equal("y", Assert.IsType<FormAnswerString>(answers[4]).Value);
        }

        [Theory]
        [InlineData("a &amp; <b>b</b>", "a & b")]
        [InlineData("&lt;b&gt; stays text", "<b> stays text")]
        [InlineData("cut <a href=\"x", "cut ")]
        [InlineData(null, null)]
        public void DescriptionsLoseTheirHtml(string html, string text)
        {
            // The cases show entities decoded, tags removed, an unclosed trailing tag dropped with
            // the text after it, and null kept as null, the same for both Event descriptions and
            // the UserGroup one.
            Assert.Equal(text, new Event { ShortDescription = html, LongDescription = html }.LongDescription);
            Assert.Equal(text, new Event { ShortDescription = html }.ShortDescription);
            Assert.Equal(text, new UserGroup { Description = html }.Description);
        }
    }
}
