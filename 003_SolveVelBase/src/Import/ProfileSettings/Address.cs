/*
 * Holds address settings as plain get/set properties with no logic, and no setting here is read to
 * derive another. Values start at their field initializers or at the C# defaults (false, 0, the
 * enum member whose value is 0). A fresh instance therefore has AAP_Type at ShowForm,
 * AAP_LDistance at 1, and spouse copy and link on. Every other flag, including the individual and
 * organization linking flags, starts off.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Address
    {
        #region OLD
        /// <summary>
        /// These six auto-properties start at false and 0 and are stored independently of
        /// everything below. PreferredAddress_SetType_Type is a plain int, and nothing ties its
        /// value to whether PreferredAddress_SetType is on.
        /// </summary>
        public bool PreferredAddress_CopyPhones { get; set; }
        public bool PreferredAddress_SetDates { get; set; }
        public bool PreferredAddress_SetType { get; set; }
        public int PreferredAddress_SetType_Type { get; set; }
        public bool PreferredAddress_DontMail { get; set; }
        public bool PreferredAddress_CopyAttributes { get; set; } 
        #endregion

        /// <summary>
        /// There are no explicit values, so AddNew is 0, ShowForm 1 and AlwaysIgnore 2. Reordering
        /// the members changes these numbers. The property below starts at ShowForm through its
        /// initializer, not at the zero member.
        /// </summary>
        public enum EAAPType
        {
            AddNew,
            ShowForm,
            AlwaysIgnore
        }
        private EAAPType _aap_Type = EAAPType.ShowForm;
        public EAAPType AAP_Type
        {
            get { return _aap_Type; }
            set { _aap_Type = value; }
        }

        /// <summary>
        /// Starts at 1 rather than 0. The setter stores any int, including zero or negatives,
        /// without a check.
        /// </summary>
        private int aap_LDistance = 1;
        public int AAP_LDistance
        {
            get { return aap_LDistance; }
            set { aap_LDistance = value; }
        }

        /// <summary>
        /// An auto-property with no initializer, so it starts false.
        /// </summary>
        public bool AAP_IgnoreBlank { get; set; }

        public EAttributeRule Address_Attribute_OnePerOption { get; set; }
        public EAttributeRule Address_Attribute_AllOtherOption { get; set; }


        /// <summary>
        /// Starts false.
        /// </summary>
        public bool ClearHasNoValidAddress { get; set; }

        /// <summary>
        /// The always-add and always-show flags are explicitly initialized to false, the same value
        /// the language would give them. The two flags are independent, so both can be on at once.
        /// </summary>
        private bool _address_AlwaysAdd = false;
        public bool Address_AlwaysAdd
        {
            get { return _address_AlwaysAdd; }
            set { _address_AlwaysAdd = value; }
        }

        private bool _address_AlwaysShow = false;
        public bool Address_AlwaysShow
        {
            get { return _address_AlwaysShow; }
            set { _address_AlwaysShow = value; }
        }
        /// <summary>
        /// The two spouse linking flags are the only linking flags initialized to true. The
        /// individual and organization copy, link and break flags all start false: the individual
        /// copy flag explicitly, the rest by default.
        /// </summary>
        private bool _addressLinking_Spouse_CopyAddress = true;
        public bool AddressLinking_Spouse_CopyAddress
        {
            get { return _addressLinking_Spouse_CopyAddress; }
            set { _addressLinking_Spouse_CopyAddress = value; }
        }
        private bool _addressLinking_Spouse_LinkAddress = true;
        public bool AddressLinking_Spouse_LinkAddress
        {
            get { return _addressLinking_Spouse_LinkAddress; }
            set { _addressLinking_Spouse_LinkAddress = value; }
        }

        private bool _addressLinking_Individual_CopyAddress = false;
        public bool AddressLinking_Individual_CopyAddress
        {
            get { return _addressLinking_Individual_CopyAddress; }
            set { _addressLinking_Individual_CopyAddress = value; }
        }
        private bool _addressLinking_Individual_LinkAddress;
        public bool AddressLinking_Individual_LinkAddress
        {
            get { return _addressLinking_Individual_LinkAddress; }
            set { _addressLinking_Individual_LinkAddress = value; }
        }

        private bool _addressLinking_Organization_CopyAddress;
        public bool AddressLinking_Organization_CopyAddress
        {
            get { return _addressLinking_Organization_CopyAddress; }
            set { _addressLinking_Organization_CopyAddress = value; }
        }
        private bool _addressLinking_Organization_LinkAddress;
        public bool AddressLinking_Organization_LinkAddress
        {
            get { return _addressLinking_Organization_LinkAddress; }
            set { _addressLinking_Organization_LinkAddress = value; }
        }

        /// <summary>
        /// The break-link flags are stored apart from the copy and link flags of the same kind, so
        /// any combination of the three can be set.
        /// </summary>
        private bool _addressLinking_Spouse_BreakLink;
        public bool AddressLinking_Spouse_BreakLink
        {
            get { return _addressLinking_Spouse_BreakLink; }
            set { _addressLinking_Spouse_BreakLink = value; }
        }
        private bool _addressLinking_Individual_BreakLink;
        public bool AddressLinking_Individual_BreakLink
        {
            get { return _addressLinking_Individual_BreakLink; }
            set { _addressLinking_Individual_BreakLink = value; }
        }
        private bool _addressLinking_Organization_BreakLink;
        public bool AddressLinking_Organization_BreakLink
        {
            get { return _addressLinking_Organization_BreakLink; }
            set { _addressLinking_Organization_BreakLink = value; }
        }

        /// <summary>
        /// Both copy-preferred-address flags start false: the individual one explicitly, the
        /// organization one by default.
        /// </summary>
        private bool _copyPreferredAddress_Individual = false;
        public bool CopyPreferredAddress_Individual
        {
            get { return _copyPreferredAddress_Individual; }
            set { _copyPreferredAddress_Individual = value; }
        }
        private bool _copyPreferredAddress_Organization;
        public bool CopyPreferredAddress_Organization
        {
            get { return _copyPreferredAddress_Organization; }
            set { _copyPreferredAddress_Organization = value; }
        }

        /// <summary>
        /// Starts false through an explicit initializer.
        /// </summary>
        private bool _updateAddressWithNewData = false;
        public bool UpdateAddressWithNewData
        {
            get { return _updateAddressWithNewData; }
            set { _updateAddressWithNewData = value; }
        }

        /// <summary>
        /// No initializer, so it starts false.
        /// </summary>
        private bool _autoPickAddressIfMultiplesExceedSimScore;
        public bool AutoPickAddressIfMultiplesExceedSimScore
        {
            get { return _autoPickAddressIfMultiplesExceedSimScore; }
            set { _autoPickAddressIfMultiplesExceedSimScore = value; }
        }
    }
}
