namespace SolveVel.Base.Import.ProfileSettings
{
    /// <summary>
    /// An enum to represent the handling of attributes when the are imported.
    /// </summary>
    public enum EAttributeRule
    {
        /// <summary>
        /// Represents the type of import where an attribute will be replaced with the imported value.
        /// </summary>
        AttribRule_Overwrite,
        /// <summary>
        /// Represents the type of import where an attribute is only inserted if one does not already exist with the same value.
        /// </summary>
        AttribRule_AddNew,
        /// <summary>
        /// Represents the type of import where the attribute will be skipped, and an additional attribute will not be added.
        /// </summary>
        AttribRule_Ignore
    }
}
