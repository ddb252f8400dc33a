/*
 * Declares the managed view of a COM collection of gift membership transaction objects, so .NET
 * code can reach it through the runtime's interop layer. The six restricted slots come first, and
 * the callable members follow. Callers can add and look up items, count them, test membership by
 * id, enumerate, validate, remove, and bracket changes with the three collection transaction
 * calls. Every member is an InternalCall stub, so all real work runs in the COM object behind the
 * interface.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;


namespace Eltelix.PIA.RE7.WELSANOR {
  /// <summary>
  /// ComImport with this Guid binds the interface to an existing COM interface rather than defining
  /// a new one. DefaultMember("Item") makes Item the default member, so it can act as the indexer.
  /// </summary>
  [ComImport]
  [Guid("EFE452D0-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual), DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftMemTransactions : IEnumerable {
      /// <summary>
      /// In a ComImport interface, declaration order fixes vtable order. These placeholders
      /// therefore keep the later members in their correct slots, and removing or reordering them
      /// would shift every later call.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809)]
      void Missing8();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743810), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing9();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743811), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing10();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743812), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing11();
      /// <summary>
      /// This is the last reserved slot; it ends the DispId run that starts at 1610743808.
      /// </summary>
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743813)]
      void Missing12();
      /// <summary>
      /// This Add returns the coclass type CGiftMemTransaction rather than an interface. Its shape
      /// otherwise matches _CGiftMatchingGifts, including the same DispIds.
      /// </summary>
      [DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CGiftMemTransaction Add();
      /// <summary>
      /// Count is declared as a method, not a property, so callers must write Count().
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
      int Count();
      /// <summary>
      /// Takes a numeric transaction id and answers with a bool instead of throwing for an absent
      /// id.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
      bool IsMember([In] int lGiftMemTransactionId);
      /// <summary>
      /// DispId 0 is the default dispatch member. vIndex is marshaled as a VARIANT, so whatever
      /// index type the COM object accepts passes through unchanged.
      /// </summary>
      [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CGiftMemTransaction Item([MarshalAs(UnmanagedType.Struct), In] object vIndex);
      /// <summary>
      /// Enumeration uses the same IEnumVARIANT bridge as _CGiftMatchingGifts.
      /// </summary>
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden)]
      new System.Collections.IEnumerator GetEnumerator();
      [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)]
      void Validate();
      /// <summary>
      /// The argument is marshaled as a VARIANT, like Item's index.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809359)]
      void Remove([MarshalAs(UnmanagedType.Struct), In] object vGiftMemTransactionOrKey);
      /// <summary>
      /// Begin, Commit and Rollback take no arguments and return nothing, so success or failure
      /// shows only through exceptions.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
      void BeginCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
      void CommitCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
      void RollbackCollectionTransaction();
  }
}
