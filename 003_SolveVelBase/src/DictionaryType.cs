namespace SolveVel.Base
{
    /// <summary>
    /// An enum to represent the types of dictionaries
    /// </summary>
    public enum DictionaryType
    {
        /// <summary>
        /// The specified dictionary is for use with an import
        /// </summary>
        Import,
        /// <summary>
        /// The specified dictionary is for use with an export
        /// </summary>
        Export,
        /// <summary>
        /// The specified dictionary can be used for both exports and imports
        /// </summary>
        Both
    }
}
