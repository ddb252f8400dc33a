/*
 * Gift import options as settable values, read through ImportProfileBase.Gift. Most start false,
 * null or at the first enum member, but three fields have explicit initial values.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Gift
    {
        /// <summary>
        /// Starts true, so a fresh Gift already has DoNOTProcessMGs and GiftRefNumPrepend set.
        /// </summary>
        private bool _doNOTProcessMGs = true;
        private bool _giftRefNumPrepend = true;
        /// <summary>
        /// The default text ends with a space.
        /// </summary>
        private string _giftRefNumPrependText = "DONATION ";
        private bool _rGAmendments_ProcessSplits;
        private bool _rGAmendments_AddSplitsToExisting;
        #region Default Paymentinfo From Pledge
        public bool DefaultPaymentInfoFromPledge { get; set; }
        public bool PaymentMustBeFromSameConstituentAsPledge { get; set; }

        #endregion
        public bool UseBBDM { get; set; }
        public bool ProcessSplitGifts { get; set; }
        public bool ProcessInactiveGiftSubtypes { get; set; }
        public bool ProcessInactiveCFAPRecords { get; set; }
        public bool DoNOTProcessMGs
        {
            get { return _doNOTProcessMGs; }
            set { _doNOTProcessMGs = value; }
        }
        public bool UseGiftBatch { get; set; }
        /// <summary>
        /// Null until set.
        /// </summary>
        public string GiftBatchDesc { get; set; }
        public bool GiftBatchAppendDate { get; set; }
        #region Default Paymentinfo From Recurring Gift
        public bool DefaultPaymentInfoFromRecurringGift { get; set; }
        public bool PaymentMustBeFromSameConstituentAsRecurringGift { get; set; }
        #endregion
        public enum EMasterFileType
        {
            RaisersEdge,
            Excel,
            Access,
            DefaultSet
        }
        public bool UseBatchTemplate { get; set; }
        public int BatchTemplateID { get; set; }
        public bool GiftRefNumPrepend
        {
            get { return _giftRefNumPrepend; }
            set { _giftRefNumPrepend = value; }
        }
        public string GiftRefNumPrependText
        {
            get { return _giftRefNumPrependText; }
            set { _giftRefNumPrependText = value; }
        }
        public bool RGAmendments_ProcessSplits
        {
            get { return _rGAmendments_ProcessSplits; }
            set { _rGAmendments_ProcessSplits = value; }
        }
        public bool RGAmendments_AddSplitsToExisting
        {
            get { return _rGAmendments_AddSplitsToExisting; }
            set { _rGAmendments_AddSplitsToExisting = value; }
        }


        public string MasterIDFile { get; set; }
        /// <summary>
        /// Auto-property; it defaults to the first member of EMasterFileType.
        /// </summary>
        public EMasterFileType MasterFileType { get; set; }
        public enum eMasterIDField {
            Appeal,
            Fund,
            Package
        }
        /// <summary>
        /// Unset, it holds Appeal.
        /// </summary>
        private eMasterIDField _masterIDField;
        public eMasterIDField MasterIDField
        {
            get { return _masterIDField; }
            set { _masterIDField = value; }
        }


    }
}
