/*
 * Dual COM interface, callable through its vtable or through IDispatch, for a form bound to one
 * gift data object. GiftObject holds the object, Init takes a session, ShowForm opens the form and
 * CloseDown ends its use.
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
  /// Member order in a ComImport interface sets the vtable slots, so members must not be reordered,
  /// inserted between others or removed.
  /// </summary>
  [ComImport]
  [Guid("D7BB1D6D-4F29-4210-9E35-2B2BE9E21229")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftInstructionDetailsForm {
      /// <summary>
      /// Restricted slots that hold the positions before the real members. PreserveSig means their
      /// HRESULT is not turned into an exception.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743810), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing9();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.Interface)]
      IBBDataObject get_GiftObject();
      /// <summary>
      /// Shares its dispatch id with get_GiftObject, making one read-write property. The ref
      /// parameter lets the callee replace the caller's reference.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject giftObject);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      /// <summary>
      /// bModal and bViewOnly default to false, so leaving both out means a non-modal call with
      /// view-only off.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }
}
