/*
 * COM collection of matching gifts. Add takes no arguments and returns a matching-gift interface;
 * Item looks a member up by a variant index; IsMember checks an int id; Remove takes the member or
 * its key. Count is a method, not a property. Because the interface extends IEnumerable, foreach
 * runs over the COM enumerator. It also offers Validate and three separate transaction calls.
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
  /// DefaultMember("Item") pairs with Item's dispatch id 0, so late-bound callers can index the
  /// collection directly, as gifts(1) in VB.
  /// </summary>
  [ComImport]
  [Guid("EFE452D9-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual), DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftMatchingGifts : IEnumerable {
      /// <summary>
      /// Six restricted PreserveSig slots, Missing7 to Missing12, fill the positions before Add;
      /// removing them would shift every later vtable slot.
      /// </summary>
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808)]
      void Missing7();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743809), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing8();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743810)]
      void Missing9();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743811)]
      void Missing10();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743812)]
      void Missing11();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743813)]
      void Missing12();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
      [return: MarshalAs(UnmanagedType.Interface)]
      _IBBMatchingGift Add();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
      int Count();
      /// <summary>
      /// Item and Remove take a variant, but IsMember takes only a plain int id.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
      bool IsMember([In] int lMatchingGiftId);
      /// <summary>
      /// vIndex is marshalled as a VARIANT, so an int and a string can both be passed; what each
      /// one selects is up to the COM object.
      /// </summary>
      [return: MarshalAs(UnmanagedType.Interface)]
      [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
      _IBBMatchingGift Item([MarshalAs(UnmanagedType.Struct), In] object vIndex);
      /// <summary>
      /// DispId -4 is the COM new-enum id. The custom marshaler wraps the returned COM enumerator
      /// as an IEnumerator, which is what lets foreach run over the collection.
      /// </summary>
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)]
      new System.Collections.IEnumerator GetEnumerator();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)]
      void Validate();
      /// <summary>
      /// Like Item, takes a VARIANT, so either the member object or its key can be passed.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809359)]
      void Remove([In, MarshalAs(UnmanagedType.Struct)] object vMatchingGiftOrKey);
      /// <summary>
      /// Begin, Commit and Rollback are separate methods. Nothing in the interface ties a Begin to
      /// its Commit or Rollback, so the caller must pair them.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
      void BeginCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
      void CommitCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
      void RollbackCollectionTransaction();
  }
}
