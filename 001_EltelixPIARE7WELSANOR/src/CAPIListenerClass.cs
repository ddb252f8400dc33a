/*
 * A COM-imported listener class: creating it creates the COM object with this class id, and each
 * extern member forwards to that object. A caller binds it to a session and an optional callback
 * through Init, and ends its use with CloseDown. Object and meta-object notifications arrive
 * through ObjectEvent and MetaObjectEvent, each with a cancel flag passed by reference. Events
 * raised on the COM side reach .NET handlers through the __CAPIListener source interface named on
 * the class.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [CompilerGeneratedAttribute()]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComSourceInterfacesAttribute("Eltelix.PIA.RE7.WELSANOR.__CAPIListener\u0000\u0000")]
    [GuidAttribute("0D301167-0462-4D30-A8E9-BC3996C8BFD7")]
    [ClassInterfaceAttribute(((short)(0)))]
    [ComImportAttribute()]
    public class CAPIListenerClass : _CAPIListener, CAPIListener, __CAPIListener_Event, IBBObjectListener {
        
        /// <summary>
        /// Three restricted PreserveSig members keep the member order of the type library. With
        /// PreserveSig and a void return, a failing HRESULT is dropped rather than thrown.
        /// </summary>
        [DispIdAttribute(((int)(1610743808)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing7();
        
        [DispIdAttribute(((int)(1610743809)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing8();
        
        [DispIdAttribute(((int)(1610743810)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing9();

        /// <summary>
        /// The callback goes in and out by reference, so after the call the caller's variable holds
        /// whatever the COM side left there.
        /// </summary>
        [DispIdAttribute(((int)(1610809344)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Init([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBSessionContext oSC, [InAttribute()] [OutAttribute()] [OptionalAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] ref IBBAPIListenerCallback oCallback);
        
        [DispIdAttribute(((int)(1610809345)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CloseDown();
        
        /// <summary>
        /// Carries the event kind, the data-object kind and the object itself. bCancel travels both
        /// ways, so a value set by the implementation comes back to the caller.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ObjectEvent([InAttribute()] bbObjectEvents lObjectEvent, [InAttribute()] bbDataObjConstants lObjectType, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBDataObject oDataObject, [InAttribute()] [OutAttribute()] ref bool bCancel);
        
        /// <summary>
        /// Same shape as ObjectEvent, but for a meta field with a meta-object kind.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void MetaObjectEvent([InAttribute()] bbObjectEvents lObjectEvent, [InAttribute()] bbMetaObjects lObjectType, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBMetaField oMetaObject, [InAttribute()] [OutAttribute()] ref bool bCancel);
    }
}
