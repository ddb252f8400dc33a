/*
 * Tests dictionaries of replacement values. The first two tests cover adding, renaming and
 * removing dictionaries through a session's DictionaryManager and reading them back through other
 * Session() calls, and they show that names clashing without regard to case, reused IDs and
 * unknown dictionaries are refused. The last two tests work on a dictionary in memory: exact
 * matches are replaced without regard to case before regex entries run, and names and match values
 * must stay unique across all entries. States builds the fixture that every test starts from.
 */
using System;
using System.Linq;
using SolveVel.Base.Dictionary;
using Xunit;

namespace SolveVelBase.Tests
{
    public class DictionaryTests : StoreTest
    {
        /// <summary>
        /// Each call makes a new dictionary with a fresh ID. It holds an exact entry, "New York",
        /// matched by "NY" or "N.Y.", and a regex entry that turns the whole word Street into "St".
        /// </summary>
        private static LanroriaDictionary States()
        {
            var d = new LanroriaDictionary { ID = Guid.NewGuid(), Name = "States" };
            var ny = new ReplacementValue { Name = "New York" };
            ny.MatchValues.Add("NY");
            ny.MatchValues.Add("N.Y.");
            var regex = new ReplacementValue { Name = "St", RegEx = true };
            regex.MatchValues.Add(@"\bStreet\b");
            d.ReplacementValues.Add(ny);
            d.ReplacementValues.Add(regex);
            return d;
        }

        [Fact]
        public void DictionariesAreAddedUpdatedAndRemovedThroughTheSessionStore()
        {
            var dictionary = States();
            Session().DictionaryManager.AddNewDictionary(dictionary);

            // A separate Session() call reads the dictionary back, so AddNewDictionary has to
            // store it, not only keep it in the first manager.
            var manager = Session().DictionaryManager;
            var loaded = manager.Dictionaries.Single();
            Assert.Equal("States", loaded.Name);
            string text = "ny";
            // The lower-case "ny" still matches "NY", which shows that exact matching ignores
            // case; MatchText returns its result through the ref string.
            loaded.MatchText(ref text);
            Assert.Equal("New York", text);

            loaded.Name = "US states";
            manager.UpdateDictionary(loaded);
            // The manager reloads from the store before the check, and the check itself reads
            // through yet another session.
            manager.RefreshDictionariesFromDatabase();
            Assert.Equal("US states", Session().DictionaryManager.Dictionaries.Single().Name);

            // RemoveDictionary receives the original object, whose Name is still "States" while
            // the stored name is "US states", so removal does not depend on the name.
            manager.RemoveDictionary(dictionary);
            Assert.Empty(manager.Dictionaries);
            Assert.Empty(Session().DictionaryManager.Dictionaries);
        }

        [Fact]
        public void ManagerRefusesClashingNamesAndIdsAndUnknownDictionaries()
        {
            var manager = Session().DictionaryManager;
            var states = States();
            manager.AddNewDictionary(states);
            manager.AddNewDictionary(new LanroriaDictionary { ID = Guid.NewGuid(), Name = "Titles" });

            // "STATES" differs from "States" only in case and is still refused as a clash.
            Assert.Throws<Exception>(() => manager.AddNewDictionary(new LanroriaDictionary { ID = Guid.NewGuid(), Name = "STATES" }));
            // A new dictionary that reuses an existing ID is refused even though its name is new.
            Assert.Throws<Exception>(() => manager.AddNewDictionary(new LanroriaDictionary { ID = states.ID, Name = "Other" }));
            // Updating under States' ID with the name "Titles" clashes with the other dictionary's
            // name; the message begins with "Unable update the Dictionary".
            var clash = new LanroriaDictionary { ID = states.ID, Name = "Titles" };
            Assert.StartsWith("Unable update the Dictionary", Assert.Throws<Exception>(() => manager.UpdateDictionary(clash)).Message);
            var unknown = new LanroriaDictionary { ID = Guid.NewGuid(), Name = "Nowhere" };
            // Updating or removing a dictionary the manager does not hold throws rather than doing
            // nothing.
            Assert.Throws<Exception>(() => manager.UpdateDictionary(unknown));
            Assert.Throws<Exception>(() => manager.RemoveDictionary(unknown));
            // After all the refused calls, the store still holds exactly the two dictionaries that
            // were added first.
            Assert.Equal(new[] { "States", "Titles" }, Session().DictionaryManager.Dictionaries.Select(d => d.Name).OrderBy(n => n));
        }

        [Fact]
        public void MatchTextReplacesExactMatchesIgnoringCaseThenRunsTheRegexEntries()
        {
            var d = States();
            // This pattern has no word boundaries, so "Road" is replaced wherever it appears.
            var abbreviations = new ReplacementValue { Name = "Rd", RegEx = true };
            abbreviations.MatchValues.Add("Road");
            d.ReplacementValues.Add(abbreviations);

            string exact = "n.y.", unmatched = "12 Street Road", regexOnly = "Street";
            d.MatchText(ref exact);
            // "12 Street Road" equals no exact match value, so only the regex entries change it:
            // Street becomes St and Road becomes Rd, giving "12 St Rd".
            d.MatchText(ref unmatched);
            // RunRegEx applies only the regex entries, and here they turn the whole string
            // "Street" into "St".
            d.RunRegEx(ref regexOnly);

            Assert.Equal("New York", exact);
            Assert.Equal("12 St Rd", unmatched);
            Assert.Equal("St", regexOnly);
        }

        [Fact]
        public void NamesAndMatchValuesStayUniqueAcrossTheDictionary()
        {
            var d = States();
            var ny = d.ReplacementValues.First();

            // Each candidate clashes in a different way: a name equal to an existing match value,
            // a match value equal to an existing name, and a match value that another entry
            // already holds.
            var nameIsAMatch = new ReplacementValue { Name = "NY" };
            var matchIsAName = new ReplacementValue { Name = "Jersey" };
            matchIsAName.MatchValues.Add("New York");
            var matchIsTaken = new ReplacementValue { Name = "Other" };
            matchIsTaken.MatchValues.Add("N.Y.");
            Assert.Throws<Exception>(() => d.ReplacementValues.Add(nameIsAMatch));
            Assert.Throws<Exception>(() => d.ReplacementValues.Add(matchIsAName));
            Assert.Throws<Exception>(() => d.ReplacementValues.Add(matchIsTaken));
            // Replacing an entry by index is checked like Add, and the count stays at 2 after all
            // four refusals.
            Assert.Throws<Exception>(() => d.ReplacementValues[1] = nameIsAMatch);
            Assert.Equal(2, d.ReplacementValues.Count);

            // Renaming an entry already in the dictionary is checked too: "NY" is one of its own
            // match values, and "St" is the other entry's name.
            Assert.Throws<Exception>(() => ny.Name = "NY");
            Assert.Throws<Exception>(() => ny.Name = "St");
            Assert.Throws<Exception>(() => ny.MatchValues.Add("NY"));
            Assert.Throws<Exception>(() => ny.MatchValues.Add("St"));
            // "NEW YORK" differs from the entry's own name only in case and is accepted. Adding
            // "Nueva York" then gives the entry three match values: NY, N.Y. and Nueva York.
            ny.Name = "NEW YORK";
            ny.MatchValues.Add("Nueva York");
            Assert.Equal(3, ny.MatchValues.Count);
        }
    }
}
