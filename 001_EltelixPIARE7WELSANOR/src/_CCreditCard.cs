/*
 * Declares a COM-imported interface whose table holds eighteen restricted, parameterless entries,
 * Missing7 through Missing24, filling slots 7 to 24 after the three IUnknown and four IDispatch
 * slots. TypeLibType 4304 is the sum of FHidden, FDual, FNonExtensible and FDispatchable (16 + 64
 * + 128 + 4096). Each entry's DispId is 1610743808 plus its slot minus 7, so Missing24 gets
 * 1610743808 + 17 = 1610743825.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// This has the same dual and non-extensible flags as _CCountry. The only members exposed are
    /// restricted slots starting at 7, so no credit card operation can be called through this type.
    /// </summary>
    [ComImport]
    [TypeLibType(4304)]
    [Guid("9D8694DB-4B9B-11D4-80B5-00B0D0119B1C")]
    public interface _CCreditCard
    {
        /// <summary>
        /// These members only occupy slots 7 onward. Adding real methods means appending them after
        /// Missing24 in native order.
        /// </summary>
        [DispId(1610743808)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing7();
        /// <summary>
        /// Because PreserveSig is set on a void method, the native HRESULT is not checked, so a
        /// failing call through any of these entries raises no exception.
        /// </summary>
        [DispId(1610743809)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing8();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743810)]
        void Missing9();
        [TypeLibFunc(1)]
        [DispId(1610743811)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing10();
        /// <summary>
        /// The DispIds step by exactly one per slot. For example, Missing11 sits at slot 11 with
        /// DispId 1610743808 + 4 = 1610743812.
        /// </summary>
        [DispId(1610743812)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing11();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743813)]
        void Missing12();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743814)]
        void Missing13();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743815)]
        void Missing14();
        [TypeLibFunc(1)]
        [DispId(1610743816)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing15();
        /// <summary>
        /// Missing16 keeps slot 16. Deleting any entry above it would move it and every later entry
        /// down one slot.
        /// </summary>
        [TypeLibFunc(1)]
        [DispId(1610743817)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing16();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743818)]
        void Missing17();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743819)]
        void Missing18();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743820)]
        [TypeLibFunc(1)]
        void Missing19();
        [TypeLibFunc(1)]
        [DispId(1610743821)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing20();
        [DispId(1610743822)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing21();
        [TypeLibFunc(1)]
        [DispId(1610743823)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing22();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743824)]
        [TypeLibFunc(1)]
        void Missing23();
        /// <summary>
        /// Missing24 ends the declared table at slot 24, so a member appended after it would take
        /// slot 25.
        /// </summary>
        [DispId(1610743825)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing24();
    }
}
