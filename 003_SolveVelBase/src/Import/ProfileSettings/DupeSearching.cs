/*
 * Holds duplicate-search and auto-pick settings as plain properties with defaults set by field
 * initializers. The three auto-pick scores start at 95, the spouse and show-all flags and email
 * searching start on, and phone searching starts off. The class has no methods and only stores
 * values. Several groups repeat the same shape: a general set, an Ind set and an Org set. Each
 * group has its own backing fields, so changing one never changes another. Enum-typed properties
 * without an initializer start at the member whose value is 0.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class DupeSearching
    {
        private bool _dupeSearchNameVariants;
        public bool DupeSearchNameVariants
        {
            get { return _dupeSearchNameVariants; }
            set { _dupeSearchNameVariants = value; }
        }
        private bool _dupeSearchAddressFormatting;
        public bool DupeSearchAddressFormatting
        {
            get { return _dupeSearchAddressFormatting; }
            set { _dupeSearchAddressFormatting = value; }
        }

        /// <summary>
        /// A plain int, separate from the AutoPickOptions array and the eAutoPickOption enum.
        /// Nothing here converts between them or checks the range.
        /// </summary>
        public int DupeSearchAutoPickOption { get; set; }
        /// <summary>
        /// Starts at 95. The setter stores any int without a range check.
        /// </summary>
        private int _dupeSearchAutoPickScore = 95;
        public int DupeSearchAutoPickScore
        {
            get { return _dupeSearchAutoPickScore; }
            set { _dupeSearchAutoPickScore = value; }
        }
        public bool DupeSearchAutoPickExcludeQuery { get; set; }
        /// <summary>
        /// The query name and ID are stored separately, and nothing keeps them consistent. The name
        /// starts null and the ID starts 0.
        /// </summary>
        public string DupeSearchAutoPickExcludeQueryName { get; set; }
        public int DupeSearchAutoPickExcludeQueryID { get; set; }
        public bool DupeSearchAutoPickSuffixes { get; set; }
        public bool DupeSearchAutoPickNameVariants { get; set; }
        public bool DupeSearchAutoPickBusinessAddress { get; set; }
        public bool DupeSearchAutoPickFirstInitial { get; set; }
        public bool DupeSearchAutoPickMaidenName { get; set; }
        public bool DupeSearchAutoPickGender { get; set; }
        public bool DupeSearchAutoPickNickname { get; set; }
        public bool DupeSearchAutoPickNameMatches { get; set; }
        public bool DupeSearchAutoPickMiddleNameToFirstName { get; set; }
        /// <summary>
        /// Starts true, unlike the other auto-pick flags above, which start false.
        /// </summary>
        private bool _dupeSearchAutoPickSpouse = true;
        public bool DupeSearchAutoPickSpouse
        {
            get { return _dupeSearchAutoPickSpouse; }
            set { _dupeSearchAutoPickSpouse = value; }
        }
        public bool DupeSearchShowAlways { get; set; }
        public bool DupeSearchAutoPick { get; set; }

        /// <summary>
        /// Starts true through its initializer.
        /// </summary>
        private bool _dupeSearch_CheckSpouse = true;
        public bool DupeSearch_CheckSpouse
        {
            get { return _dupeSearch_CheckSpouse; }
            set { _dupeSearch_CheckSpouse = value; }
        }

        /// <summary>
        /// Starts false.
        /// </summary>
        public bool DoNOTDupeSearch { get; set; }

        //DUPESEARCH CONSTITS
        public eDupeSearchOption DupeSearch_Ind { get; set; }
        public eDupeSearchOption DupeSearch_Org { get; set; }
        public eDupeSearchOption DupeSearch_PartGuest { get; set; }
        /// <summary>
        /// The values 0 to 2 are explicit, so NoSearch is the starting value of DupeSearch_Ind,
        /// DupeSearch_Org and DupeSearch_PartGuest. Reordering the members does not change their
        /// numbers.
        /// </summary>
        public enum eDupeSearchOption : int
        {
            NoSearch = 0,
            NonConstit = 1,
            FullConstit = 2
        }
        /// <summary>
        /// The backing fields for this property and the next two are declared further down without
        /// initializers. PartGuestAutoPick therefore starts at Name, IndividualAutoPick at
        /// FirstAndLastName and OrganizationAutoPick at Name.
        /// </summary>
        public ePartGuestPickOption PartGuestAutoPick
        {
            get { return _partGuestAutoPick; }
            set { _partGuestAutoPick = value; }
        }
        public eIndividualPickOption IndividualAutoPick
        {
            get { return _individualAutoPick; }
            set { _individualAutoPick = value; }
        }


        public eOrganizationPickOption OrganizationAutoPick
        {
            get { return _organizationAutoPick; }
            set { _organizationAutoPick = value; }
        }
        /// <summary>
        /// The values are implicit (0, 1, 2), so FirstAndLastName is the default, and reordering
        /// changes both the numbers and the default.
        /// </summary>
        public enum eIndividualPickOption
        {
            FirstAndLastName,
            FirstLastAndRelationshipType,
            AlwaysAddNew
        }
        /// <summary>
        /// Its Name member is a different type from ePartGuestPickOption.Name, so the two cannot be
        /// compared or assigned without a cast.
        /// </summary>
        public enum eOrganizationPickOption
        {
            Name,
            NameOrAlias,
            AlwaysAddNew
        }
        public enum ePartGuestPickOption
        {
            Name,
            AlwaysNew
        }




        //RELATIONSHIP
        private bool _indRelShowAll = true;
        /// <summary>
        /// Both show-all relationship flags start true.
        /// </summary>
        public bool IndRelShowAll
        {
            get { return _indRelShowAll; }
            set { _indRelShowAll = value; }
        }
        private bool _orgRelShowAll = true;
        public bool OrgRelShowAll
        {
            get { return _orgRelShowAll; }
            set { _orgRelShowAll = value; }
        }

        /// <summary>
        /// These fields back PartGuestAutoPick, IndividualAutoPick and OrganizationAutoPick
        /// declared above. Field order does not matter to the properties.
        /// </summary>
        private ePartGuestPickOption _partGuestAutoPick;
        private eIndividualPickOption _individualAutoPick;
        private eOrganizationPickOption _organizationAutoPick;

        /// <summary>
        /// Phone searching starts false, while email searching below starts true.
        /// </summary>
        private bool _dupeSearchPhones;
        public bool DupeSearchPhones
        {
            get { return _dupeSearchPhones; }
            set { _dupeSearchPhones = value; }
        }
        private bool _dupeSearchEmails = true;
        public bool DupeSearchEmails
        {
            get { return _dupeSearchEmails; }
            set { _dupeSearchEmails = value; }
        }
        /// <summary>
        /// The values are implicit, from Name as 0 through EmailAlias as 8. Inserting or reordering
        /// members shifts every later number.
        /// </summary>
        public enum eAutoPickOption
        {
            Name, NameEmail, NameAddress, NameAlias, NameAddressOrEmail,
            Email, Alias, Score, EmailAlias
        }
        /// <summary>
        /// Starts as an empty array, so reading AutoPickOptions gives Length 0 rather than null
        /// unless a caller assigns null. The setter keeps the caller's array reference, so later
        /// changes to that array's elements show through the property.
        /// </summary>
        private eAutoPickOption[] _autoPickOptions = new eAutoPickOption[] { };
        public eAutoPickOption[] AutoPickOptions
        {
            get { return _autoPickOptions; }
            set { _autoPickOptions = value; }
        }
        /// <summary>
        /// Starts true.
        /// </summary>
        private bool _participantGuests_ShowAllSearch = true;
        public bool ParticipantGuests_ShowAllSearch
        {
            get { return _participantGuests_ShowAllSearch; }
            set { _participantGuests_ShowAllSearch = value; }
        }
        /// <summary>
        /// Starts false.
        /// </summary>
        public bool ProcessUnmatchedConstitID { get; set; }
        /// <summary>
        /// Has no initializer, so it is null until set, unlike the auto-pick option arrays, which
        /// start empty.
        /// </summary>
        public string[] Criteria { get; set; }

        //RELATIONSHIP
        public bool IndRelAutoPickExcludeQuery { get; set; }
        /// <summary>
        /// The Ind relationship auto-pick flags mirror the DupeSearchAutoPick flags one-for-one but
        /// have their own storage. They start false, null and 0 except the spouse flag below.
        /// </summary>
        public string IndRelAutoPickExcludeQueryName { get; set; }
        public int IndRelAutoPickExcludeQueryID { get; set; }
        public bool IndRelAutoPickSuffixes { get; set; }
        public bool IndRelAutoPickNameVariants { get; set; }
        public bool IndRelAutoPickBusinessAddress { get; set; }
        public bool IndRelAutoPickFirstInitial { get; set; }
        public bool IndRelAutoPickMaidenName { get; set; }
        public bool IndRelAutoPickGender { get; set; }
        public bool IndRelAutoPickNickname { get; set; }
        public bool IndRelAutoPickNameMatches { get; set; }
        public bool IndRelAutoPickMiddleNameToFirstName { get; set; }

        /// <summary>
        /// Starts true, matching DupeSearchAutoPickSpouse.
        /// </summary>
        private bool _indRelAutoPickSpouse = true;
        public bool IndRelAutoPickSpouse
        {
            get { return _indRelAutoPickSpouse; }
            set { _indRelAutoPickSpouse = value; }
        }

        public bool IndRelAutoPick { get; set; }

        /// <summary>
        /// This is its own empty array instance, so it starts with Length 0 and shares no storage
        /// with AutoPickOptions or OrgRelAutoPickOptions.
        /// </summary>
        private eAutoPickOption[] _indRelAutoPickOptions = new eAutoPickOption[] { };
        public eAutoPickOption[] IndRelAutoPickOptions
        {
            get { return _indRelAutoPickOptions; }
            set { _indRelAutoPickOptions = value; }
        }
        /// <summary>
        /// A plain int stored apart from IndRelAutoPickOptions, and nothing syncs the two.
        /// </summary>
        public int IndRelAutoPickOption { get; set; }

        /// <summary>
        /// Starts at 95, the same as the general and Org scores, but it is stored separately.
        /// </summary>
        private int _indRelAutoPickScore = 95;
        public int IndRelAutoPickScore
        {
            get { return _indRelAutoPickScore; }
            set { _indRelAutoPickScore = value; }
        }

        /// <summary>
        /// The Org relationship set is smaller than the Ind set. It holds only the exclude query,
        /// name matches, the auto-pick flag, the options array, the option int and the score.
        /// </summary>
        public bool OrgRelAutoPickExcludeQuery { get; set; }
        public string OrgRelAutoPickExcludeQueryName { get; set; }
        public int OrgRelAutoPickExcludeQueryID { get; set; }
        public bool OrgRelAutoPickNameMatches { get; set; }

        public bool OrgRelAutoPick { get; set; }
        /// <summary>
        /// Starts as an empty array, and the setter keeps the reference it is given.
        /// </summary>
        private eAutoPickOption[] _orgRelAutoPickOptions = new eAutoPickOption[] { };
        public eAutoPickOption[] OrgRelAutoPickOptions
        {
            get { return _orgRelAutoPickOptions; }
            set { _orgRelAutoPickOptions = value; }
        }
        public int OrgRelAutoPickOption { get; set; }

        /// <summary>
        /// Starts at 95.
        /// </summary>
        private int _orgRelAutoPickScore = 95;
        public int OrgRelAutoPickScore
        {
            get { return _orgRelAutoPickScore; }
            set { _orgRelAutoPickScore = value; }
        }
        /// <summary>
        /// The general deduction defaults are: first initial 5, first-name variant 2, nickname 2,
        /// maiden name 3, business address 2, suffix 3, gender 8, first-to-middle 2, not-exact
        /// first and last name 10 each, and birthdate 5. Each is a plain int with no range check.
        /// </summary>
        private int _firstInitialDeduction = 5;
        private int _firstNameVariantDeduction = 2;
        private int _nicknameDeduction = 2;
        private int _maidenNameDeduction = 3;
        private int _businessAddressDeduction = 2;
        private int _differentSuffixDeduction = 3;
        private int _differentGenderDeduction = 8;
        private int _firstToMiddleNameDeduction = 2;
        private int _notExactFirstNameDeduction = 10;
        private int _notExactLastNameDeduction = 10;
        private int _notExactBirthdateDeduction = 5;

        public int FirstInitialDeduction
        {
            get { return _firstInitialDeduction; }
            set { _firstInitialDeduction = value; }
        }

        public int FirstNameVariantDeduction
        {
            get { return _firstNameVariantDeduction; }
            set { _firstNameVariantDeduction = value; }
        }

        public int NicknameDeduction
        {
            get { return _nicknameDeduction; }
            set { _nicknameDeduction = value; }
        }

        public int MaidenNameDeduction
        {
            get { return _maidenNameDeduction; }
            set { _maidenNameDeduction = value; }
        }

        public int BusinessAddressDeduction
        {
            get { return _businessAddressDeduction; }
            set { _businessAddressDeduction = value; }
        }

        public int DifferentSuffixDeduction
        {
            get { return _differentSuffixDeduction; }
            set { _differentSuffixDeduction = value; }
        }

        public int DifferentGenderDeduction
        {
            get { return _differentGenderDeduction; }
            set { _differentGenderDeduction = value; }
        }

        public int FirstToMiddleNameDeduction
        {
            get { return _firstToMiddleNameDeduction; }
            set { _firstToMiddleNameDeduction = value; }
        }

        public int NotExactFirstNameDeduction
        {
            get { return _notExactFirstNameDeduction; }
            set { _notExactFirstNameDeduction = value; }
        }

        public int NotExactLastNameDeduction
        {
            get { return _notExactLastNameDeduction; }
            set { _notExactLastNameDeduction = value; }
        }

        public int NotExactBirthdateDeduction
        {
            get { return _notExactBirthdateDeduction; }
            set { _notExactBirthdateDeduction = value; }
        }

        /// <summary>
        /// No initializer, so it starts at 0, unlike the general deductions above.
        /// </summary>
        private int _notExactAddressDeduction;
        public int NotExactAddressDeduction
        {
            get { return _notExactAddressDeduction; }
            set { _notExactAddressDeduction = value; }
        }

        /// <summary>
        /// No initializer, so it starts at 0. It is stored apart from NotExactAddressDeduction.
        /// </summary>
        private int _IndNotExactAddressDeduction;
        public int IndNotExactAddressDeduction
        {
            get { return _IndNotExactAddressDeduction; }
            set { _IndNotExactAddressDeduction = value; }
        }

        /// <summary>
        /// This field backs OrgNotExactAddressDeduction at the end of the class and starts at 0.
        /// </summary>
        private int _orgNotExactAddressDeduction;
        /// <summary>
        /// The Ind deductions copy the general defaults value for value but are separate fields.
        /// For example, setting FirstInitialDeduction to 7 leaves IndFirstInitialDeduction at 5.
        /// </summary>
        private int _IndFirstInitialDeduction = 5;
        private int _IndFirstNameVariantDeduction = 2;
        private int _IndNicknameDeduction = 2;
        private int _IndMaidenNameDeduction = 3;
        private int _IndBusinessAddressDeduction = 2;
        private int _IndDifferentSuffixDeduction = 3;
        private int _IndDifferentGenderDeduction = 8;
        private int _IndFirstToMiddleNameDeduction = 2;
        private int _IndNotExactFirstNameDeduction = 10;
        private int _IndNotExactLastNameDeduction = 10;
        private int _IndNotExactBirthdateDeduction = 5;

        public int IndFirstInitialDeduction
        {
            get { return _IndFirstInitialDeduction; }
            set { _IndFirstInitialDeduction = value; }
        }

        public int IndFirstNameVariantDeduction
        {
            get { return _IndFirstNameVariantDeduction; }
            set { _IndFirstNameVariantDeduction = value; }
        }

        public int IndNicknameDeduction
        {
            get { return _IndNicknameDeduction; }
            set { _IndNicknameDeduction = value; }
        }

        public int IndMaidenNameDeduction
        {
            get { return _IndMaidenNameDeduction; }
            set { _IndMaidenNameDeduction = value; }
        }

        public int IndBusinessAddressDeduction
        {
            get { return _IndBusinessAddressDeduction; }
            set { _IndBusinessAddressDeduction = value; }
        }

        public int IndDifferentSuffixDeduction
        {
            get { return _IndDifferentSuffixDeduction; }
            set { _IndDifferentSuffixDeduction = value; }
        }

        public int IndDifferentGenderDeduction
        {
            get { return _IndDifferentGenderDeduction; }
            set { _IndDifferentGenderDeduction = value; }
        }

        public int IndFirstToMiddleNameDeduction
        {
            get { return _IndFirstToMiddleNameDeduction; }
            set { _IndFirstToMiddleNameDeduction = value; }
        }

        public int IndNotExactFirstNameDeduction
        {
            get { return _IndNotExactFirstNameDeduction; }
            set { _IndNotExactFirstNameDeduction = value; }
        }

        public int IndNotExactLastNameDeduction
        {
            get { return _IndNotExactLastNameDeduction; }
            set { _IndNotExactLastNameDeduction = value; }
        }

        public int IndNotExactBirthdateDeduction
        {
            get { return _IndNotExactBirthdateDeduction; }
            set { _IndNotExactBirthdateDeduction = value; }
        }
        /// <summary>
        /// Starts at 10, the same as the not-exact first and last name deductions.
        /// </summary>
        private int _orgNotExactOrgNameDeduction = 10;

        public int OrgNotExactOrgNameDeduction
        {
            get { return _orgNotExactOrgNameDeduction; }
            set { _orgNotExactOrgNameDeduction = value; }
        }

        /// <summary>
        /// Backed by the org address field declared among the Ind fields, so it starts at 0.
        /// </summary>
        public int OrgNotExactAddressDeduction
        {
            get { return _orgNotExactAddressDeduction; }
            set { _orgNotExactAddressDeduction = value; }
        }
    }
}
