/*
 * Dual COM interface for a form that lists gifts. Unlike the single-gift forms, its GiftsObject is
 * an untyped IDispatch object and ShowForm has no modal flag. Init takes the session, ShowForm
 * opens the form and CloseDown ends its use.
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
  /// Here Init's dispatch id comes before CloseDown's, the reverse of the other gift forms, so the
  /// declared order must stay exactly as it is to match the vtable.
  /// </summary>
  [ComImport]
  [Guid("7F055853-3262-4018-A42D-DC9AE783B4F6")]
  [InterfaceType(ComInterfaceType.InterfaceIsDual)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  public interface _CGiftListForm {
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing7();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743810)]
      void Missing9();
      /// <summary>
      /// Marshalled as IDispatch, so the value comes back as a plain object; callers must cast it
      /// or use late binding to reach its members.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      [return: MarshalAs(UnmanagedType.IDispatch)]
      object get_GiftsObject();
      [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1745027072)]
      void set_GiftsObject([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object giftsObject);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
      void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
      void CloseDown();
      /// <summary>
      /// oFormToCenterOn comes first and is optional, in and out; bViewOnly defaults to false.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
      void ShowForm([MarshalAs(UnmanagedType.IDispatch), In, Out, Optional] ref object oFormToCenterOn, [In] bool bViewOnly = false);
  }
}
