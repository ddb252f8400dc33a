/*
 * Rebuilds a field mapping list in place from the source's field metadata, producing entries in
 * source field order. ClearExisting starts the mapping over. The Index method reuses the entry at
 * the same position. Otherwise entries are reused by case-insensitive name match. The caller's
 * list object is cleared and refilled, so anything holding that list sees the new mapping.
 */
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base.Export
{
    public class ExportFieldRemapper
    {
        private List<MetaField> _sourceMetaData;
        private RemapperOptions _options;

        public ExportFieldRemapper(List<MetaField> sourceMetaData, RemapperOptions options)
        {
            this._sourceMetaData = sourceMetaData;
            this._options = options;
        }

        public void Remap(List<FieldMapInfoBase> currentFieldMapping)
        {
            List<FieldMapInfoBase> destination = new List<FieldMapInfoBase>();

            if (this._options.ClearExisting)
            {
                // Numbers start at 1. Three source fields give entries numbered 1, 2 and 3, and
                // every old entry is dropped.
                int i = 0;
                foreach (MetaField sourceField in this._sourceMetaData)
                {
                    i++;
                    destination.Add(new ExportFieldMapInfo()
                    {
                        Name = sourceField.Name,
                        Number = i
                    });
                }
            }
            else if (this._options.Method == RemapMethods.Index)
            {
                int i = 0;
                foreach (MetaField sourceField in this._sourceMetaData)
                {
                    // The entry at the same position keeps its Number and only takes the new name.
                    // When the old list is shorter, the index throws and the catch adds a new
                    // entry numbered i + 1. For example, with 2 old entries and 3 fields, the
                    // third field gets a new entry with Number 3. Old entries past the field count
                    // are dropped.
                    try
                    {
                        ExportFieldMapInfo existingMap = ((ExportFieldMapInfo)currentFieldMapping[i]);

                        //update existing field mapping.
                        existingMap.Name = sourceField.Name;
                        destination.Add(existingMap);
                    }
                    catch (System.Exception)
                    {
                        destination.Add(new ExportFieldMapInfo()
                        {
                            Name = sourceField.Name,
                            Number = i + 1
                        });
                    }
                    i++;
                }
            }
            else //by match
            {
                // Numbering counts entries, not fields. When a name appears twice in the old
                // mapping, both entries are kept and numbered in turn. For example, fields A and B
                // with two old "A" entries give A=1, A=2, B=3.
                int i = 1;
                foreach (MetaField sourceField in this._sourceMetaData)
                {
                    if (currentFieldMapping.ToList().Any(f => f.Name.ToUpper() == sourceField.Name.ToUpper()))//If there was already a mapping for the field we need to ensure the field numbers remain the same.
                    {
                        foreach (ExportFieldMapInfo existingMap in currentFieldMapping.ToList()
                                                                                       .Where(f => f.Name.ToUpper() == sourceField.Name.ToUpper()))
                        {
                            existingMap.Number = i;
                            destination.Add(existingMap);
                            i++;
                        }
                    }
                    else
                    {
                        destination.Add(new ExportFieldMapInfo()
                        {
                            Name = sourceField.Name,
                            Number = i
                        });
                        i++;
                    }
                }
            }

            // Reused entries are the same objects as before, already updated, so clearing the list
            // first loses nothing.
            currentFieldMapping.Clear();
            currentFieldMapping.AddRange(destination);
        }
    }
}
