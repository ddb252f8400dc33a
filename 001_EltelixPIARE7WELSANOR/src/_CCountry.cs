/*
 * Declares a managed view of an existing COM object's interface, so .NET code can make early-bound
 * vtable calls to the object's load, save, validate, delete and close-down operations and its two
 * ISO abbreviation lookups. The interface is imported rather than implemented, so the runtime gets
 * the object elsewhere and reaches this interface through the Guid below. Native slots are matched
 * by position in the declaration, so the slot-holding members before and between the working
 * methods keep each working method on its native offset.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// This Guid is the interface identifier the runtime asks the COM object for when it is cast to
    /// this type; a different value makes that cast fail with InvalidCastException.
    /// </summary>
    [Guid("5460E33E-3FD2-4296-B9FC-BD5EEF019AB9")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CCountry
    {
        /// <summary>
        /// Missing7 through Missing30 are 24 members, each holding one vtable slot, with DispIds
        /// running consecutively from 1610743808 to 1610743831. Adding, removing or reordering any
        /// of them shifts every later method, Init and Save included, onto a different native slot,
        /// so calls would reach the wrong native function.
        /// </summary>
        [DispId(1610743808)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing7();
        /// <summary>
        /// With PreserveSig and a void return, any HRESULT these slots produce is dropped instead
        /// of being turned into an exception.
        /// </summary>
        [TypeLibFunc(1)]
        [DispId(1610743809)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing8();
        [DispId(1610743810)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing9();
        [TypeLibFunc(1)]
        [DispId(1610743811)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing10();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743812)]
        void Missing11();
        [TypeLibFunc(1)]
        [DispId(1610743813)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing12();
        [DispId(1610743814)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing13();
        [TypeLibFunc(1)]
        [DispId(1610743815)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing14();
        [DispId(1610743816)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing15();
        [TypeLibFunc(1)]
        [DispId(1610743817)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing16();
        [DispId(1610743818)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing17();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743819)]
        [TypeLibFunc(1)]
        void Missing18();
        [TypeLibFunc(1)]
        [DispId(1610743820)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing19();
        [DispId(1610743821)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void Missing20();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743822)]
        void Missing21();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743823)]
        void Missing22();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743824)]
        void Missing23();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743825)]
        void Missing24();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743826)]
        [TypeLibFunc(1)]
        void Missing25();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743827)]
        void Missing26();
        [TypeLibFunc(1)]
        [DispId(1610743828)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing27();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743829)]
        void Missing28();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743830)]
        void Missing29();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743831)]
        [TypeLibFunc(1)]
        void Missing30();
        /// <summary>
        /// The working methods omit PreserveSig, so a failing HRESULT from the native object is
        /// raised as an exception, typically COMException. Their DispIds lie in a separate range
        /// from the slot-holding members; that range matters to late-bound callers, while
        /// early-bound calls go by declaration position.
        /// </summary>
        [DispId(1610809389)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDown();
        /// <summary>
        /// The session context is passed in both directions: the native side receives the caller's
        /// reference and may return a different one, which replaces the caller's variable when the
        /// call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809399)]
        void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSessionContext);
        /// <summary>
        /// Load takes a single int identifier; what that value selects, and what happens for an
        /// unknown one, is decided by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809400)]
        void Load([In] int lID);
        /// <summary>
        /// Save, Validate and Delete take no arguments, so whatever they act on is held inside the
        /// native object; a failure reaches the caller as an exception rather than a return value.
        /// </summary>
        [DispId(1610809402)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        [DispId(1610809403)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Validate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809417)]
        void Delete();
        /// <summary>
        /// Has the same signature as Load; the two differ only in the native slot and DispId they
        /// reach, so swapping their declaration order would silently call the other method.
        /// </summary>
        [DispId(1610809419)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LoadByCountryCodeID([In] int lID);
        /// <summary>
        /// MissingVTable1 through MissingVTable27 hold 27 more slots, DispIds 1610743841 to
        /// 1610743867, between LoadByCountryCodeID and the two abbreviation lookups; like the
        /// earlier ones they must stay in place and in order, and their HRESULTs are dropped.
        /// </summary>
        [DispId(1610743841)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable1();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743842)]
        void MissingVTable2();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743843)]
        void MissingVTable3();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743844)]
        void MissingVTable4();
        [DispId(1610743845)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable5();
        [DispId(1610743846)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void MissingVTable6();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743847)]
        void MissingVTable7();
        [TypeLibFunc(1)]
        [DispId(1610743848)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable8();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743849)]
        void MissingVTable9();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743850)]
        void MissingVTable10();
        [TypeLibFunc(1)]
        [DispId(1610743851)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable11();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743852)]
        void MissingVTable12();
        [DispId(1610743853)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void MissingVTable13();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743854)]
        void MissingVTable14();
        [DispId(1610743855)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void MissingVTable15();
        [TypeLibFunc(1)]
        [DispId(1610743856)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable16();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743857)]
        [TypeLibFunc(1)]
        void MissingVTable17();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743858)]
        void MissingVTable18();
        [DispId(1610743859)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable19();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743860)]
        void MissingVTable20();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        [DispId(1610743861)]
        void MissingVTable21();
        [DispId(1610743862)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [TypeLibFunc(1)]
        void MissingVTable22();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743863)]
        void MissingVTable23();
        [TypeLibFunc(1)]
        [DispId(1610743864)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable24();
        [TypeLibFunc(1)]
        [DispId(1610743865)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable25();
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1610743866)]
        void MissingVTable26();
        [TypeLibFunc(1)]
        [DispId(1610743867)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void MissingVTable27();
        /// <summary>
        /// The native side returns a BSTR, which the interop marshaller converts to a managed
        /// string and frees; the lookup and its result for an id it does not know belong to the
        /// native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809497)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string IBBCountry_GetISOCountryAbbreviation([In] int lCountryId);
        /// <summary>
        /// The country name is marshalled to the native side as a BSTR for the duration of the
        /// call, and the abbreviation comes back as in the id-based lookup above.
        /// </summary>
        [DispId(1610809498)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string IBBCountry_GetISOCountryAbbreviationByName([In, MarshalAs(UnmanagedType.BStr)] string sCountryName);
    }
}
