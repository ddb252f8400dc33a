// Interfaces of the RE7 object model that the interop files use, and the data objects that
// their members return.
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// TypeLibType 4288 is 64 + 128 + 4096: dual, non-extensible and dispatchable, which is 4304
    /// less the hidden flag 16. With no members declared, this and the other empty interfaces can
    /// be held, passed and cast, but offer no early-bound calls.
    /// </summary>
    [ComImport, Guid("3801C9C6-4CA7-4B13-955F-C8CC4BC0B682"), TypeLibType((short)4288)]
    public interface IBBDataObject
    {
    }

    [ComImport, Guid("E6B6069E-0BDC-4B06-BACE-569890B9F227"), TypeLibType((short)4288)]
    public interface IBBTopObject
    {
    }

    [ComImport, Guid("70FEA7A6-5176-4F55-8173-46DBE01B503C"), TypeLibType((short)4288)]
    public interface IBBMoveServer
    {
    }

    [ComImport, Guid("6B53920E-A5D8-463A-AED9-61A28C4D3271"), TypeLibType((short)4288)]
    public interface IBBAddrSalProvider
    {
    }

    [ComImport, Guid("979368DE-6BA5-442C-A0D0-B65A39FED7D2"), TypeLibType((short)4288)]
    public interface IBBAPIListenerCallback
    {
    }

    [ComImport, Guid("CE6574F3-7145-474D-AD2F-87A5749D6645"), TypeLibType((short)4288)]
    public interface IBBMetaField
    {
    }

    [ComImport, Guid("CCE6E030-D9D8-4FA3-8204-B0666B07D4FE"), TypeLibType((short)4288)]
    public interface IBBMedia
    {
    }

    [ComImport, Guid("B76FB39F-B9C9-48BB-A599-B71AC042FEE2"), TypeLibType((short)4288)]
    public interface IBBReportInstances
    {
    }

    [ComImport, Guid("C7CC9915-4164-480E-B4CE-A25669714B67"), TypeLibType((short)4288)]
    public interface IBBUIConfirmed
    {
    }

    [ComImport, Guid("733FAB1A-D439-4C3D-BE6E-52E4E96E23C1"), TypeLibType((short)4288)]
    public interface IBBShowModalUI
    {
    }

    [ComImport, Guid("CE248082-2087-4687-B551-6AAE5A2665AF"), TypeLibType((short)4288)]
    public interface IBBRecords2
    {
    }

    [ComImport, Guid("1783418E-1329-4EEE-97B6-AE7D5D5A6A19"), TypeLibType((short)4288)]
    public interface _IBBMatchingGift
    {
    }

    /// <summary>
    /// InterfaceIsIUnknown puts the first declared method right after QueryInterface, AddRef and
    /// Release. GetInterfaceSafetyOptions is therefore slot 3 and SetInterfaceSafetyOptions slot 4,
    /// and this order must hold.
    /// </summary>
    [ComImport, Guid("CB5BDC81-93C1-11CF-8F20-00805F2CD064"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectSafety
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);
    }

    [ComImport, Guid("CB3C20C4-92BD-45D7-B0C9-690E9EE7C0CF"), TypeLibType((short)4288)]
    public interface IBBUICollection
    {
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM, and TypeLibFunc 64 marks the method hidden.
        /// The custom marshaler wraps the IEnumVARIANT the object returns as an IEnumerator, so
        /// foreach can walk the collection from C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc((short)64)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// On this IUnknown-based interface, OpenCursor, CloseCursor and MoveNext take slots 3, 4 and 5
    /// in declaration order. None of them takes an argument.
    /// </summary>
    [ComImport, Guid("AE57255C-4D3E-4906-A351-0C95E824D8B7"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBDataObjectCursor
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OpenCursor();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseCursor();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MoveNext();
    }

    [ComImport, Guid("E91355F4-99EC-4164-AE0A-19B27ED07342"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBSortableDataObjectCursor
    {
        /// <summary>
        /// A property here takes two consecutive slots, get before set, so SortOrder fills slots 3
        /// and 4.
        /// </summary>
        bbSortOrders SortOrder { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }

    [ComImport, Guid("925F7D6E-3750-4724-AC2D-9F09EDDDB4CE"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBFieldDefer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DeferFields();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RequestException([In] int lFieldConstant);
    }

    [ComImport, Guid("993CE4E6-73EA-428E-8F0A-3721EFDCF22B"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBCollectionIndexInfo
    {
        /// <summary>
        /// C# cannot declare a named property with a parameter, so the getter is declared as a
        /// SpecialName method and callers write get_IndexFromID(id) directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        int get_IndexFromID([In] int lID);
    }

    [ComImport, Guid("AE075138-B8FB-4E94-BE2C-D59C18224BCF"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBWeakObj
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddRef([In] int lChildPtr);
        /// <summary>
        /// bStayalive is passed in both directions, so after the call the caller reads the callee's
        /// value. A managed bool crosses a COM interface as VARIANT_BOOL by default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveRef([In] int lChildPtr, [In] [Out] ref bool bStayalive);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void WeakReferenceTerminated([In] int lRefPtr);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Terminate();
    }

    [ComImport, Guid("BE0FE870-BDF3-477B-8A14-1D74779E149C"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBObjectListener
    {
        /// <summary>
        /// bCancel is in and out: an implementer that sets it to true hands that value back to
        /// whoever raised the event. The data object crosses as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ObjectEvent([In] bbObjectEvents lObjectEvent, [In] bbDataObjConstants lObjectType, [In] [MarshalAs(UnmanagedType.Interface)] IBBDataObject oDataObject, [In] [Out] ref bool bCancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MetaObjectEvent([In] bbObjectEvents lObjectEvent, [In] bbMetaObjects lObjectType, [In] [MarshalAs(UnmanagedType.Interface)] IBBMetaField oMetaObject, [In] [Out] ref bool bCancel);
    }

    /// <summary>
    /// The setter is declared before the getter, so set_GoToSupported holds slot 3 and
    /// get_GoToSupported slot 4. Swapping them would route each call to the other method.
    /// </summary>
    [ComImport, Guid("F4F1359D-0E75-4491-81D5-74263155C748"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBBRelationshipForm
    {
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_GoToSupported([In] ref bool __MIDL_1400);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        bool get_GoToSupported();
    }

    /// <summary>
    /// With no InterfaceType attribute, these interfaces default to dual, like the ones above
    /// marked 4288.
    /// </summary>
    [ComImport, Guid("4A607767-3068-4C2D-8F89-7EE4908DEAA7")]
    public interface CAction
    {
    }

    [ComImport, Guid("7DD0F398-1914-447D-8508-E1391D5B071B")]
    public interface CAddressProcessParams
    {
    }

    /// <summary>
    /// Casting an object to CEventAward queries for this GUID. Because it adds no members, calls
    /// made through it use what _CEventAward declares.
    /// </summary>
    [ComImport, Guid("BFDD176F-65B7-11D5-8044-00E0290ECC04")]
    public interface CEventAward : _CEventAward
    {
    }

    [ComImport, Guid("9696D0F1-A562-4EE6-8DFC-D015CFFEC400")]
    public interface CGiftAppealPrompt
    {
    }

    [ComImport, Guid("EFE452CE-4B9B-11D4-80B5-00B0D0119B1C")]
    public interface CGiftMemTransaction : _CGiftMemTransaction
    {
    }

    [ComImport, Guid("69FE5E51-A95F-4139-8826-516D9DAE2637")]
    public interface CRecurringGiftActivity
    {
    }

    [ComImport, Guid("675E301A-0A29-4C45-BEAA-B0BCF7137AF5")]
    public interface CVolAvailabilityItem
    {
    }

    [ComImport, Guid("196DC9C8-4B9C-11D4-80B5-00B0D0119B1C")]
    public interface CVolAward : _CVolAward
    {
    }

    /// <summary>
    /// As with CEventAward, CGiftMemTransaction and CVolAward, this declares nothing of its own, so
    /// every call goes through _CVolChecklistItem's members.
    /// </summary>
    [ComImport, Guid("196DC9E7-4B9C-11D4-80B5-00B0D0119B1C")]
    public interface CVolChecklistItem : _CVolChecklistItem
    {
    }
}
