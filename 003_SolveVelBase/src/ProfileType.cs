namespace SolveVel.Base
{
    /// <summary>
    /// An enum to represent the two types of profiles - Import or Export
    /// </summary>
    public enum ProfileType
    {
        /// <summary>
        /// The specified profile is an Import type
        /// </summary>
        Import,
        /// <summary>
        /// The specified profile is an Export type
        /// </summary>
        Export
    }
}
