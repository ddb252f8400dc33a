/*
 * Relationship, education, fund and bank options read through ImportProfileBase.Relationships. It
 * has no logic, and every value starts at its type's default.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Relationships
    {
        /// <summary>
        /// 0 until set.
        /// </summary>
        private int _spouseGroup;
        #region Individual Relationships
        public bool IndividualIsSpouse { get; set; }
        /// <summary>
        /// Null until set, while the flags around it start false.
        /// </summary>
        public string IndividualSpouseText { get; set; }
        public bool ReciprocateRelationShips { get; set; }
        public bool Compare_IndRelFields { get; set; }
        #endregion

        #region Organization Relationships
        public bool Compare_OrgRelFields { get; set; }
        #endregion
        public bool CreateNewRelIfTypeIsDifferent_Ind { get; set; }
        public bool CreateNewRelIfTypeIsDifferent_Org { get; set; }
        public int SpouseGroup
        {
            get { return _spouseGroup; }
            set { _spouseGroup = value; }
        }
        #region Education Fields - C5
        public bool Organization_MarkFirstRecordAddedAsPrimary { get; set; }
        public bool Education_MarkFirstRecordAddedAsPrimary { get; set; }
        public enum eEducationPickOption
        {
            Name,
            NameDate,
            NameDateDegree,
            NameDegree,
            AlwaysNew
        }
        /// <summary>
        /// Unset, it holds Name, the first member.
        /// </summary>
        private eEducationPickOption _educationAutoPick;
        public eEducationPickOption EducationAutoPick
        {
            get { return _educationAutoPick; }
            set { _educationAutoPick = value; }
        }
        public bool EducationDoNotMatchWhenGraduationDatePopulated { get; set; }
        private bool _educationRelationshipNotesAppend;
        public bool EducationRelationshipNotesAppend
        {
            get { return _educationRelationshipNotesAppend; }
            set { _educationRelationshipNotesAppend = value; }
        }
        #endregion Education Fields

        #region FUND Relationships
        public enum eFundRelPickOption
        {
            Fund,
            AlwaysNew
        }
        /// <summary>
        /// Auto-property; it defaults to Fund.
        /// </summary>
        public eFundRelPickOption FundRelAutoPick { get; set; }

        #endregion

        #region Bank Fields
        public bool AddBanks { get; set; }
        #endregion

    }
}
