namespace SolveVel.Base
{
    /// <summary>
    /// An enum to represent the different ways rows can be handled.
    /// </summary>
    public enum eProfileRowType
    {
        /// <summary>
        /// Represents a normal row which is output to a new row in the assigned profile.
        /// </summary>
        Normal,
        /// <summary>
        /// Represents a virtual row which is not output. Used for reporting purposes.
        /// </summary>
        Virtual,
    }
}
