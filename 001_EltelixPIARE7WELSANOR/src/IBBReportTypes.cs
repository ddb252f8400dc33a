/*
 * Declares a COM collection of report types that Init fills for a session and a report category.
 * Callers can then enumerate it with foreach, count it or index it. Sort order is read and written
 * through explicit accessor methods.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    // IBBReportTypes
    [Guid("C933EC10-8879-11D2-BC61-00E0290E10D2")]
    [ComImport]
    [TypeLibType((short)4288)]
    public interface IBBReportTypes : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard enumerator slot; the custom marshaler wraps the COM
        /// IEnumVARIANT as a .NET IEnumerator, and 'new' places the method in this interface's own
        /// member list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short) 64)]
        [DispId(-4)]
        [return:MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        EReR_SortOrder get_SortOrder();

        /// <summary>
        /// Shares the getter's DispId and takes the new order by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        void set_SortOrder([In][Out] ref EReR_SortOrder SortOrder);

        [DispId(1745027072)]
        int Count{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        void Init(
        [In][Out][MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext SessionContext,
        [In] EReR_ReportCategories CategoryID,
        [In] bool QueMode = false,
        [In] bool ShowMembersBasedOnSecuritySettings = true,
        [In] bool ShowCannedReportTypesOnly = true);
        
        /// <summary>
        /// The key is marshaled as a VARIANT, so any value that converts to one can be passed.
        /// </summary>
        [DispId(1745027075)]
        IBBReportType this[[In][MarshalAs(UnmanagedType.Struct)]  object vKey]{[MethodImpl(MethodImplOptions.InternalCall)]
        [return:MarshalAs(UnmanagedType.Interface)]
        get;}		
    }
}
