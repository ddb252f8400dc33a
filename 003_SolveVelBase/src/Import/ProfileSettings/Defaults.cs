/*
 * Holds integer settings and one string as plain auto-properties that start at 0 and null. The
 * empty constructor does no setup, so an unset value reads as 0 or null.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    /// <summary>
    /// default objects to use when creating new records.
    /// </summary>
    public class Defaults
    {
        public int PhoneType { get; set; }
        public int EmailType { get; set; }
        public int OrgAddressType { get; set; }
        public int IndAddressType { get; set; }

        public int IndividualDefaultSet { get; set; }
        public int OrganizationDefaultSet { get; set; }
        public int IndividualDefaultSetModified { get; set; }
        public int OrganizationDefaultSetModified { get; set; }
        public int ActionDefaultSet { get; set; }
        public int ProposalDefaultSet { get; set; }
        public int Participant_DefaultSet { get; set; }
        public int Participant_Guest_DefaultSet { get; set; }
        public int GiftDefaultSet { get; set; }
        /// <summary>
        /// There is no initializer, so this is null rather than an empty string until a caller sets
        /// it.
        /// </summary>
        public string DefaultFileOrFolder { get; set; }

        public Defaults()
        {
        }
    }
}
