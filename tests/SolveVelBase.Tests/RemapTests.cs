/*
 * Tests the import and export field remappers, which rebuild a field map from a list of meta
 * fields. With ClearExisting, the map is replaced outright. Otherwise the Index method pairs
 * entries by position and the Name method pairs them by name without regard to case. Show renders
 * a map as number and name, adding ":" and the record type as an int for import entries, so
 * "1Value:0" is field 1, Value, record type 0.
 */
using System.Collections.Generic;
using System.Linq;
using SolveVel.Base;
using SolveVel.Base.Export;
using SolveVel.Base.Import;
using Xunit;

namespace SolveVelBase.Tests
{
    public class RemapTests : StoreTest
    {
        /// <summary>
        /// Builds meta fields that carry only a name, in the order given.
        /// </summary>
        private static List<MetaField> Meta(params string[] names) => names.Select(n => new MetaField { Name = n }).ToList();

        private static string Show(IEnumerable<FieldMapInfoBase> map) =>
            string.Join(" ", map.Select(f => f.Number + f.Name + (f is ImportFieldMapInfo i ? ":" + (int)i.RecordType : "")));

        [Fact]
        public void ImportRemapperClearsMapsByPositionOrMatchesByName()
        {
            var source = new ListSource { Columns = { "Zip" } };
            var profile = new ImportProfileBase(Session()) { ImportSource = source };

            // Clearing builds the map from the source's metadata: a ListSource with the column
            // "Zip" yields Value and Zip, numbered 1 and 2, each with record type 0.
            new ImportFieldRemapper(source.GetMetaData(), new RemapperOptions { ClearExisting = true }).Remap(profile.FieldMapping);
            Assert.Equal("1Value:0 2Zip:0", Show(profile.FieldMapping));

            var old = new List<FieldMapInfoBase> { new ImportFieldMapInfo { Name = "City", Number = 1, RecordType = RecordTypes.RecordType_ConstituentAddressField } };
            // Index without clearing renames the entry in position 1 to Town but keeps its record
            // type 2; the extra meta field Zip is added as field 2 with type 0.
            new ImportFieldRemapper(Meta("Town", "Zip"), new RemapperOptions { Method = RemapMethods.Index }).Remap(old);
            Assert.Equal("1Town:2 2Zip:0", Show(old));

            old = new List<FieldMapInfoBase>
            {
                new ImportFieldMapInfo { Name = "gone", Number = 1, RecordType = RecordTypes.RecordType_GiftField },
                new ImportFieldMapInfo { Name = "ZIP", Number = 2, RecordType = RecordTypes.RecordType_ConstituentAddressField }
            };
            // By name, "ZIP" matches the meta field Zip regardless of case and keeps its name and
            // type 2. "gone" matches nothing, so its slot takes the unused Town and its type is
            // reset to 0.
            new ImportFieldRemapper(Meta("Town", "Zip"), new RemapperOptions { Method = RemapMethods.Name }).Remap(old);
            Assert.Equal("1Town:0 2ZIP:2", Show(old));
        }

        [Fact]
        public void ExportRemapperClearsMapsByPositionOrMatchesByName()
        {
            var map = new List<FieldMapInfoBase> { new ExportFieldMapInfo { Name = "A", Number = 7 } };
            // Clearing with Index discards the old A/7 entry and numbers B and C 1 and 2.
            new ExportFieldRemapper(Meta("B", "C"), new RemapperOptions { ClearExisting = true, Method = RemapMethods.Index }).Remap(map);
            Assert.Equal("1B 2C", Show(map));

            map = new List<FieldMapInfoBase> { new ExportFieldMapInfo { Name = "A", Number = 7 } };
            new ExportFieldRemapper(Meta("B", "C"), new RemapperOptions { Method = RemapMethods.Index }).Remap(map);
            // Without clearing, Index renames the first entry to B but keeps its number 7; C is
            // appended as number 2.
            Assert.Equal("7B 2C", Show(map));

            map = new List<FieldMapInfoBase> { new ExportFieldMapInfo { Name = "c", Number = 1 }, new ExportFieldMapInfo { Name = "C", Number = 2 }, new ExportFieldMapInfo { Name = "A" } };
            new ExportFieldRemapper(Meta("C", "B"), new RemapperOptions { Method = RemapMethods.Name }).Remap(map);
            // Both "c" and "C" match the meta field C regardless of case and stay as they were.
            // The unnumbered "A" matches nothing and ends as 3B, taking the unused meta field.
            Assert.Equal("1c 2C 3B", Show(map));
        }
    }
}
