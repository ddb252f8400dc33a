using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;


namespace Eltelix.PIA.RE7.WELSANOR {
  // Declaration of delegation interfaces

  [ComImport]
  [Guid("D7BB1D6D-4F29-4210-9E35-2B2BE9E21229")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftInstructionDetailsForm {
      /// <summary>
      /// Because the interface is dual and bound by vtable, the first declared methods must fill
      /// the first slots after IDispatch in order. These restricted entries hold those slots so
      /// that later members land at the right offsets. Removing or reordering any of them shifts
      /// every later call to the wrong native method.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743810), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing9();
      /// <summary>
      /// The getter and setter share DispId 1745027072 because together they form one COM property.
      /// Giving them different ids breaks late-bound access to the property.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.Interface)]
      IBBDataObject get_GiftObject();
      /// <summary>
      /// The setter takes the object by ref with In and Out, so the native side may replace the
      /// caller's reference. Re-read the variable after the call instead of assuming it is
      /// unchanged.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject giftObject);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      /// <summary>
      /// The optional centering form is passed by ref as IDispatch, so it must be a COM-visible
      /// object or null. Leaving bModal false shows the form modeless.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }

  [ComImport]
  [Guid("8396E8A2-4D15-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftIssuerForm {
      /// <summary>
      /// As on the other forms, these restricted methods only reserve vtable positions. Keep their
      /// count and order so that the property and methods below stay aligned with the native table.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743808)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743810), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing9();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.Interface)]
      IBBDataObject get_GiftObject();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject giftObject);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }

  [ComImport]
  [Guid("7F055853-3262-4018-A42D-DC9AE783B4F6")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftListForm {
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing8();
      /// <summary>
      /// Attribute order differs here, but only the declaration order of the methods sets the
      /// vtable layout.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743810)]
      void Missing9();
      /// <summary>
      /// Unlike the other forms, the gifts object here crosses as a plain IDispatch object rather
      /// than a typed interface. Callers must cast it or use late binding.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.IDispatch)]
      object get_GiftsObject();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftsObject([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object giftsObject);
      /// <summary>
      /// In this interface Init comes before CloseDown, the reverse of the other forms. The
      /// declared order must follow the native vtable and not the pattern of the sibling
      /// interfaces.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void CloseDown();
      /// <summary>
      /// This ShowForm has no modal flag. The centering form is the first parameter, so positional
      /// calls copied from the other forms would bind the wrong arguments.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }

  [ComImport]
  [Guid("EFE452D9-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual), DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftMatchingGifts : IEnumerable {
      /// <summary>
      /// Six restricted slots come before the collection methods. Their count fixes where Add
      /// begins in the vtable.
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
      /// <summary>
      /// Add returns the new element as a typed interface. The gaps in the DispIds that follow are
      /// ids the native type keeps for itself, so keep each id exactly as declared.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
      [return: MarshalAs(UnmanagedType.Interface)]
      _IBBMatchingGift Add();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
      int Count();
      /// <summary>
      /// IsMember checks by numeric id, while Item and Remove take a VARIANT that may be an index,
      /// a key or an element.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
      bool IsMember([In] int lMatchingGiftId);
      /// <summary>
      /// DispId 0 makes Item the default member, matching DefaultMember("Item") on the interface,
      /// so late-bound callers can index the collection directly.
      /// </summary>
      [return: MarshalAs(UnmanagedType.Interface)]
      [MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
      _IBBMatchingGift Item([MarshalAs(UnmanagedType.Struct), In] object vIndex);
      /// <summary>
      /// DispId -4 marks this as the COM new-enum member, and the custom marshaler turns the
      /// returned IEnumVARIANT into a .NET IEnumerator, so foreach over this collection works. The
      /// marshaler's assembly reference must resolve on the running framework, or enumeration fails
      /// at call time.
      /// </summary>
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)]
      new System.Collections.IEnumerator GetEnumerator();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)]
      void Validate();
      /// <summary>
      /// The argument is marshaled as a VARIANT, so either an element or a key can be passed
      /// through the same parameter.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809359)]
      void Remove([In, MarshalAs(UnmanagedType.Struct)] object vMatchingGiftOrKey);
      /// <summary>
      /// Begin, Commit and Rollback bracket a group of changes to the collection. A Begin should be
      /// followed by exactly one Commit or Rollback.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
      void BeginCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
      void CommitCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
      void RollbackCollectionTransaction();
  }

  [ComImport]
  [Guid("EFE452CE-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftMemTransaction {
      /// <summary>
      /// Every member of this interface is a restricted slot, so it exposes no method that managed
      /// code can call. It still has to be declared so that the typed returns of
      /// _CGiftMemTransactions can marshal.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743809)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743810), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing9();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743811)]
      void Missing10();
      [DispId(1610743812), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing11();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743813)]
      void Missing12();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743814)]
      void Missing13();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743815)]
      void Missing14();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743816)]
      void Missing15();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743817)]
      void Missing16();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743818), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing17();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743819), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing18();
  }

  [ComImport]
  [Guid("EFE452D0-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual), DefaultMember("Item")]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftMemTransactions : IEnumerable {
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
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743813)]
      void Missing12();
      /// <summary>
      /// This Add returns the coclass type CGiftMemTransaction rather than an interface. Its shape
      /// otherwise matches _CGiftMatchingGifts, including the same DispIds.
      /// </summary>
      [DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CGiftMemTransaction Add();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
      int Count();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
      bool IsMember([In] int lGiftMemTransactionId);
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
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809359)]
      void Remove([MarshalAs(UnmanagedType.Struct), In] object vGiftMemTransactionOrKey);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
      void BeginCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
      void CommitCollectionTransaction();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
      void RollbackCollectionTransaction();
  }

  [ComImport]
  [Guid("24D4505E-4D16-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftOfMembershipForm {
      /// <summary>
      /// This form receives its session and membership in Init, passed by ref, and has no
      /// GiftObject property. bEditable defaults to true, which is the opposite of the bViewOnly
      /// false default on the other forms.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
      void Init([MarshalAs(UnmanagedType.Interface), In, Out] ref IBBSessionContext oSession, [MarshalAs(UnmanagedType.Interface), In, Out] ref IBBDataObject oMembership, [In] bool bEditable = true);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      /// <summary>
      /// This ShowForm has no view-only flag. Editability is fixed earlier by Init.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn);
  }

  [ComImport]
  [Guid("EFE452F4-4B9B-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftPackage {
      /// <summary>
      /// Like _CGiftMemTransaction, this interface declares only reserved slots and offers no
      /// callable members.
      /// </summary>
      [DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743809)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743810)]
      void Missing9();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743811)]
      void Missing10();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743812), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing11();
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743813)]
      void Missing12();
  }
}
