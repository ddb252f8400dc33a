/*
 * Tests import and export profiles kept in the session's store. The tests cover saving, editing
 * and loading profiles by ID; the add, edit and run rights that Session(...) grants; the refusal
 * of an empty or unknown ID; ProfileHelper lookups by name and ID; and the events raised when a
 * profile's source changes. As the export cases show, the second rights argument of Session
 * governs export profiles.
 */
using System;
using System.Linq;
using SolveVel.Base;
using SolveVel.Base.Authorization;
using SolveVel.Base.Export;
using SolveVel.Base.Import;
using Xunit;

namespace SolveVelBase.Tests
{
    public class ProfileTests : StoreTest
    {
        /// <summary>
        /// Every call creates and saves a new import profile with a two-value ListSource. Repeating
        /// a name therefore stores a second profile, and the shared-name test relies on this.
        /// </summary>
        private ImportProfileBase SavedProfile(string name, string description = "d")
        {
            var profile = new ImportProfileBase(Session());
            profile.Info.Name = name;
            profile.Info.Description = description;
            profile.ImportSource = new ListSource { Values = { "a", "b" } };
            profile.Save();
            return profile;
        }

        [Fact]
        public void ProfileIsSavedEditedAndLoadedByIdFromTheStore()
        {
            var profile = SavedProfile("Weekly");

            // The constructor that takes an ID loads the saved profile from the store through a
            // fresh session.
            var loaded = new ImportProfileBase(profile.ID, Session());
            Assert.Equal("Weekly", loaded.Info.Name);
            Assert.Equal(new[] { "a", "b" }, Assert.IsType<ListSource>(loaded.ImportSource).Values);
            // Loading attaches the source back to the profile, so the source's Profile is the
            // loaded object.
            Assert.Same(loaded, loaded.ImportSource.Profile);
            // SourceName is taken from the attached source; "List source" is ListSource's name.
            Assert.Equal("List source", loaded.Info.SourceName);

            loaded.Info.Name = "Monthly";
            // The field mapping is saved with the profile; after reloading, the concrete
            // ImportFieldMapInfo type and its RecordType are both kept.
            loaded.FieldMapping.Add(new ImportFieldMapInfo { Name = "Value", Number = 1, RecordType = RecordTypes.RecordType_ConstituentField });
            loaded.Save();

            var again = new ImportProfileBase(profile.ID, Session());
            Assert.Equal("Monthly", again.Info.Name);
            var map = Assert.IsType<ImportFieldMapInfo>(Assert.Single(again.FieldMapping));
            Assert.Equal(RecordTypes.RecordType_ConstituentField, map.RecordType);
        }

        [Fact]
        public void SaveNeedsTheAddRightForNewAndTheEditRightForLoadedProfiles()
        {
            var id = SavedProfile("Kept").ID;

            // Without the Add right, a new profile cannot be saved, and the refused save stores
            // nothing, so loading its ID afterwards throws.
            var noAdd = new ImportProfileBase(Session(ProfileRights.All & ~ProfileRights.Add));
            Assert.Equal("The profile is not authorized to be saved.", Assert.Throws<Exception>(() => noAdd.Save()).Message);
            Assert.Throws<Exception>(() => new ImportProfileBase(noAdd.ID, Session()));

            // A session with only the Add right can still load a saved profile, but saving a
            // loaded profile needs the Edit right, so the stored name stays "Kept".
            var noEdit = new ImportProfileBase(id, Session(ProfileRights.Add));
            noEdit.Info.Name = "Changed";
            Assert.Throws<Exception>(() => noEdit.Save());
            Assert.Equal("Kept", new ImportProfileBase(id, Session()).Info.Name);

            // Export rights follow the second argument: full import rights with only Edit for
            // export cannot save a new export profile, while no import rights with Add for export
            // can.
            var export = new ExportProfileBase(Session(ProfileRights.All, ProfileRights.Edit));
            Assert.Throws<Exception>(() => export.Save());
            new ExportProfileBase(Session(ProfileRights.None, ProfileRights.Add)).Save();
        }

        [Fact]
        public void LoadingRefusesAnEmptyOrUnknownId()
        {
            // Guid.Empty is rejected with ArgumentNullException, whereas an ID that is simply not
            // in the store gives a plain Exception with the message below.
            Assert.Throws<ArgumentNullException>(() => new ImportProfileBase(Guid.Empty, Session()));
            Assert.Equal("A valid ID must be provided.", Assert.Throws<Exception>(() => new ExportProfileBase(Guid.NewGuid(), Session())).Message);
        }

        [Fact]
        public void HelperLooksProfilesUpByNameAndId()
        {
            var alpha = SavedProfile("Alpha");
            var beta = SavedProfile("Beta");
            var export = new ExportProfileBase(Session()) { ExportSource = new ArraySource() };
            export.Info.Name = "Delta";
            export.Save();
            var helper = new ProfileHelper(Session());

            Assert.Equal(alpha.ID, helper.GetProfileIDFromName("Alpha"));
            // An unknown name returns Guid.Empty instead of throwing.
            Assert.Equal(Guid.Empty, helper.GetProfileIDFromName("Gamma"));
            // Name lookup is case-sensitive, so "ALPHA" is not found.
            Assert.Equal(Guid.Empty, helper.GetProfileIDFromName("ALPHA"));
            Assert.True(helper.ProfileNameIsUniqueToID(alpha.ID, "Alpha"));
            // The check is false here because the name "Alpha" belongs to another profile's ID.
            Assert.False(helper.ProfileNameIsUniqueToID(beta.ID, "Alpha"));
            // GetProfileInfos lists import and export profiles together, and each info carries its
            // source's name and its profile type.
            Assert.Equal(new[] { "Alpha List source Import", "Beta List source Import", "Delta Array source Export" },
                         helper.GetProfileInfos().Select(i => i.Name + " " + i.SourceName + " " + i.Type).OrderBy(n => n));
            Assert.Equal("Beta", helper.GetProfileInfo(beta.ID).Name);
        }

        [Fact]
        public void HelperRefusesAnEmptyNameAndANameThatSeveralProfilesShare()
        {
            SavedProfile("Twin");
            SavedProfile("Twin");
            var helper = new ProfileHelper(Session());

            // An empty name is refused with ArgumentNullException.
            Assert.Throws<ArgumentNullException>(() => helper.GetProfileIDFromName(""));
            // When two profiles share a name, lookup throws rather than picking one of them.
            Assert.Equal("More than 1 profile matched the name provided.", Assert.Throws<Exception>(() => helper.GetProfileIDFromName("Twin")).Message);
        }

        [Fact]
        public void SourceChangeRaisesItsEventsAndACancelKeepsTheOldSource()
        {
            var profile = new ImportProfileBase(Session());
            var first = new ListSource();
            var second = new ListSource();
            ProfileBeforeSourceChangeEventArgs before = null;
            ProfileAfterSourceChangeEventArgs after = null;
            // The handler cancels only a change to second, so setting first and clearing the
            // source both go through.
            profile.ProfileBeforeSourceChange += (s, e) => { before = (ProfileBeforeSourceChangeEventArgs)e; e.Cancel = before.NewSource == second; };
            profile.ProfileAfterSourceChange += (s, e) => after = (ProfileAfterSourceChangeEventArgs)e;

            profile.ImportSource = first;
            // An accepted change raises the after event with the new source and attaches the
            // profile to it.
            Assert.Same(first, after.NewSource);
            Assert.Same(profile, first.Profile);
            Assert.Equal("List source", profile.Info.SourceName);

            after = null;
            // A cancelled change raises no after event, keeps first, and leaves second unattached.
            profile.ImportSource = second;
            Assert.Same(first, before.OldSource);
            Assert.Same(second, before.NewSource);
            Assert.Null(after);
            Assert.Same(first, profile.ImportSource);
            Assert.Null(second.Profile);

            // Clearing the source detaches first, raises the after event with a null NewSource,
            // and sets SourceName to an empty string.
            profile.ImportSource = null;
            Assert.Null(first.Profile);
            Assert.Null(after.NewSource);
            Assert.Equal("", profile.Info.SourceName);
        }
    }
}
