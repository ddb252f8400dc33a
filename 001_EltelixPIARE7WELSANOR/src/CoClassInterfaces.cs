// The default interfaces of the ...Class coclasses, with the members each class implements,
// and the coclass interfaces that join each class (CoClass) and its source interface.
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// TypeLibType 4304 is FDispatchable | FNonExtensible | FDual | FHidden (4096 + 128 + 64 + 16).
    /// With no InterfaceType attribute the interface is treated as dual, so calls go either through
    /// the vtable or by DispId through IDispatch, and the first declared method takes the slot
    /// right after the seven IUnknown and IDispatch slots.
    /// </summary>
    [ComImport, Guid("E0C390B2-46C7-4450-AA8D-D68A44BEB833"), TypeLibType((short)4304)]
    public interface _CRecords : IEnumerable
    {
        /// <summary>
        /// These restricted placeholders hold vtable slots in declaration order; deleting or
        /// reordering any of them moves every later method, such as Item and Count, onto the wrong
        /// native slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
        void Missing7();
        /// <summary>
        /// The placeholder DispIds rise by one from 1610743808, which is 0x60020000, the hex form
        /// used by the form interfaces below.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743809)]
        void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743810)]
        void Missing9();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743811)]
        void Missing10();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743812)]
        void Missing11();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743813)]
        void Missing12();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743814)]
        void Missing13();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743815)]
        void Missing14();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743816)]
        void Missing15();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743817)]
        void Missing16();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743818)]
        void Missing17();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743819)]
        void Missing18();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743820)]
        void Missing19();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743821)]
        void Missing20();
        /// <summary>
        /// Missing7 through Missing21 make fifteen placeholders, so SetAddressParameters sits
        /// fifteen slots past the IDispatch slots.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743822)]
        void Missing21();
        /// <summary>
        /// TypeLibFunc 64 is FHidden: the method stays callable but is left out of type-library
        /// browsers. Both parameters are passed by reference in and out, so the COM object may
        /// replace either object the caller's variables hold.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353), TypeLibFunc((short)64)]
        void SetAddressParameters([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref CAddressProcessParams oIndividualParams, [In] [Out] [MarshalAs(UnmanagedType.Interface)] ref CAddressProcessParams oOrgParams);
        /// <summary>
        /// DispId 0 makes Item the default member, so late-bound callers that index the collection
        /// reach it without naming it. vIndex travels as a VARIANT (UnmanagedType.Struct), so the
        /// signature itself accepts a number, a string or any other value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecord Item([In] [MarshalAs(UnmanagedType.Struct)] object vIndex);
        /// <summary>
        /// Only oSessionContext is required. When a C# caller omits the rest, lFilter becomes
        /// tvf_record_Constituents from DefaultParameterValue, while sCustomWhereClause and
        /// bReadOnly, which have no default value, get their type defaults, null and false.
        /// oSessionContext is passed in and out, so the call may replace the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
        void Init([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSessionContext, [In] [Optional] [DefaultParameterValue(TopViewFilter_Record.tvf_record_Constituents)] TopViewFilter_Record lFilter, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string sCustomWhereClause, [In] [Optional] bool bReadOnly);
        /// <summary>
        /// There is no PreserveSig here, so a failing HRESULT from CloseDown surfaces as a
        /// COMException rather than being returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809364)]
        void CloseDown();
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM. The custom marshaler wraps the IEnumVARIANT that COM
        /// returns in a .NET IEnumerator, which is what lets foreach walk the collection; new gives
        /// this marshalled declaration precedence over the inherited IEnumerable.GetEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc((short)64)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// Count is declared as a method, not a property, so C# callers write Count(); it is the
        /// last slot, after the enumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)]
        int Count();
    }

    /// <summary>
    /// The coclass interface reuses the GUID of _CRecords and adds no members;
    /// CoClass(typeof(CRecordsClass)) lets C# write new CRecords(), which creates a CRecordsClass
    /// and hands it back as this interface.
    /// </summary>
    [ComImport, Guid("E0C390B2-46C7-4450-AA8D-D68A44BEB833"), CoClass(typeof(CRecordsClass))]
    public interface CRecords : _CRecords
    {
    }

    /// <summary>
    /// There are no restricted placeholders here, so ApplyDateAddedFilter takes the first slot
    /// after the IDispatch slots; the DispIds run consecutively from 1610809364 to 1610809372.
    /// </summary>
    [ComImport, Guid("2BE3EA0A-F08F-40C5-BCE8-531C8D31D546"), TypeLibType((short)4304)]
    public interface _CRecordsFilter
    {
        /// <summary>
        /// Both values travel as VARIANTs. When vValue2 is omitted, C# passes Type.Missing for an
        /// optional object parameter, which COM receives as a missing argument rather than as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809364)]
        void ApplyDateAddedFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Struct)] object vValue1, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object vValue2);
        /// <summary>
        /// This adds oGiftsFilter to the date-added shape: an optional IDispatch passed in and out,
        /// so a gift filter object the callee sets can come back through the caller's variable. If
        /// a C# caller omits it, a temporary holding Type.Missing is passed and anything written
        /// back to it is lost.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809365)]
        void ApplyFirstGiftDateFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Struct)] object vValue1, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object vValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809366)]
        void ApplyLastGiftDateFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Struct)] object vValue1, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object vValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        /// <summary>
        /// The last and largest gift date variants share this exact signature, so only the DispId
        /// and vtable slot tell the three apart; swapping two declarations would silently run the
        /// other filter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809367)]
        void ApplyLargestGiftDateFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Struct)] object vValue1, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object vValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        /// <summary>
        /// The amounts marshal as COM CURRENCY, a 64-bit integer scaled by 10,000, so 125.50
        /// travels as 1,255,000 and at most four decimal places fit. curValue2 is a decimal, not an
        /// object, so when omitted C# passes 0 rather than a missing marker.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809368)]
        void ApplyFirstGiftAmountFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Currency)] decimal curValue1, [In] [Optional] [MarshalAs(UnmanagedType.Currency)] decimal curValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)]
        void ApplyLastGiftAmountFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Currency)] decimal curValue1, [In] [Optional] [MarshalAs(UnmanagedType.Currency)] decimal curValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        /// <summary>
        /// A decimal outside the CURRENCY range of about plus or minus 922 trillion cannot be
        /// converted, so such an amount cannot reach this filter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809370)]
        void ApplyLargestGiftAmountFilter([In] bbFilterOperators lFilterOperator, [In] [MarshalAs(UnmanagedType.Currency)] decimal curValue1, [In] [Optional] [MarshalAs(UnmanagedType.Currency)] decimal curValue2, [In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        /// <summary>
        /// Unlike the date and amount filters, oGiftsFilter is required here and is the only
        /// argument; it is passed by reference in and out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809371)]
        void ApplyGeneralGiftFilter([In] [Out] [MarshalAs(UnmanagedType.IDispatch)] ref object oGiftsFilter);
        /// <summary>
        /// vValue2 has no Optional attribute, so it must be supplied; lFilterIndex is the only
        /// argument with a default, -1 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809372)]
        void ApplySystemRatingFilter([In] bbFilterOperators lFilterOperator, [In] int lCategoryID, [In] [MarshalAs(UnmanagedType.Struct)] object vValue1, [In] [MarshalAs(UnmanagedType.Struct)] object vValue2, [In] int lFilterIndex = -1);
    }

    /// <summary>
    /// Same pairing as CRecords: the GUID of _CRecordsFilter, with CoClass naming
    /// CRecordsFilterClass as what new CRecordsFilter() creates.
    /// </summary>
    [ComImport, Guid("2BE3EA0A-F08F-40C5-BCE8-531C8D31D546"), CoClass(typeof(CRecordsFilterClass))]
    public interface CRecordsFilter : _CRecordsFilter
    {
    }

    /// <summary>
    /// Six restricted placeholders, Missing7 to Missing12, hold the slots in front of Count; the
    /// real members then follow in declaration order whatever their DispIds.
    /// </summary>
    [ComImport, Guid("34D7C713-857B-4BF2-A8F3-9710F9F644B7"), TypeLibType((short)4304)]
    public interface _CRecurringGiftActivities : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743808)]
        void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743809)]
        void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743810)]
        void Missing9();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743811)]
        void Missing10();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743812)]
        void Missing11();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short)1), DispId(1610743813)]
        void Missing12();
        /// <summary>
        /// DispIds here go 1610809352, 1610809355, 0 and -4; late binding uses only the number
        /// given for each member, so they need not be consecutive.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
        int Count();
        /// <summary>
        /// The bool result comes back from COM as a VARIANT_BOOL and is converted to true or false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        bool IsMember([In] int lRecurringGiftActivityId);
        /// <summary>
        /// Default member through DispId 0, as on _CRecords, but returning CRecurringGiftActivity.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CRecurringGiftActivity Item([In] [MarshalAs(UnmanagedType.Struct)] object vIndex);
        /// <summary>
        /// Here the enumerator is the last member, so it follows Item in the vtable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc((short)64)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Joins _CRecurringGiftActivities to CRecurringGiftActivitiesClass; no event interface is
    /// added.
    /// </summary>
    [ComImport, Guid("34D7C713-857B-4BF2-A8F3-9710F9F644B7"), CoClass(typeof(CRecurringGiftActivitiesClass))]
    public interface CRecurringGiftActivities : _CRecurringGiftActivities
    {
    }

    /// <summary>
    /// From here DispIds are written in hex: 0x60020000 equals the 1610743808 used above, and
    /// FRestricted is the named form of TypeLibFunc 1.
    /// </summary>
    [ComImport, Guid("33FCFFAA-5D8D-464A-A1B2-AD5C45404A7A"), TypeLibType((short)4304)]
    public interface _CApplyToPledgeForm
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020000), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020001), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020002)]
        void Missing9();
        /// <summary>
        /// set_PaymentObject and get_PaymentObject share DispId 0x68030005, so through IDispatch
        /// they are the put and get halves of one property; the setter takes the object by
        /// reference, in and out.
        /// </summary>
        [DispId(0x68030005)]
        void set_PaymentObject([MarshalAs(UnmanagedType.Interface), In, Out] ref IBBDataObject __MIDL_3910);
        [DispId(0x68030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBDataObject get_PaymentObject();
        /// <summary>
        /// CloseDown is declared before Init, so it holds the earlier vtable slot; swapping the two
        /// would make a vtable call to one run the other.
        /// </summary>
        [DispId(0x60030006)]
        void CloseDown();
        /// <summary>
        /// oSC is passed by value here, in only, unlike the by-reference session parameters of the
        /// solicitor and organization forms below.
        /// </summary>
        [DispId(0x60030007)]
        void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
        /// <summary>
        /// C# callers may omit all three: bModal and bViewOnly default to false, and for the
        /// by-reference parameters the compiler passes temporaries, so nothing the callee writes to
        /// them is seen. When bViewOnly is given, it is passed in and out, so the callee can change
        /// the caller's flag.
        /// </summary>
        [DispId(0x60030008)]
        void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In, Out, Optional, DefaultParameterValue(false)] ref bool bViewOnly);
    }

    [ComImport, Guid("33FCFFAA-5D8D-464A-A1B2-AD5C45404A7A"), CoClass(typeof(CApplyToPledgeFormClass))]
    public interface CApplyToPledgeForm : _CApplyToPledgeForm
    {
    }

    /// <summary>
    /// Three restricted placeholders, then two properties as setter and getter pairs, then Init,
    /// ShowForm and CloseDown, all in vtable order.
    /// </summary>
    [ComImport, Guid("8F8BFA36-C4C9-4173-8503-6CDBF59D9023"), TypeLibType((short)4304)]
    public interface _CAssignSolicitorForm
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020000), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020001), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020002)]
        void Missing9();
        /// <summary>
        /// AssignmentObjects is exchanged as a late-bound IDispatch object; the signature does not
        /// fix its concrete type.
        /// </summary>
        [DispId(0x68030003)]
        void set_AssignmentObjects([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object __MIDL_2707);
        [DispId(0x68030003)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_AssignmentObjects();
        /// <summary>
        /// MoveServer's DispId 0x68030000 is lower than AssignmentObjects' 0x68030003, yet it comes
        /// later in the vtable; vtable order follows declaration and DispIds serve only late
        /// binding, so neither should be changed to match the other.
        /// </summary>
        [DispId(0x68030000)]
        void set_MoveServer([Out, MarshalAs(UnmanagedType.Interface), In] ref IBBMoveServer __MIDL_2713);
        [DispId(0x68030000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBMoveServer get_MoveServer();
        /// <summary>
        /// The form to center on goes to Init here, not to ShowForm; bReadOnly defaults to false
        /// and oSC is passed by reference in and out.
        /// </summary>
        [DispId(0x60030004)]
        void Init([Out, MarshalAs(UnmanagedType.Interface), In] ref IBBSessionContext oSC, [In, MarshalAs(UnmanagedType.IDispatch), Out, Optional] ref object oFormToCenterOn, [Optional, DefaultParameterValue(false), In] bool bReadOnly);
        /// <summary>
        /// bOKCancel defaults to false when omitted.
        /// </summary>
        [DispId(0x60030005)]
        void ShowForm([In, Optional, DefaultParameterValue(false)] bool bOKCancel);
        [DispId(0x60030006)]
        void CloseDown();
    }

    [ComImport, Guid("8F8BFA36-C4C9-4173-8503-6CDBF59D9023"), CoClass(typeof(CAssignSolicitorFormClass))]
    public interface CAssignSolicitorForm : _CAssignSolicitorForm
    {
    }

    /// <summary>
    /// Six restricted placeholders instead of three and no AssignmentObjects property; with its own
    /// GUID and slot layout, this interface cannot stand in for _CAssignSolicitorForm even where
    /// signatures match.
    /// </summary>
    [ComImport, Guid("8494AD3E-80FF-4D38-A2B8-E07A40AA89E7"), TypeLibType((short)4304)]
    public interface _CAssignSolicitor2Form
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020000), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020001), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020002), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing9();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020003), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing10();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020004), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing11();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020005)]
        void Missing12();
        /// <summary>
        /// MoveServer here uses 0x68030003, the number AssignmentObjects has on
        /// _CAssignSolicitorForm; a DispId only has to be unique within one interface.
        /// </summary>
        [DispId(0x68030003)]
        void set_MoveServer([MarshalAs(UnmanagedType.Interface), Out, In] ref IBBMoveServer __MIDL_2783);
        [DispId(0x68030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBMoveServer get_MoveServer();
        /// <summary>
        /// Init, ShowForm and CloseDown take the same parameters as on _CAssignSolicitorForm, but
        /// their DispIds are 0x6003000A to 0x6003000C.
        /// </summary>
        [DispId(0x6003000A)]
        void Init([Out, In, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSC, [MarshalAs(UnmanagedType.IDispatch), Out, In, Optional] ref object oFormToCenterOn, [In, Optional, DefaultParameterValue(false)] bool bReadOnly);
        [DispId(0x6003000B)]
        void ShowForm([In, Optional, DefaultParameterValue(false)] bool bOKCancel);
        [DispId(0x6003000C)]
        void CloseDown();
    }

    [ComImport, Guid("8494AD3E-80FF-4D38-A2B8-E07A40AA89E7"), CoClass(typeof(CAssignSolicitor2FormClass))]
    public interface CAssignSolicitor2Form : _CAssignSolicitor2Form
    {
    }

    /// <summary>
    /// Each get and set pair below shares a DispId, but the order inside a pair varies, getter
    /// first for AddrSalProvider and ConstitIndividualObjects, setter first for MoveServer, and
    /// that declared order is the vtable order.
    /// </summary>
    [ComImport, Guid("B84A3D64-AAE9-414A-839A-9FFFA690B34E"), TypeLibType((short)4304)]
    public interface _COrgToIndForm
    {
        [DispId(0x60020000), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x60020001), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing8();
        [DispId(0x60020002), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing9();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030007), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBAddrSalProvider get_AddrSalProvider();
        [DispId(0x68030007), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_AddrSalProvider([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBAddrSalProvider __MIDL_2609);
        [DispId(0x68030006), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_ConstitIndividualObjects();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006)]
        void set_ConstitIndividualObjects([In][MarshalAs(UnmanagedType.IDispatch)][Out] ref object __MIDL_2611);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030003), SpecialName]
        void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2618);
        [SpecialName, DispId(0x68030003), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBMoveServer get_MoveServer();
        /// <summary>
        /// bReadOnly uses a C# default (= false) instead of Optional and DefaultParameterValue;
        /// both produce the same parameter metadata, so callers may omit it either way.
        /// </summary>
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        void Init([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBSessionContext oSC, [Optional][In][MarshalAs(UnmanagedType.IDispatch)][Out] ref object oFormToCenterOn, [In] bool bReadOnly = false);
        /// <summary>
        /// ShowForm takes no arguments here, unlike the bOKCancel flag on the solicitor forms.
        /// </summary>
        [DispId(0x6003000B), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowForm();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000C)]
        void CloseDown();
    }

    /// <summary>
    /// Besides _COrgToIndForm, the coclass interface inherits __COrgToIndForm_Event, so events can
    /// be subscribed through a COrgToIndForm reference without a cast.
    /// </summary>
    [ComImport, Guid("B84A3D64-AAE9-414A-839A-9FFFA690B34E"), CoClass(typeof(COrgToIndFormClass))]
    public interface COrgToIndForm : _COrgToIndForm, __COrgToIndForm_Event
    {
    }

    /// <summary>
    /// Same shape as _COrgToIndForm, but with ConstitOrganizationObjects in place of
    /// AddrSalProvider and ConstitIndividualObjects, so every slot from Init onward differs.
    /// </summary>
    [ComImport, Guid("E469CB86-FB89-4594-9199-56EDE058B990"), TypeLibType((short)4304)]
    public interface _COrgToOrgForm
    {
        [DispId(0x60020000), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing7();
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020001), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing8();
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020002), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing9();
        [SpecialName, DispId(0x68030005), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_ConstitOrganizationObjects();
        [SpecialName, DispId(0x68030005), MethodImpl(MethodImplOptions.InternalCall)]
        void set_ConstitOrganizationObjects([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object __MIDL_2680);
        [DispId(0x68030002), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2687);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030002), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBMoveServer get_MoveServer();
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        void Init([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBSessionContext oSC, [In][Out][Optional][MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In] bool bReadOnly = false);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowForm();
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDown();
    }

    /// <summary>
    /// Like COrgToIndForm, the coclass interface also inherits its event interface,
    /// __COrgToOrgForm_Event.
    /// </summary>
    [ComImport, Guid("E469CB86-FB89-4594-9199-56EDE058B990"), CoClass(typeof(COrgToOrgFormClass))]
    public interface COrgToOrgForm : _COrgToOrgForm, __COrgToOrgForm_Event
    {
    }

    /// <summary>
    /// Differs from _COrgToOrgForm by exposing a single ConstituentObject typed IBBTopObject
    /// instead of an IDispatch object, and by ShowForm taking bOKCancel.
    /// </summary>
    [ComImport, Guid("4F6E77DF-4640-4696-8701-F7EF33271D6B"), TypeLibType((short)4304)]
    public interface _COrgToOrg2Form
    {
        [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(0x60020000), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing7();
        [DispId(0x60020001), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing8();
        [DispId(0x60020002), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        void Missing9();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBTopObject get_ConstituentObject();
        [DispId(0x68030006), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_ConstituentObject([In][Out][MarshalAs(UnmanagedType.Interface)] ref IBBTopObject __MIDL_2801);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030002)]
        void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2808);
        [DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IBBMoveServer get_MoveServer();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSC, [Optional, In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In] bool bReadOnly = false);
        /// <summary>
        /// bOKCancel defaults to false when omitted.
        /// </summary>
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowForm([In] bool bOKCancel = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000B)]
        void CloseDown();
    }

    /// <summary>
    /// No event interface is joined here, unlike COrgToOrgForm.
    /// </summary>
    [ComImport, Guid("4F6E77DF-4640-4696-8701-F7EF33271D6B"), CoClass(typeof(COrgToOrg2FormClass))]
    public interface COrgToOrg2Form : _COrgToOrg2Form
    {
    }

    /// <summary>
    /// CAPIListenerClass declares these same five members with the same DispIds, so a change to one
    /// must be made to the other.
    /// </summary>
    [ComImport, Guid("75077EAE-3903-4FAE-B964-E9234BB4A2E2"), TypeLibType((short)4304)]
    public interface _CAPIListener
    {
        [DispId(1610743808), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing7();
        [DispId(1610743809), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing8();
        [DispId(1610743810), TypeLibFunc((short)1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing9();
        /// <summary>
        /// Only oSC is required; a C# caller that omits oCallback passes a temporary holding null,
        /// so nothing the callee writes back is seen.
        /// </summary>
        [DispId(1610809344), MethodImpl(MethodImplOptions.InternalCall)]
        void Init([In] [MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC, [In] [Out] [Optional] [MarshalAs(UnmanagedType.Interface)] ref IBBAPIListenerCallback oCallback);
        [DispId(1610809345), MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDown();
    }

    /// <summary>
    /// Joins __CAPIListener_Event, the interface CAPIListenerClass names as its event source in
    /// ComSourceInterfaces.
    /// </summary>
    [ComImport, Guid("75077EAE-3903-4FAE-B964-E9234BB4A2E2"), CoClass(typeof(CAPIListenerClass))]
    public interface CAPIListener : _CAPIListener, __CAPIListener_Event
    {
    }

    /// <summary>
    /// No restricted placeholders here, so CloseDown takes the first slot after the IDispatch
    /// slots; the DispIds start at 1610809347 (0x60030003) and match those on
    /// CAccountSummaryParamsFormClass.
    /// </summary>
    [ComImport, Guid("4017F686-FEF1-4328-BBF6-9F891F5460EE"), TypeLibType((short)4304)]
    public interface _CAccountSummaryParamsForm
    {
        [DispId(1610809347), MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDown();
        [DispId(1610809348), MethodImpl(MethodImplOptions.InternalCall)]
        void Init([In] [MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
        /// <summary>
        /// Because oFormToCenterOn is optional and by reference, ShowForm() with no argument
        /// compiles from C#.
        /// </summary>
        [DispId(1610809349), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowForm([In] [Out] [Optional] [MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn);
    }

    /// <summary>
    /// Because CAccountSummaryParamsFormClass is creatable, new CAccountSummaryParamsForm() yields
    /// a working instance through this interface.
    /// </summary>
    [ComImport, Guid("4017F686-FEF1-4328-BBF6-9F891F5460EE"), CoClass(typeof(CAccountSummaryParamsFormClass))]
    public interface CAccountSummaryParamsForm : _CAccountSummaryParamsForm
    {
    }
}
