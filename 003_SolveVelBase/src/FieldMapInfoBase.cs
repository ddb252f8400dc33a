/*
 * Describes how one numbered column maps to a named target, with display, API name and copy
 * settings; import mappings derive from it.
 */
using System;

namespace SolveVel.Base
{
    public abstract class FieldMapInfoBase
    {
        #region Constructors
        public FieldMapInfoBase()
        {
            // APICopy starts at -1 rather than 0 for every new mapping.
            APICopy = -1;
        }
        #endregion //Constructors

        #region Properties

        public String Name { get; set; }
        public Int32 Number { get; set; }
        public Guid DictionaryID { get; set; }
        public Boolean ProperCase { get; set; }
        public eProfileRowType Type { get; set; }
        public Int32 Group { get; set; }
        public String DisplayName { get; set; }
        public String APIName { get; set; }
        public Int32 APICopy { get; set; }

        #endregion Properties
    }
}
