/*
 * Plain participant settings with no logic. Enums start at their first member (NoLink,
 * LinkFullGiftAmount, Campaign), flags start false and the dictionary string starts null.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Participant
    {
        public eParticipantGiftLinking Participant_GiftLinking { get; set; }
        public enum eParticipantGiftLinking
        {
            NoLink,
            RegistrationFees,
            OtherDonations,
            SponorsingPledges
        }

        public EAttributeRule Participant_Attribute_OnePerOption { get; set; }
        public EAttributeRule Participant_Attribute_AllOtherOption { get; set; }
        public bool Participant_UpdateRegistrationFessIfMatchedByUnit { get; set; }
        public bool Participant_SoftCreditParticipant { get; set; }
        public eParticipantRegFeesOverpay Participant_RegFees_OverpayOption { get; set; }
        /// <summary>
        /// Member order matches eMemDuesOverpayOptions in Membership, so the numbers line up. It is
        /// still a distinct type, and moving a value between the two needs a cast.
        /// </summary>
        public enum eParticipantRegFeesOverpay
        {
            LinkFullGiftAmount,
            LinkAmountRequiredForTotalRegFees,
            CreateOverpayGift
        }
        public bool Participant_Overpay_Link { get; set; }
        public eParticipantOverparyFields Participant_Overpay_Field { get; set; }
        public enum eParticipantOverparyFields
        {
            Campaign,
            Fund,
            Appeal,
            EventID
        }
        /// <summary>
        /// Starts null.
        /// </summary>
        public string Participant_Overpay_Dictionary { get; set; }
        public bool Compare_PartGuestFields { get; set; }
        public bool ProcessUnmatchedParticipantID { get; set; }
    }
}
