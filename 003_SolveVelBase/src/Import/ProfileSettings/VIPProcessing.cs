/*
 * Holds a narrower set of address, update and dupe-search settings alongside a UseVIPProcessing
 * flag. These are stored apart from the properties with the same names in Address and
 * DupeSearching. Where names match, the defaults are the same: ShowForm, a distance of 1 and a
 * score of 95. The query name starts as an empty string and every flag starts false.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class VIPProcessing
    {
        /// <summary>
        /// Starts at 0. It is stored separately from VIPQueryName, and nothing keeps the two
        /// consistent.
        /// </summary>
        private int _vIPQueryiID;

        public int VIPQueryiID
        {
            get { return _vIPQueryiID; }
            set { _vIPQueryiID = value; }
        }
        /// <summary>
        /// Starts as an empty string rather than null, so reads return "" until a caller assigns
        /// another value, including null.
        /// </summary>
        private string _vIPQueryName = "";
        public string VIPQueryName
        {
            get { return _vIPQueryName; }
            set { _vIPQueryName = value; }
        }


        private bool _useVIPProcessing;
        public bool UseVIPProcessing
        {
            get { return _useVIPProcessing; }
            set { _useVIPProcessing = value; }
        }

        #region ADDRESS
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
        /// A separate nested type from Address.EAAPType, with the same members in the same order.
        /// The numbers line up, but assigning one to the other needs a cast.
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

        private bool _updateAddressWithNewData = false;
        public bool UpdateAddressWithNewData
        {
            get { return _updateAddressWithNewData; }
            set { _updateAddressWithNewData = value; }
        }

        private bool _autoPickAddressIfMultiplesExceedSimScore;
        public bool AutoPickAddressIfMultiplesExceedSimScore
        {
            get { return _autoPickAddressIfMultiplesExceedSimScore; }
            set { _autoPickAddressIfMultiplesExceedSimScore = value; }
        }

        /// <summary>
        /// Starts at 1, and any int is stored without a check.
        /// </summary>
        private int aap_LDistance = 1;
        public int AAP_LDistance
        {
            get { return aap_LDistance; }
            set { aap_LDistance = value; }
        }

        public bool AAP_IgnoreBlank { get; set; }
        public bool Compare_ConstitFields { get; set; }

        /// <summary>
        /// All six update flags are auto-properties that start false.
        /// </summary>
        public bool UpdateBio1Checkboxes { get; set; }
        public bool UpdateBio1NameFields { get; set; }
        public bool UpdateBio1OtherFields { get; set; }
        public bool UpdateBio1TitleSuffixFields { get; set; }
        public bool UpdateBio2Fields { get; set; }
        public bool UpdatePrimaryAddSal { get; set; }

        #endregion
        #region DupeSearch

        /// <summary>
        /// Starts at 95. It is independent of DupeSearching.DupeSearchAutoPickScore, so changing
        /// one leaves the other as it was.
        /// </summary>
        private int _dupeSearchAutoPickScore = 95;
        public int DupeSearchAutoPickScore
        {
            get { return _dupeSearchAutoPickScore; }
            set { _dupeSearchAutoPickScore = value; }
        }

        #endregion

        public bool Compare_IndRelFields { get; set; }
        public bool Compare_OrgRelFields { get; set; }
    }
}
