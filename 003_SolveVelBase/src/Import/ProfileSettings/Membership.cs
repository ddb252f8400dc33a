/*
 * Stores membership settings as plain properties with no logic. Flags start false and strings
 * null. Each enum property starts at its 0 member: MembershipMatchOption at Category, the overpay
 * option at LinkFullGiftAmount, the overpay field at Campaign, and both match-processing options
 * at CreateNewMembership.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Membership
    {
        public bool Membership_ProcessUnmatchedID { get; set; }
        public bool Membership_DoNotLinkGifts { get; set; }
        public EAttributeRule Membership_Attribute_OnePerOption { get; set; }
        public EAttributeRule Membership_Attribute_AllOtherOption { get; set; }
        public bool Membership_SoftCreditMember { get; set; }

        private eMembershipMatchOption _membershipMatchOption;
        public eMembershipMatchOption MembershipMatchOption
        {
            get { return _membershipMatchOption; }
            set { _membershipMatchOption = value; }
        }
        /// <summary>
        /// The numbers are explicit and do not follow declaration order, since Program is 3 while
        /// ProgramCategoryAndSubcategory is 5. A new member needs an unused number, and reordering
        /// changes nothing.
        /// </summary>
        public enum eMembershipMatchOption : int
        {
            Category = 0,
            ProgramAndCategory = 1,
            AlwaysNew = 2,
            Program = 3,
            AlwaysMatch = 4,
            ProgramCategoryAndSubcategory = 5
        }

        public bool Membership_AddAllIndsAsJointMembers { get; set; }
        public bool Membership_AddAllOrgsAsJointMembers { get; set; }
        public bool Membership_ProcessUnmatchedCardID { get; set; }
        public eMemDuesOverpayOptions Membership_OverpayOption { get; set; }
        /// <summary>
        /// Starts null.
        /// </summary>
        public string Membership_OverpayDictionary { get; set; }
        /// <summary>
        /// The values are implicit (0, 1, 2), so LinkFullGiftAmount is the default for
        /// Membership_OverpayOption.
        /// </summary>
        public enum eMemDuesOverpayOptions
        {
            LinkFullGiftAmount,
            LinkAmountRequiredForTotalMemDues,
            CreateOverpayGift
        }
        public eMemDuesOverpayFields Membership_Overpay_Field { get; set; }
        public enum eMemDuesOverpayFields
        {
            Campaign,
            Fund,
            Appeal,
            Package
        }
        public bool Membership_ShowProcessForm { get; set; }
        public eMemMatchProcessing Membership_Match_NoExisting { get; set; }
        public eMemMatchProcessing Membership_Match_Existing { get; set; }
        /// <summary>
        /// Shared by Membership_Match_NoExisting and Membership_Match_Existing. Both start at
        /// CreateNewMembership and are set independently.
        /// </summary>
        public enum eMemMatchProcessing
        {
            CreateNewMembership,
            ShowProcessingForm,
            TreatAsException
        }

        private bool _applyReceiptAmountBasedonMembershipCategory;
        public bool ApplyReceiptAmountBasedonMembershipCategory
        {
            get { return _applyReceiptAmountBasedonMembershipCategory; }
            set { _applyReceiptAmountBasedonMembershipCategory = value; }
        }
        public bool Membership_MarkLinkedGiftsAsGiftOfMembership { get; set; }
        public bool Membership_Default_Benefits { get; set; }
    }
}
