using System;

namespace SolveVel.Base
{
    /// <summary>
    /// An enum to represent the two different ways to remap a value
    /// </summary>
    public enum RemapMethods
    {
        /// <summary>
        /// The value is remapped by index
        /// </summary>
        Index,
        /// <summary>
        /// The value is remapped by name
        /// </summary>
        Name,
        /// <summary>
        /// Names the remappers read for the two methods
        /// </summary>
        Overwrite = Index,
        MatchName = Name
    }
}
