/*
 * Declares the managed view of a COM report-type object, where each member forwards through the
 * runtime to the COM object. Init or Init2 takes a session context and a report type ID. The other
 * members are read-only properties, except Description, which is a getter that takes a parameter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    // IBBReportType
    [Guid("602BF482-83BA-11D2-BC5F-00E0290E10D2")]
    [ComImport]
    [TypeLibType((short)4288)]
    public interface IBBReportType
    {
        /// <summary>
        /// Members are declared in the order of the COM vtable, and calls through this interface
        /// bind by slot, not by DispId. Moving or inserting a member shifts every later call onto
        /// the wrong method.
        /// </summary>
        [DispId(1745027081)]
        string ClassName{ [MethodImpl(MethodImplOptions.InternalCall)]
        [return:MarshalAs(UnmanagedType.BStr)]
        get;}

        [DispId(1745027080)]
        string ClassNameWithOutServer{ [MethodImpl(MethodImplOptions.InternalCall)]
        [return:MarshalAs(UnmanagedType.BStr)]
        get;}

        [DispId(1745027079)]
        IBBReportInstances ReportInstances{ [MethodImpl(MethodImplOptions.InternalCall)]
        [return:MarshalAs(UnmanagedType.Interface)]
        get;}

        /// <summary>
        /// Description takes an argument, so it cannot be a C# property; SpecialName keeps it a
        /// property getter, and the flag is passed in and out, so the callee may change it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027078)]
        [return:MarshalAs(UnmanagedType.BStr)]
        string get_Description([In][Out]  ref bool UseHTMLFormat);

        [DispId(1745027077)]
        int CategoryID{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027076)]
        int ActionMask{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}
        
        /// <summary>
        /// The session context is an interface pointer passed by reference, so the caller's
        /// variable may come back holding a different object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        void Init([In][Out][MarshalAs(UnmanagedType.Interface)]  ref IBBSessionContext SessionContext, [In] EReR_ReportTypes ReportTypeID);

        [DispId(1745027075)]
        string ReportName { [return: MarshalAs(UnmanagedType.BStr)][DispId(1745027075)][MethodImpl(MethodImplOptions.InternalCall)]get;}

        [DispId(1745027074)]
        int ReportID{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027073)]
        double ProductMask{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027072)]
        bool IsCannedReport{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027088)]
        bool IsMailReport{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        [DispId(1745027089)]
        int Attributes{ [MethodImpl(MethodImplOptions.InternalCall)]
        get;}

        /// <summary>
        /// Hidden in the type library (TypeLibFunc 64); both flags default to false when left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short) 64)]
        [DispId(1610809362)]
        void Init2(
        [In][Out][MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext SessionContext,
        [In] EReR_ReportTypes ReportTypeID,
        [In] bool ShowOnlyMyReports = false,
        [In] bool QueMode = false);
    }
}
