/*
 * Chooses whether ImportFieldRemapper discards the old mapping and, if not, how it keeps entries.
 */
using System;

namespace SolveVel.Base
{
    public class RemapperOptions
    {
        #region Properties

        public Boolean ClearExisting { get; set; }
        public RemapMethods Method { get; set; }

        #endregion //Properties
    }
}
