/*
 * COM interface of a lookup form that carries one gift data object through GiftObject, takes a
 * session through Init and opens through ShowForm; CloseDown ends its use. None of the members has
 * a .NET body; every call goes to the COM object behind the interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("8396E8A9-4D15-11D4-80B5-00B0D0119B1C")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CCreditCardLookupForm
    {
        /// <summary>
        /// Three restricted slots come first so the slot order matches the COM interface. Their
        /// HRESULTs are not turned into exceptions.
        /// </summary>
        [TypeLibFunc(1)]
        [DispId(1610743808)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing7();
        [DispId(1610743809)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing8();
        [DispId(1610743810)]
        [TypeLibFunc(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Missing9();
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027072)]
        IBBDataObject get_GiftObject();
        /// <summary>
        /// The getter and the setter share one dispatch id and together form the GiftObject
        /// property. The setter takes the object by reference, so the callee may change the
        /// caller's variable.
        /// </summary>
        [DispId(1745027072)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_GiftObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject __MIDL_3887);
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void Init([In, MarshalAs(UnmanagedType.Interface)] IBBSessionContext oSC);
        /// <summary>
        /// bModal and bViewOnly both default to false. oFormToCenterOn is optional and passed both
        /// ways.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void ShowForm([In, Optional, DefaultParameterValue(false)] bool bModal, [In, Optional, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In] bool bViewOnly = false);
    }
}
