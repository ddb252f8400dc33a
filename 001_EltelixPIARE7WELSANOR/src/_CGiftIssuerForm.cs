/*
 * Declares the COM-imported dual interface of a gift issuer form. Three restricted entries come
 * first, then a GiftObject property pair, then CloseDown, Init and ShowForm. Member for member and
 * DispId for DispId, it has the same shape as the credit card lookup form interface.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security;


namespace Eltelix.PIA.RE7.WELSANOR {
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
      /// <summary>
      /// get_GiftObject takes slot 10 and set_GiftObject takes slot 11, and both use DispId
      /// 1745027072.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.Interface)]
      IBBDataObject get_GiftObject();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject giftObject);
      /// <summary>
      /// CloseDown takes slot 12, Init slot 13 and ShowForm slot 14, and their DispIds 1610809345
      /// to 1610809347 rise with the slot.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      /// <summary>
      /// bViewOnly gets a plain C# default of false, while bModal gets its default of false through
      /// DefaultParameterValue.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }
}
