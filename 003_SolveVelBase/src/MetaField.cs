/*
 * Names one source column and its .NET type.
 */
using System;

namespace SolveVel.Base
{
    public class MetaField
    {
        #region Properties

        public String Name { get; set; }
        public Type Type { get; set; }

        #endregion //Properties
    }
}
