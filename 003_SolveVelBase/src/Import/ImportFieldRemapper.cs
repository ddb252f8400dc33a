/*
 * Rebuilds a field mapping list in place so that it follows the columns of a new source, given as
 * MetaField entries in column order. With ClearExisting every old entry is dropped and each source
 * field gets a fresh mapping numbered from 1. Otherwise Overwrite keeps entries by position and
 * renames them, while MatchName keeps entries whose name matches a source field regardless of case
 * and renumbers them. Source fields left unmatched get ignore mappings, and old entries with no
 * place in the new source are dropped.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Re-map fields from one source to another
    /// </summary>
    public class ImportFieldRemapper
    {
        #region Constructors

        private List<MetaField> _sourceMetaData;
        private RemapperOptions _options;

        public ImportFieldRemapper(List<MetaField> sourceMetaData, RemapperOptions options)
        {
            _sourceMetaData = sourceMetaData;
            _options = options;
        }

        #endregion Constructors

        #region Methods

        /// <summary>
        /// The list passed in is cleared and refilled only at the end, because the old entries are
        /// read while newMap is built; the caller's list object then holds the new mapping.
        /// </summary>
        public void Remap(List<FieldMapInfoBase> currentFieldMapping)
        {
            List<FieldMapInfoBase> newMap = new List<FieldMapInfoBase>();

            //Clear Mapping ? 

            if (_options.ClearExisting)
            {
                Int32 i = 0;
                foreach (MetaField meta in _sourceMetaData)
                {
                    i += 1;
                    // Example: source fields A, B, C give mappings A/1, B/2, C/3, with the record
                    // type left at its default.
                    newMap.Add(new ImportFieldMapInfo() { Name = meta.Name, Number = i });
                }
            }
            else
            {
                //Preserve the mapping existing.
                switch (_options.Method)
                {
                    //For Overwrite, we simply replace what's currently there with the new source's values.

                    case RemapMethods.Overwrite:
                        // Example: three old entries and five source fields keep the first three
                        // renamed and add ignore mappings numbered 4 and 5.
                        Int32 i = 0;
                        foreach (MetaField meta in _sourceMetaData)
                        {
                            try
                            {
                                // Position i of the old list is reused and keeps its old Number;
                                // when the old list is shorter, or the entry isn't an
                                // ImportFieldMapInfo, the exception sends this field to the catch
                                // branch.
                                ImportFieldMapInfo map = (ImportFieldMapInfo)currentFieldMapping[i];
                                map.Name = meta.Name;
                                newMap.Add(map);
                            }
                            catch (Exception)
                            {
                                //There isn't a mapping for this, add it as ignore
                                newMap.Add(new ImportFieldMapInfo() { Name = meta.Name, Number = i + 1, RecordType = RecordTypes.RecordType_Ignore });
                            }

                            i += 1;
                        }
                        break;

                    case RemapMethods.MatchName:
                    default:
                        // y numbers the new list from 1 in output order, so each kept entry's
                        // Number is replaced by its new position.
                        Int32 y = 1;
                        foreach (MetaField meta in _sourceMetaData)
                        {
                            // Names compare by upper-casing both sides, so email in the source
                            // matches Email in the old mapping.
                            if (currentFieldMapping.Any(f => f.Name.ToUpper() == meta.Name.ToUpper()))
                            {
                                //We have a mapping with that name, process 
                                foreach (ImportFieldMapInfo map in currentFieldMapping.Where(f => f.Name.ToUpper() == meta.Name.ToUpper()))
                                {
                                    // Every old entry with this name is kept, so two old entries
                                    // named X both follow source field X and take consecutive
                                    // numbers.
                                    map.Number = y;
                                    newMap.Add(map);
                                    y += 1;
                                }
                            }
                            else
                            {
                                //Need to add this field
                                newMap.Add(new ImportFieldMapInfo() { Name = meta.Name, Number = y, RecordType = RecordTypes.RecordType_Ignore});
                                // Example: source fields A, B with an old entry for B only give
                                // A/1 as ignore and B/2 kept.
                                y += 1;
                            }
                        }
                        break;
                }
            }

            currentFieldMapping.Clear();
            currentFieldMapping.AddRange(newMap);
        }

        #endregion Methods
    }
}
