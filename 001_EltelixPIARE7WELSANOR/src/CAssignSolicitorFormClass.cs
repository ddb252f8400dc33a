/*
 * Interop declaration for another creatable COM form coclass, addressed by the GUID below.
 * Creating it with new starts the COM object, and each extern member forwards to it through
 * _CAssignSolicitorForm and IObjectSafety. Its numbering differs from the other wrapper here:
 * MoveServer sits at DISPID 0x68030000 and AssignmentObjects at 0x68030003.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("07CC5086-4D15-11D4-80B5-00B0D0119B1C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class CAssignSolicitorFormClass : IObjectSafety, _CAssignSolicitorForm, CAssignSolicitorForm
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020000)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing7();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        public virtual extern void Missing8();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(0x60020002)]
        public virtual extern void Missing9();
        /// <summary>
        /// AssignmentObjects travels as a late-bound IDispatch object rather than a typed
        /// interface, so its members are resolved at run time. The get and set share DISPID
        /// 0x68030003.
        /// </summary>
        [DispId(0x68030003)]
        public virtual extern void set_AssignmentObjects([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object __MIDL_2707);
        [DispId(0x68030003)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_AssignmentObjects();
        [DispId(0x68030000)]
        public virtual extern void set_MoveServer([Out, MarshalAs(UnmanagedType.Interface), In] ref IBBMoveServer __MIDL_2713);
        [DispId(0x68030000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBBMoveServer get_MoveServer();
        /// <summary>
        /// Callers may omit oFormToCenterOn and bReadOnly, and bReadOnly then arrives as false. The
        /// session context has to be supplied by reference.
        /// </summary>
        [DispId(0x60030004)]
        public virtual extern void Init([Out, MarshalAs(UnmanagedType.Interface), In] ref IBBSessionContext oSC, [In, MarshalAs(UnmanagedType.IDispatch), Out, Optional] ref object oFormToCenterOn,
                                        [Optional, DefaultParameterValue(false), In] bool bReadOnly);
        [DispId(0x60030005)]
        public virtual extern void ShowForm([In, Optional, DefaultParameterValue(false)] bool bOKCancel);
        [DispId(0x60030006)]
        public virtual extern void CloseDown();
        /// <summary>
        /// These IObjectSafety methods take the interface identifier as a plain int.
        /// </summary>
        public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);
        public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);
    }
}
