/*
 * Matching and update options for prospect financials, ratings and proposals, read through
 * ImportProfileBase.Prospect.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Prospect
    {
        /// <summary>
        /// Declared before its enum. Unset, it holds Name, the first member.
        /// </summary>
        private eProspect_ProposalAutoPick _proposalAutoPick;
        #region Prospect Financial - DLRFIN
        public enum eProspectFinancialsOption
        {
            InfoType,
            InfoSource,
            InfoTypeSource,
            InfoTypeSourceDateAcquired
        }
        /// <summary>
        /// Starts at InfoSource, not the first member InfoType, so a fresh instance holds
        /// InfoSource.
        /// </summary>
        private eProspectFinancialsOption _prospectFinancialsMatch = eProspectFinancialsOption.InfoSource;
        public eProspectFinancialsOption ProspectFinancialsMatch
        {
            get { return _prospectFinancialsMatch; }
            set { _prospectFinancialsMatch = value; }
        }
        #endregion
        #region Prospect Rating - DLR
        public enum eProspectRatingsOption
        {
            Source,
            SourceCategory,
            SourceCategoryDate,
            Category,
            CategoryDate
        }
        /// <summary>
        /// Initialized to Source, which is also the first member, so the initializer gives the same
        /// value as the default.
        /// </summary>
        private eProspectRatingsOption _prospectRatingsMatch = eProspectRatingsOption.Source;
        public eProspectRatingsOption ProspectRatingsMatch
        {
            get { return _prospectRatingsMatch; }
            set { _prospectRatingsMatch = value; }
        }
        #endregion Prospect Rating
        #region Prospect Interests - DLRINT
        /// <summary>
        /// Both update flags start false.
        /// </summary>
        public bool ProspectUpdateInterests { get; set; }

        #endregion DLRINT
        #region Prospect Will Not Give to Info - DLRNODE
        public bool ProspectUpdateWillNotGiveTo { get; set; }

        #endregion DLRNODE

        #region Proposal Fields
        public enum eProspect_ProposalAutoPick
        {
            Name,
            NameAndPurpose,
            AlwaysNew
        }

        public eProspect_ProposalAutoPick ProposalAutoPick
        {
            get { return _proposalAutoPick; }
            set { _proposalAutoPick = value; }
        }
        public bool ProposalUpdateNotepads { get; set; }

        public bool Proposal_Recalculate { get; set; }
        #endregion

    }
}
