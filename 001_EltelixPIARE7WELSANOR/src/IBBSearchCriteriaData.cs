/*
 * Declares a hidden COM interface (TypeLibType 4304 includes the hidden flag). Its object is set
 * up by Init from a session context and a search screen. It adds criteria to a SQL object passed
 * as IDispatch, and offers ResetCriteria and CloseDown, which take no arguments.
 */
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    [Guid("30AE1871-D719-11D2-BD27-00E0290E1347")]
    [ComImport]
    [TypeLibType((short)4304)]
    public interface IBBSearchCriteriaData
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        void CloseDown();

        [DispId(1745027072)]
        IBBDataObject DataObject { [MethodImpl(MethodImplOptions.InternalCall)]
        [return:MarshalAs(UnmanagedType.Interface)]
        get;}        
        
        /// <summary>
        /// The SQL object is passed by reference as IDispatch, so the callee may hand back a
        /// different object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        void AddCriteria([In] [Out] [MarshalAs(UnmanagedType.IDispatch)]  ref object oSQL);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        void Init(
        [In][Out][MarshalAs(UnmanagedType.Interface)] 
           ref IBBSessionContext oSC,
        [In][Out][MarshalAs(UnmanagedType.Interface)]
        ref IBBSearchScreen   oSearch);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void ResetCriteria();
    }
}
