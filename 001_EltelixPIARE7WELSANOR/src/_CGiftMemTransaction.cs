/*
 * Declares a COM-imported dual interface, marked hidden, dual, non-extensible and dispatchable,
 * whose table holds twelve restricted entries, Missing7 through Missing18, covering slots 7 to 18.
 * Each entry is a parameterless void with PreserveSig. Its DispId is 1610743808 plus the slot
 * number minus 7.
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
  /// The GUID is what QueryInterface asks the native object for when a reference is cast to this
  /// type, so it must stay exactly as declared.
  /// </summary>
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
      /// <summary>
      /// Missing8 keeps slot 8 with DispId 1610743809. Deleting an entry above Missing18 would
      /// shift every later one down a slot.
      /// </summary>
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
      /// <summary>
      /// Missing13 sits at slot 13, with DispId 1610743808 + 6 = 1610743814.
      /// </summary>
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
      /// <summary>
      /// Missing18 is the last entry, so the declared table ends at slot 18 and a member appended
      /// after it would take slot 19.
      /// </summary>
      [MethodImpl(MethodImplOptions.InternalCall|MethodImplOptions.PreserveSig), DispId(1610743819), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
      void Missing18();
  }
}
