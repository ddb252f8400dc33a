/*
 * Declares the RE7 objects a caller creates and reads. The CoClass attribute on CRecord,
 * CConstituentForm, REServices, CQueryObjects and CQueryObject lets C# create them with new, and
 * Init joins each to the host session while CloseDown shuts it. Values are read through indexers
 * named Fields, which take one of the enums at the bottom and return an object the caller
 * converts. Nested collections, from record to addresses to phones and from query to query set,
 * are reached through properties and walked with Count and a 1-based Item.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// A constituent record. New creates CRecordClass; Init joins it to a session and Load reads
    /// the record by its system id, raising a COMException for an unknown id.
    /// </summary>
    [ComImport, Guid("FF0A11ED-0422-4678-A53C-41C551418E13"), CoClass(typeof(CRecordClass))]
    public interface CRecord
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        /// <summary>
        /// DefaultParameterValue lets C# callers write Load(id), which passes false for bReadOnly.
        /// </summary>
        void Load([In] int lRecordID, [In, Optional, DefaultParameterValue(false)] bool bReadOnly);
        /// <summary>
        /// IndexerName compiles this indexer as a property named Fields. C# code writes
        /// record[ERECORDSFields.eRECORDS_FIRST_NAME], while COM clients see a Fields member taking
        /// 1.
        /// </summary>
        [IndexerName("Fields")]
        object this[[In] ERECORDSFields lField] { get; }
        CConstitAddresses Addresses { get; }
        CConstitAddress PreferredAddress { get; }
        void CloseDown();
    }

    [ComImport, Guid("41861AA7-920F-445A-BFCF-C61E77D9368B")]
    public interface CConstitAddresses
    {
        /// <summary>
        /// With Count 3, the valid calls are Item(1), Item(2) and Item(3), so a loop runs i from 1
        /// to Count inclusive.
        /// </summary>
        int Count { get; }
        /// <summary>1-based.</summary>
        CConstitAddress Item([In] object vIndex);
    }

    [ComImport, Guid("BFFCA915-945D-4461-8952-91A887037678")]
    public interface CConstitAddress
    {
        [IndexerName("Fields")]
        object this[[In] ECONSTIT_ADDRESSFields lField] { get; }
        CConstitAddressPhones Phones { get; }
    }

    [ComImport, Guid("A7319745-F4EA-4DD7-A461-52F7D5FC305E")]
    public interface CConstitAddressPhones
    {
        int Count { get; }
        /// <summary>1-based.</summary>
        CConstitAddressPhone Item([In] object vIndex);
    }

    [ComImport, Guid("22D1E2BE-0641-492E-9946-B65ED3D44302")]
    public interface CConstitAddressPhone
    {
        [IndexerName("Fields")]
        object this[[In] ECONSTIT_ADDRESS_PHONEFields lField] { get; }
    }

    /// <summary>
    /// The constituent window of the host: Init, the record to show, ShowForm, CloseDown.
    /// </summary>
    [ComImport, Guid("2B0432F6-7870-4542-B311-DF6C9A5D0D18"), CoClass(typeof(CConstituentFormClass))]
    public interface CConstituentForm
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        /// <summary>
        /// The property shares its name with the CRecord type, which C# allows. The record assigned
        /// here is the one ShowForm shows.
        /// </summary>
        CRecord CRecord { get; set; }
        void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal);
        void CloseDown();
    }

    [ComImport, Guid("D039562C-E7AB-42E3-9E67-35165636ED65")]
    public interface CGift
    {
    }

    [ComImport, Guid("7D8B7420-32CD-4619-947B-515BDA580562")]
    public interface CParticipant
    {
    }

    /// <summary>
    /// Hands out the host's service objects.
    /// </summary>
    [ComImport, Guid("76F2FDA6-CC72-45AE-AB2E-F75B25E28BC9"), CoClass(typeof(REServicesClass))]
    public interface REServices
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        /// <summary>
        /// The result is a plain object, so the caller casts it to the interface that matches
        /// lObject.
        /// </summary>
        object CreateServiceObject([In] bbServiceObjects lObject);
        void CloseDown();
    }

    public enum bbServiceObjects
    {
        eCodeTablesServer = 1,
        eSearchScreen = 2
    }

    [ComImport, Guid("DF5E2BA1-14A5-4731-A77A-4633FD17DA9D")]
    public interface CCodeTablesServer
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        /// <summary>
        /// A [2, n] array: row 0 the entries' ids, row 1 their descriptions.
        /// </summary>
        object CodeTableGetDataArray([In] ECodeTableNumbers lTable, [In] bool bIncludeInactive, [In] bool bSortByDescription);
        void CloseDown();
    }

    public enum ECodeTableNumbers
    {
        eCTConsAddrTypeCodes = 1,
        eCTConsPhoneTypeCodes = 2
    }

    /// <summary>
    /// All the queries of the database.
    /// </summary>
    [ComImport, Guid("50F64784-2B22-4D13-A8AE-74E1F72D29AF"), CoClass(typeof(CQueryObjectsClass))]
    public interface CQueryObjects
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        int Count { get; }
        /// <summary>1-based.</summary>
        CQueryObject Item([In] object vIndex);
        void CloseDown();
    }

    /// <summary>
    /// One query: its fields and its result set.
    /// </summary>
    [ComImport, Guid("2A23F557-78F6-4D61-9FC5-97B392FDDC82"), CoClass(typeof(CQueryObjectClass))]
    public interface CQueryObject
    {
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext sc);
        void LoadByField([In] bbQueryUniqueFields lField, [In] object vValue);
        [IndexerName("Fields")]
        object this[[In] EQUERIES2Fields lField] { get; }
        CQuerySet QuerySet { get; }
        void CloseDown();
    }

    /// <summary>
    /// The rows of a query. Field 0 is the system id of the row's record.
    /// </summary>
    [ComImport, Guid("887B0CEA-DEEE-42FC-8506-E37AEEF7C2BF")]
    public interface CQuerySet
    {
        void OpenQuerySet();
        int FieldCount { get; }
        string FieldName([In] int lIndex);
        /// <summary>The field by its name or its index.</summary>
        object Fieldvalue([In] object vField);
        bool EOF { get; }
        void MoveNext();
        void CloseDown();
    }

    public enum EQUERIES2Fields
    {
        eQUERIES_SHORT_NAME = 1,
        eQUERIES_QUERY_TYPE = 2
    }

    public enum bbQueryUniqueFields
    {
        eQUERY_KEY_SHORT_NAME = 1
    }

    /// <summary>
    /// Only eRECORDS_FIRST_NAME is set explicitly, and each later member is one more than the one
    /// before. So eRECORDS_BIRTHDATE is 7 and eRECORDS_ADDRESSEE_1 is 20. Inserting or reordering a
    /// member changes the number sent to the indexer for every member after it.
    /// </summary>
    public enum ERECORDSFields
    {
        eRECORDS_FIRST_NAME = 1,
        eRECORDS_MIDDLE_NAME,
        eRECORDS_SORT_NAME,
        eRECORDS_MARITAL_STATUS,
        eRECORDS_NICKNAME,
        eRECORDS_ETHNICITY,
        eRECORDS_BIRTHDATE,
        eRECORDS_GENDER,
        eRECORDS_TITLE_1,
        eRECORDS_TITLE_2,
        eRECORDS_SUFFIX_1,
        eRECORDS_SUFFIX_2,
        eRECORDS_SS_NO,
        eRECORDS_RELIGION,
        eRECORDS_MAIDEN_NAME,
        eRECORDS_BIRTHPLACE,
        eRECORDS_TARGET,
        eRECORDS_INCOME,
        eRECORDS_SALUTATION_1,
        eRECORDS_ADDRESSEE_1
    }

    /// <summary>
    /// Counting on from eADDRESS_PREFERRED = 1 in the same way, eADDRESS_TYPE is 6.
    /// </summary>
    public enum ECONSTIT_ADDRESSFields
    {
        eADDRESS_PREFERRED = 1,
        eADDRESS_BLOCK,
        eADDRESS_CITY,
        eADDRESS_STATE,
        eADDRESS_POSTCODE,
        eADDRESS_TYPE
    }

    public enum ECONSTIT_ADDRESS_PHONEFields
    {
        /// <summary>
        /// eADDRESS_PHONE_NUMBER follows implicitly at 2.
        /// </summary>
        eADDRESS_PHONE_TYPE = 1,
        eADDRESS_PHONE_NUMBER
    }
}
