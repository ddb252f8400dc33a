/*
 * Runtime-callable wrapper around a creatable COM coclass identified by the GUID below. new
 * instantiates the COM object, and every extern member dispatches to it. Because
 * ClassInterfaceType.None generates no class interface, members reach callers through
 * _CAssignSolicitor2Form and IObjectSafety. The restricted slots take DISPIDs 0x60020000 to
 * 0x60020005, and the visible form members start at 0x68030003.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("7E8025D6-CCFA-4BA5-A4F4-ADFFD51C48D0")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CAssignSolicitor2FormClass : IObjectSafety, _CAssignSolicitor2Form, CAssignSolicitor2Form
    {
        /// <summary>
        /// PreserveSig with a void return means a failing HRESULT from these restricted slots is
        /// discarded rather than raised as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020000)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing9();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020003)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing10();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020004)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing11();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(0x60020005)]
        public virtual extern void Missing12();
        /// <summary>
        /// MoveServer is a single property: its put and get both carry DISPID 0x68030003.
        /// </summary>
        [DispId(0x68030003)]
        public virtual extern void set_MoveServer([MarshalAs(UnmanagedType.Interface), Out, In] ref IBBMoveServer __MIDL_2783);
        [DispId(0x68030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBBMoveServer get_MoveServer();
        /// <summary>
        /// oSC and oFormToCenterOn are in/out references, so the COM side may hand back different
        /// objects. oFormToCenterOn is optional and marshalled as IDispatch, and bReadOnly becomes
        /// false when omitted.
        /// </summary>
        [DispId(0x6003000A)]
        public virtual extern void Init([Out, In, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSC, [MarshalAs(UnmanagedType.IDispatch), Out, In, Optional] ref object oFormToCenterOn,
                                        [In, Optional, DefaultParameterValue(false)] bool bReadOnly);
        /// <summary>
        /// If a caller leaves out bOKCancel, it is passed as false.
        /// </summary>
        [DispId(0x6003000B)]
        public virtual extern void ShowForm([In, Optional, DefaultParameterValue(false)] bool bOKCancel);
        [DispId(0x6003000C)]
        public virtual extern void CloseDown();
        /// <summary>
        /// These two come from IObjectSafety, the standard COM interface through which a host reads
        /// and sets per-interface options for scripting and initialization.
        /// </summary>
        public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);
        public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);
    }
}
