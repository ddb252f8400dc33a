/*
 * Declares the COM collection of event awards. Through it, callers create an entry with Add, reach
 * one with Item, test an award ID with IsMember, delete with Remove and enumerate with foreach.
 * The three collection-transaction calls take no arguments and are plain pass-throughs. Nothing in
 * the interface makes Begin come before Commit or Rollback, so any such rule rests with the COM
 * object.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("BFDD1773-65B7-11D5-8044-00E0290ECC04"), TypeLibType((short) 0x10d0), DefaultMember("Item")]
    public interface _CEventAwards : IEnumerable
    {
        /// <summary>
        /// The nine restricted entries fill vtable slots 7 through 15. That places Add at slot 16
        /// (7 + 9), so changing their number or order would shift every callable member after them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(1), DispId(0x60020000)]
        void Missing7();
        [DispId(0x60020001), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(1)]
        void Missing8();
        [TypeLibFunc(1), DispId(0x60020002), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing9();
        [DispId(0x60020003), TypeLibFunc(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing10();
        [DispId(0x60020004), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(1)]
        void Missing11();
        [DispId(0x60020005), TypeLibFunc(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing12();
        [DispId(0x60020006), TypeLibFunc(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing13();
        [DispId(0x60020007), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(1)]
        void Missing14();
        [DispId(0x60020008), TypeLibFunc(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Missing15();
        /// <summary>
        /// Add takes no arguments and returns the new entry as a CEventAward interface pointer. Any
        /// further setup of the entry is done through that returned object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CEventAward Add();
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        int Count();
        /// <summary>
        /// The bool result uses the COM interface default, VARIANT_BOOL, so true crosses the
        /// boundary as -1 and is turned back into a .NET bool.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsMember([In] int lAwardID);
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CEventAward Item([In, MarshalAs(UnmanagedType.Struct)] object vIndex);
        [TypeLibFunc(0x40), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        /// <summary>
        /// vExpenseOrKey is marshaled as a VARIANT in the same way as Item's vIndex. The COM object
        /// decides which values it matches.
        /// </summary>
        [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object vExpenseOrKey);
        /// <summary>
        /// Like the other members without PreserveSig, these three turn a failing HRESULT into an
        /// exception instead of returning a status.
        /// </summary>
        [DispId(0x60030011), MethodImpl(MethodImplOptions.InternalCall)]
        void BeginCollectionTransaction();
        [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall)]
        void CommitCollectionTransaction();
        [DispId(0x60030013), MethodImpl(MethodImplOptions.InternalCall)]
        void RollbackCollectionTransaction();
    }
}
