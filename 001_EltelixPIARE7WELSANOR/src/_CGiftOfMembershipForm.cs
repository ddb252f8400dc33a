/*
 * Dual COM interface for a membership form, with no restricted slots. Init takes the session and
 * the membership data object, ShowForm opens the form and CloseDown ends its use.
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
  [Guid("24D4505E-4D16-11D4-80B5-00B0D0119B1C")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftOfMembershipForm {
      /// <summary>
      /// Both objects are passed by reference, so the callee may replace them. bEditable defaults
      /// to true, the opposite of the view-only defaults on the gift forms.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
      void Init([MarshalAs(UnmanagedType.Interface), In, Out] ref IBBSessionContext oSession, [MarshalAs(UnmanagedType.Interface), In, Out] ref IBBDataObject oMembership, [In] bool bEditable = true);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void CloseDown();
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn);
  }
}
