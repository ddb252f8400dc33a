/*
 * Managed wrapper for a COM coclass. Constructing it with new makes the runtime create the COM
 * object by the GUID below, and each extern member is forwarded to that object's implementation
 * instead of running in .NET. ClassInterfaceType.None generates no class interface, so callers
 * reach the form members through _CApplyToPledgeForm and the object-safety members through
 * IObjectSafety.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("8396E893-4D15-11D4-80B5-00B0D0119B1C")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CApplyToPledgeFormClass : IObjectSafety, _CApplyToPledgeForm, CApplyToPledgeForm
    {
        /// <summary>
        /// PreserveSig stops the runtime from turning a failing HRESULT into an exception, and with
        /// a void return that HRESULT is dropped. FRestricted hides these slots from scripting and
        /// type-browsing tools.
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
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [DispId(0x60020002)]
        public virtual extern void Missing9();
        /// <summary>
        /// The setter and getter share DISPID 0x68030005, so together they form one PaymentObject
        /// property. The setter passes the interface by reference in both directions.
        /// </summary>
        [DispId(0x68030005)]
        public virtual extern void set_PaymentObject([MarshalAs(UnmanagedType.Interface), In, Out] ref IBBDataObject __MIDL_3910);
        [DispId(0x68030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBBDataObject get_PaymentObject();
        [DispId(0x60030006)]
        public virtual extern void CloseDown();
        [DispId(0x60030007)]
        public virtual extern void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
        /// <summary>
        /// When a caller omits them, bModal and bViewOnly arrive as false. oFormToCenterOn is
        /// marshalled as IDispatch.
        /// </summary>
        [DispId(0x60030008)]
        public virtual extern void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn,
                                            [In, Out, Optional, DefaultParameterValue(false)] ref bool bViewOnly);
        public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);
        public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);
    }
}
