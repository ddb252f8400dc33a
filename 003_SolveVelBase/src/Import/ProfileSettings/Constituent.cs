/*
 * Holds constituent import options as plain settable values with no logic;
 * ImportProfileBase.Constituent creates one lazily. Unset enum-typed values default to their first
 * member, for example ConstitAppealOption to Appeal and AssignedSolicitorAutoPick to Solicitor.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Constituent
    {
        #region Constituent Code Update Option
        /// <summary>
        /// No property in this class has this enum's type or ConstituentCodeUpdateOptions' type.
        /// The constituent-code choices are kept instead as the int indexes below.
        /// </summary>
        public enum ConstitCodeDateUpdateOptions
        {
            Always,
            DoNotUpdate,
            UpdateIfBlank,
            UpdateIfExistingIsNewer,
            UpdateIfExistingIsOlder
        }
        public enum ConstituentCodeUpdateOptions
        {
            AlwaysUpdate,
            DateProcessing,
            AlwaysAddNewCode,
            TreatAsException
        }
        /// <summary>
        /// Every flag in this class starts false until set.
        /// </summary>
        public bool UpdateBio1Checkboxes { get; set; }
        public bool UpdateBio1NameFields { get; set; }
        public bool UpdateBio1OtherFields { get; set; }
        public bool UpdateBio1TitleSuffixFields { get; set; }
        public bool UpdateBio2Fields { get; set; }
        public bool UpdatePrimaryAddSal { get; set; }
        /// <summary>
        /// Both attribute rules hold EAttributeRule's zero value until set.
        /// </summary>
        public EAttributeRule OnePerRecordAttributeRule { get; set; }
        public EAttributeRule AllOtherAttributeRule { get; set; }
        public bool RemoveLeadingZeroesFromConstitIDs { get; set; }
        public bool DoNotAddUnmatchedConstits { get; set; }
        /// <summary>
        /// Plain ints that hold 0 when unset.
        /// </summary>
        public int DefaultPrimaryAddressee { get; set; }
        public int DefaultPrimarySalutation { get; set; }

        /// <summary>
        /// Stored as ints with no range check against the enums above; all three start at 0.
        /// </summary>
        private int _constituentCodeUpdateOptionSelectedIndex;
        private int _constituentCodeDateFromUpdateSelectedIndex;
        private int _constituentCodeDateToUpdateSelectedIndex;
        public int ConstituentCodeUpdateOptionSelectedIndex
        {
            get { return _constituentCodeUpdateOptionSelectedIndex; }
            set { _constituentCodeUpdateOptionSelectedIndex = value; }
        }
        public int ConstituentCodeDateFromUpdateSelectedIndex
        {
            get { return _constituentCodeDateFromUpdateSelectedIndex; }
            set { _constituentCodeDateFromUpdateSelectedIndex = value; }
        }
        public int ConstituentCodeDateToUpdateSelectedIndex
        {
            get { return _constituentCodeDateToUpdateSelectedIndex; }
            set { _constituentCodeDateToUpdateSelectedIndex = value; }
        }
        private bool _constituentCodeIsPrimary;
        public bool ConstituentCodeIsPrimary
        {
            get { return _constituentCodeIsPrimary; }
            set { _constituentCodeIsPrimary = value; }
        }
        /// <summary>
        /// Starts at -1. This is the only explicit initial value in the class; every other number
        /// here starts at 0.
        /// </summary>
        private int _primaryConstituentCodeGroupField = -1;
        public int PrimaryConstituentCodeGroupField
        {
            get { return _primaryConstituentCodeGroupField; }
            set { _primaryConstituentCodeGroupField = value; }
        }

        #endregion
        #region Appeal/Package f/k/a Constituent Code Compare
        public bool Compare_ConstitFields { get; set; }
        #endregion

        #region Constituent Solicit Codes & Constituent Appeal Ledger

        public enum eConstitAppealOption
        {
            Appeal,
            AppealPackage,
            AppealDate,
            AppealPackageDate,
            AlwaysAddNew
        }
        public bool ConstitAppeal_AutoAddPackage { get; set; }
        /// <summary>
        /// Unset, it holds Appeal.
        /// </summary>
        private eConstitAppealOption _constitAppealOption;
        public eConstitAppealOption ConstitAppealOption
        {
            get { return _constitAppealOption; }
            set { _constitAppealOption = value; }
        }
        public bool DefaultDateForNewConstitCodes { get; set; }
        public bool DefaultDateForNewAttributes { get; set; }

        public bool UseSolicit_ConstitCodeRemoval { get; set; }

        #endregion

        #region Constituent Notepads
        public bool ReplaceEscapedNoteCharacters { get; set; }
        public bool UpdateConstituentNotepads { get; set; }


        #endregion
        /// <summary>
        /// AssignedSolicitorAutoPick uses this enum and starts at Solicitor.
        /// </summary>
        public enum eAssignedSolicitorPickOption
        {
            Solicitor,
            AlwaysNew,
            SolicitorAndType
        }
        #region Constituent ID
        public bool UpdateConstitIDFromFile { get; set; }

        #endregion
        public eAssignedSolicitorPickOption AssignedSolicitorAutoPick { get; set; }

        public bool UKONLY_CloseOpenDeclarations { get; set; }
        public bool UpdateAlias { get; set; }

        private bool _genderGuess;
        public bool GenderGuess
        {
            get { return _genderGuess; }
            set { _genderGuess = value; }
        }
        public bool PromoteSpouseMatch { get; set; }
        public bool SoftCreditPromotedSpouse { get; set; }
    }
}
