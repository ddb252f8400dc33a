/*
 * Holds a query category number that starts at 1, plus flag and text pairs for each added or
 * modified record kind. Each flag starts false and each text null, and nothing here links a flag
 * to its text.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class OutputQueries
    {
        /// <summary>
        /// A non-zero default. The setter accepts any int.
        /// </summary>
        private int _queryCategory = 1;

        public int QueryCategory
        {
            get { return _queryCategory; }
            set { _queryCategory = value; }
        }

        public bool SQAddMembership { get; set; }
        public string SQAddMembershipText { get; set; }
        public bool SQModMembership { get; set; }
        public string SQModMembershipText { get; set; }
        public bool SQAddParticipant { get; set; }
        public string SQAddParticipantText { get; set; }
        public bool SQModParticipant { get; set; }
        public string SQModParticipantText { get; set; }
        public bool SQAddConstit { get; set; }
        public string SQAddConstitText { get; set; }
        public bool SQModConstit { get; set; }
        public string SQModConstitText { get; set; }
        public bool SQAddGift { get; set; }
        public string SQAddGiftText { get; set; }
    }
}
