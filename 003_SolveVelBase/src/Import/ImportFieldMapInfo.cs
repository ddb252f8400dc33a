/*
 * Import mapping that adds the target record type, an optional value type and whether the column
 * is an ID column.
 */
using System;
using Lanroria.RE;

namespace SolveVel.Base.Import
{
    public class ImportFieldMapInfo : FieldMapInfoBase
    {
        #region Properties

        public RecordTypes RecordType { get; set; }
        public Int32? ValueType { get; set; }
        public Boolean IsIDCol { get; set; }

        #endregion //Properties
    }
}
