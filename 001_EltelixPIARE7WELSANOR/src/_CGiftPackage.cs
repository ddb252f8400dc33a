/*
 * Declares a COM interface for a gift package that has only reserved, restricted slots, so managed
 * code gets no usable members from it.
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
  /// The Guid ties this declaration to the existing COM interface, and the TypeLibType flags mark
  /// it hidden, dual, non-extensible and dispatchable.
  /// </summary>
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
      /// <summary>
      /// Each placeholder takes the next DispId in sequence, and its position sets its vtable slot.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743809)]
      void Missing8();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743810)]
      void Missing9();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743811)]
      void Missing10();
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743812), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing11();
      /// <summary>
      /// Because every slot is restricted, a caller can still pass this interface around but cannot
      /// call anything through it.
      /// </summary>
      [TypeLibFunc(TypeLibFuncFlags.FRestricted), MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743813)]
      void Missing12();
  }
}
