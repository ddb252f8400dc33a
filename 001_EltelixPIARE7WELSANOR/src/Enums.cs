// Enumerations of the RE7 object model that the interop files use; only the members that a
// caller names are declared.
namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// Like the other empty enums here, it has int as its underlying type and no named values, so
    /// any number is held as is: (bbCantSaveReasons)3 prints as 3, and the default 0 has no name.
    /// </summary>
    public enum bbCantSaveReasons
    {
    }

    public enum bbDataObjConstants
    {
    }

    public enum bbFilterOperators
    {
    }

    public enum bbGLAcctCategories
    {
    }

    public enum bbGLAcctTypes
    {
    }

    public enum bbMetaObjects
    {
    }

    public enum bbObjectEvents
    {
    }

    public enum bbSearchScreenOption
    {
    }

    /// <summary>
    /// The explicit 1 and 2 are the ints that cross to COM, so renumbering them changes the value
    /// the other side receives.
    /// </summary>
    public enum bbSearchTypes
    {
        eQueries = 1,
        eDataObjects = 2,
    }

    public enum bbSortOrders
    {
    }

    public enum bbVBABatchExceptionCodes
    {
    }

    public enum bbVBABatchTypes
    {
    }

    public enum bbVBAImportExceptionCodes
    {
    }

    public enum bbVBAImportTypes
    {
    }

    public enum bbVbMsgBoxResult
    {
    }

    public enum bbVbMsgBoxStyle
    {
    }

    public enum EReR_ReportCategories
    {
    }

    public enum EReR_ReportTypes
    {
    }

    public enum EReR_SortOrder
    {
    }

    public enum RecordFinderLimits
    {
    }

    public enum reOpenAdditionalInfo
    {
    }

    public enum TopViewFilter_Record
    {
        /// <summary>
        /// The only named member; 1 crosses as the int itself.
        /// </summary>
        tvf_record_Constituents = 1,
    }
}
