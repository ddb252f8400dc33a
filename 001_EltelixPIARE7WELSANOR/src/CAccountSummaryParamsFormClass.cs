/*
 * A COM-imported form class: creating it creates the COM object for this class id, and the extern
 * methods forward to that object. The form is bound to a session through Init and displayed
 * through ShowForm; CloseDown is its end-of-use call.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [ComImportAttribute()]
    [TypeLibTypeAttribute(((short)(2)))]
    [GuidAttribute("7FBE18D3-B4BA-45D5-94FE-9C67C3894215")]
    [ClassInterfaceAttribute(((short)(0)))]
    public class CAccountSummaryParamsFormClass : _CAccountSummaryParamsForm, CAccountSummaryParamsForm
    {
        
        [DispIdAttribute(((int)(1610809347)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CloseDown();
        
        [DispIdAttribute(((int)(1610809348)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Init([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBSessionContext oSC);
        
        /// <summary>
        /// The form to center on is an optional in/out IDispatch reference, so the COM side may
        /// write back to the caller's variable.
        /// </summary>
        [DispIdAttribute(((int)(1610809349)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ShowForm([InAttribute()] [OutAttribute()] [OptionalAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] ref object oFormToCenterOn);
    }
}
