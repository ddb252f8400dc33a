/*
 * Declares a COM search screen. After Init with a session context, callers set search types,
 * exclusions, limits and custom properties, then show the form with ShowSearchForm. They can then
 * read the selected ID, data object, option and type, or build SQL for the search. Query IDs are
 * read and written per user ID and search type. Calls bind through the vtable in declaration
 * order, so reordering members sends calls to the wrong slots.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("64D8DF31-3EA6-11D2-BCB1-00E0290E1347")]
    [ComImport]
    [TypeLibType((short)4288)]
    public interface IBBSearchScreen
    {
        /// <summary>
        /// A parameterized property exposed as an indexer named AllowAddNew; the search type
        /// argument is optional, and get and set share one DispId.
        /// </summary>
        [DispId(1745027080)]
        [IndexerName("AllowAddNew")]
        bool this[[In][Optional]  bbSearchTypes SearchType]{[MethodImpl(MethodImplOptions.InternalCall)]
        get;[MethodImpl(MethodImplOptions.InternalCall)]
        [param:In]
        set;}

        /// <summary>
        /// Both accessors are hidden in the type library (TypeLibFunc 64).
        /// </summary>
        [DispId(1745027079)]
        bool AllowOpenAsList{ [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        get;[MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [param:In]
        set;}
        
        /// <summary>
        /// The first type is passed by value and any further ones go in an object array by
        /// reference, so the callee may replace the array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        void AddSearchType([In]  bbSearchTypes lSearchType, [In][Out]  ref object[] MoreSearchTypes);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        void ClearSearchTypes();

        /// <summary>
        /// Write-only: only a setter is declared.
        /// </summary>
        [DispId(1745027078)]
        bbSearchTypes DefaultSearchType{[MethodImpl(MethodImplOptions.InternalCall)]
        [param:In]
        set;}
        
        /// <summary>
        /// The query name is optional and passed in and out as a BSTR, so it may come back changed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809359)]
        int GetSearchQueryID([In]  int lUserID, [In]  bbSearchTypes SearchType, [In][Out][Optional][MarshalAs(UnmanagedType.BStr)] ref string sQueryName);

        [DispId(1745027077)]
        IBBDataObject SelectedDataObject { [return: MarshalAs(UnmanagedType.Interface)][DispId(1745027077)][MethodImpl(MethodImplOptions.InternalCall)]get;}

        [DispId(1745027076)]
        bbDataObjConstants SelectedDataObjectConstant{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}
        
        /// <summary>
        /// Counterpart to GetSearchQueryID, keyed by the same user ID and search type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809360)]
        void SetSearchQueryID([In]  int lUserID, [In]  bbSearchTypes SearchType, [In]  int lQID);

        [DispId(1745027075)]
        int SelectedID{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027074)]
        bbSearchScreenOption SelectedOption{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027073)]
        bbSearchTypes SelectedSearchType{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        bool ShowSearchForm();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        void Init(
        [In][Out][MarshalAs(UnmanagedType.Interface)]  ref IBBSessionContext sc);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        void CloseDown();

        /// <summary>
        /// CustomProperty takes a name, so its setter and getter are declared as methods sharing
        /// one DispId; values travel as VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027072)]
        void set_CustomProperty([In][MarshalAs(UnmanagedType.BStr)]  string sPropertyName, [In][MarshalAs(UnmanagedType.Struct)] object PropertyValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027072)]
        [return:MarshalAs(UnmanagedType.Struct)]
        object get_CustomProperty([In][MarshalAs(UnmanagedType.BStr)]  string sPropertyName);
        
        /// <summary>
        /// The count is optional and passed by reference, so the callee can write a value back into
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809368)]
        [return:MarshalAs(UnmanagedType.BStr)]
        string SearchSQL([In][Out][Optional] ref int lNonIDFieldCount);

        /// <summary>
        /// Same shape as AddSearchType: one account type by value plus an array of further ones by
        /// reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027081)]
        void GLAddAcctType([In] bbGLAcctTypes AcctType, [In][Out] ref object[] MoreGLAcctTypes);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027082)]
        void GLAddAcctCategory([In] bbGLAcctCategories AcctCategory, [In][Out] ref object[] MoreGLAcctCategories);

        [DispId(1745027104)]
        bool SearchOnLoad { [DispId(1745027104)][MethodImpl(MethodImplOptions.InternalCall)]get;[param:In][DispId(1745027104)][MethodImpl(MethodImplOptions.InternalCall)]set;}
        
        /// <summary>
        /// SearchType is optional here and in ExcludeIDsClear.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809377)]
        void ExcludeIDsADD([In]  int lID, [In][Optional]  bbSearchTypes SearchType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809378)]
        void ExcludeIDsClear([In][Optional]  bbSearchTypes SearchType);
        
        [DispId(1745027107)]
        RecordFinderLimits LimitFlags{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;[MethodImpl(MethodImplOptions.InternalCall)]
        [param:In]
        set;}

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809380)]
        [return:MarshalAs(UnmanagedType.BStr)]
        string GetSearchDataProgID([In]  bbSearchTypes lst);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        void ResetSearchToDefaults([In]  int lUserID, [In]  bbSearchTypes lst);

        /// <summary>
        /// The SQL and query header objects and the statement string are all passed in and out;
        /// bIgnoreAskFields defaults to false when left out, and the ask-fields collection is
        /// optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809382)]
        bool BuildSearchSQL(
        [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object oSQL,
        [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object oQhdr,
        [In][Out][MarshalAs(UnmanagedType.BStr)]   ref string SQLstmt,
        [In][Optional][DefaultParameterValue(false)]  bool bIgnoreAskFields,
        [In][Out][Optional][MarshalAs(UnmanagedType.IDispatch)]  ref object AskFieldsCollection);
        
        /// <summary>
        /// Takes a search type and query ID, and passes the statement and header objects by
        /// reference so the callee can fill or replace them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809383)]
        void GetSQLComponents(
        [In] bbSearchTypes lSearchType,
        [In] int lSearchQID,
        [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object oSqlStmt,
        [In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object oQueryHeader);

        /// <summary>
        /// Hidden in the type library; it takes no arguments and returns a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610809384)]
        [return:MarshalAs(UnmanagedType.BStr)]
        string SelectedIDAlpha();
    }
}
