/*
 * Wraps a COM relationship form for managed callers. Each extern InternalCall method forwards to
 * the COM object, and get_/set_ pairs with a shared DispId make up single COM properties. No
 * ComSourceInterfaces is declared, so managed code has no event accessors to subscribe to here.
 * Besides the form's own interfaces, the class implements IBBRelationshipForm and IBBShowModalUI,
 * and the form is set up through Init, shown through ShowForm and also has CloseDown.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("035FCB99-5D0C-4739-871C-912B34074BD8")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class COrgToOrg2FormClass : _COrgToOrg2Form, COrgToOrg2Form, IObjectSafety, IBBRelationshipForm, IBBShowModalUI
	{
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(0x60020000)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Missing7();

		[DispId(0x60020001)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public virtual extern void Missing8();

		[DispId(0x60020002)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public virtual extern void Missing9();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030006)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[SpecialName]
		public virtual extern IBBTopObject get_ConstituentObject();

		/// <summary>
		/// The constituent is passed by reference with In and Out, so any replacement the COM side
		/// makes reaches the caller's variable.
		/// </summary>
		[DispId(0x68030006)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_ConstituentObject([In][Out][MarshalAs(UnmanagedType.Interface)] ref IBBTopObject __MIDL_2801);

		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030002)]
		public virtual extern void set_MoveServer([In][MarshalAs(UnmanagedType.Interface)][Out] ref IBBMoveServer __MIDL_2808);

		[DispId(0x68030002)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IBBMoveServer get_MoveServer();

		/// <summary>
		/// If oFormToCenterOn is left out, C# passes Type.Missing in its place, and bReadOnly
		/// defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60030009)]
		public virtual extern void Init([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBSessionContext oSC, [Optional, In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oFormToCenterOn, [In] bool bReadOnly = false);

		/// <summary>
		/// Unlike the other forms' ShowForm, this one takes a flag; if it is left out, false is
		/// passed.
		/// </summary>
		[DispId(0x6003000A)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowForm([In] bool bOKCancel = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6003000B)]
		public virtual extern void CloseDown();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInterfaceSafetyOptions([In] int riid, [In] ref int pdwSupportedOptions, [In] ref int pdwEnabledOptions);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInterfaceSafetyOptions([In] int riid, [In] int dwOptionsSetMask, [In] int dwEnabledOptions);

		/// <summary>
		/// This setter and get_GoToSupported carry no DispId attribute. The setter receives the
		/// flag by reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_GoToSupported([In] ref bool __MIDL_1400);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern bool get_GoToSupported();
	}
}
